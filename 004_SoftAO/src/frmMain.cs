/*
 * A Windows Forms window that drives an analog-output ActiveX control, axAdvAO1, which holds all
 * device state. The user picks a device, sets each channel's output range, voltage or current mode
 * and reference source, and writes analog or hex digital values to a chosen channel. DeviceNumber
 * of -1 means no device, and the send and update handlers check it before touching hardware. The
 * form load and Select Device paths fill both channel lists from ChannelMaxNumber and read the
 * range for the current channel. They also copy DataPhysics and DataReferenceSource into the radio
 * buttons. The range group works on the channel in cmbCurrentChannel, while the AO group writes to
 * the channel in cmbAOChannel.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

namespace SoftAO
{
	/// <summary>
	/// The main form of Soft_AO - demonstrates how to get/set the properties of the device.
	/// </summary>
	public class frmMain : System.Windows.Forms.Form
	{
		#region Controls
		private System.Windows.Forms.Label label1;
		private System.Windows.Forms.Label labDeviceName;
		private System.Windows.Forms.GroupBox groupBox1;
		private System.Windows.Forms.GroupBox groupBox2;
		private System.Windows.Forms.Button btnSelectDevice;
		private System.Windows.Forms.Button btnUpdate;
		private System.Windows.Forms.Label label2;
		private System.Windows.Forms.ComboBox cmbCurrentChannel;
		private System.Windows.Forms.Label label3;
		private System.Windows.Forms.TextBox txtLowRange;
		private System.Windows.Forms.TextBox txtHighRange;
		private System.Windows.Forms.Label label4;
		private System.Windows.Forms.Label label5;
		private System.Windows.Forms.ComboBox cmbAOChannel;
		private System.Windows.Forms.Label label6;
		private System.Windows.Forms.Label label7;
		private System.Windows.Forms.TextBox txtAnalogValue;
		private System.Windows.Forms.TextBox txtDigitalValue;
		private System.Windows.Forms.Button btnAnalogSend;
		private System.Windows.Forms.Button btnDigitalSend;
		private System.Windows.Forms.Label label8;
		private System.Windows.Forms.GroupBox groupBox3;
		private System.Windows.Forms.RadioButton radCurrentType;
		private System.Windows.Forms.RadioButton radVoltageType;
		private System.Windows.Forms.GroupBox groupBox4;
		private System.Windows.Forms.RadioButton radInternal;
		private System.Windows.Forms.RadioButton radExternal;
		/// <summary>
		/// The form keeps no copy of device settings; every value shown is read from this control's
		/// properties.
		/// </summary>
		private AxMitaVan.AxAdvAO axAdvAO1;
		private System.Windows.Forms.Label label9;
        private System.ComponentModel.Container components = null;
		#endregion

		public frmMain()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(frmMain));
			this.label1 = new System.Windows.Forms.Label();
			this.labDeviceName = new System.Windows.Forms.Label();
			this.groupBox1 = new System.Windows.Forms.GroupBox();
			this.groupBox4 = new System.Windows.Forms.GroupBox();
			this.radExternal = new System.Windows.Forms.RadioButton();
			this.radInternal = new System.Windows.Forms.RadioButton();
			this.groupBox3 = new System.Windows.Forms.GroupBox();
			this.radCurrentType = new System.Windows.Forms.RadioButton();
			this.radVoltageType = new System.Windows.Forms.RadioButton();
			this.txtHighRange = new System.Windows.Forms.TextBox();
			this.label4 = new System.Windows.Forms.Label();
			this.txtLowRange = new System.Windows.Forms.TextBox();
			this.label3 = new System.Windows.Forms.Label();
			this.cmbCurrentChannel = new System.Windows.Forms.ComboBox();
			this.label2 = new System.Windows.Forms.Label();
			this.btnUpdate = new System.Windows.Forms.Button();
			this.groupBox2 = new System.Windows.Forms.GroupBox();
			this.label8 = new System.Windows.Forms.Label();
			this.btnDigitalSend = new System.Windows.Forms.Button();
			this.btnAnalogSend = new System.Windows.Forms.Button();
			this.txtDigitalValue = new System.Windows.Forms.TextBox();
			this.txtAnalogValue = new System.Windows.Forms.TextBox();
			this.label7 = new System.Windows.Forms.Label();
			this.label6 = new System.Windows.Forms.Label();
			this.cmbAOChannel = new System.Windows.Forms.ComboBox();
			this.label5 = new System.Windows.Forms.Label();
			this.btnSelectDevice = new System.Windows.Forms.Button();
			this.label9 = new System.Windows.Forms.Label();
			this.axAdvAO1 = new AxMitaVan.AxAdvAO();
			this.groupBox1.SuspendLayout();
			this.groupBox4.SuspendLayout();
			this.groupBox3.SuspendLayout();
			this.groupBox2.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.axAdvAO1)).BeginInit();
			this.SuspendLayout();
			// 
			// label1
			// 
			this.label1.Location = new System.Drawing.Point(16, 56);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(40, 16);
			this.label1.TabIndex = 1;
			this.label1.Text = "Device";
			// 
			// labDeviceName
			// 
			this.labDeviceName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.labDeviceName.Location = new System.Drawing.Point(80, 56);
			this.labDeviceName.Name = "labDeviceName";
			this.labDeviceName.Size = new System.Drawing.Size(248, 16);
			this.labDeviceName.TabIndex = 2;
			// 
			// groupBox1
			// 
			this.groupBox1.Controls.Add(this.groupBox4);
			this.groupBox1.Controls.Add(this.groupBox3);
			this.groupBox1.Controls.Add(this.txtHighRange);
			this.groupBox1.Controls.Add(this.label4);
			this.groupBox1.Controls.Add(this.txtLowRange);
			this.groupBox1.Controls.Add(this.label3);
			this.groupBox1.Controls.Add(this.cmbCurrentChannel);
			this.groupBox1.Controls.Add(this.label2);
			this.groupBox1.Controls.Add(this.btnUpdate);
			this.groupBox1.Location = new System.Drawing.Point(16, 88);
			this.groupBox1.Name = "groupBox1";
			this.groupBox1.Size = new System.Drawing.Size(424, 120);
			this.groupBox1.TabIndex = 3;
			this.groupBox1.TabStop = false;
			this.groupBox1.Text = "Range Setting";
			// 
			// groupBox4
			// 
			this.groupBox4.Controls.Add(this.radExternal);
			this.groupBox4.Controls.Add(this.radInternal);
			this.groupBox4.Location = new System.Drawing.Point(152, 72);
			this.groupBox4.Name = "groupBox4";
			this.groupBox4.Size = new System.Drawing.Size(192, 40);
			this.groupBox4.TabIndex = 9;
			this.groupBox4.TabStop = false;
			this.groupBox4.Text = "Voltage Reference";
			// 
			// radExternal
			// 
			this.radExternal.Location = new System.Drawing.Point(113, 18);
			this.radExternal.Name = "radExternal";
			this.radExternal.Size = new System.Drawing.Size(72, 16);
			this.radExternal.TabIndex = 1;
			this.radExternal.Text = "External";
			this.radExternal.Click += new System.EventHandler(this.radExternal_Click);
			// 
			// radInternal
			// 
			this.radInternal.Location = new System.Drawing.Point(16, 16);
			this.radInternal.Name = "radInternal";
			this.radInternal.Size = new System.Drawing.Size(72, 16);
			this.radInternal.TabIndex = 0;
			this.radInternal.Text = "Internal";
			this.radInternal.Click += new System.EventHandler(this.radInternal_Click);
			// 
			// groupBox3
			// 
			this.groupBox3.Controls.Add(this.radCurrentType);
			this.groupBox3.Controls.Add(this.radVoltageType);
			this.groupBox3.Location = new System.Drawing.Point(152, 24);
			this.groupBox3.Name = "groupBox3";
			this.groupBox3.Size = new System.Drawing.Size(192, 40);
			this.groupBox3.TabIndex = 8;
			this.groupBox3.TabStop = false;
			this.groupBox3.Text = "DataPhysics";
			// 
			// radCurrentType
			// 
			this.radCurrentType.Location = new System.Drawing.Point(112, 17);
			this.radCurrentType.Name = "radCurrentType";
			this.radCurrentType.Size = new System.Drawing.Size(64, 16);
			this.radCurrentType.TabIndex = 9;
			this.radCurrentType.Text = "Current";
			this.radCurrentType.CheckedChanged += new System.EventHandler(this.radCurrentType_Click);
			// 
			// radVoltageType
			// 
			this.radVoltageType.Location = new System.Drawing.Point(16, 17);
			this.radVoltageType.Name = "radVoltageType";
			this.radVoltageType.Size = new System.Drawing.Size(64, 16);
			this.radVoltageType.TabIndex = 8;
			this.radVoltageType.Text = "Voltage";
			this.radVoltageType.CheckedChanged += new System.EventHandler(this.radVoltageType_Click);
			// 
			// txtHighRange
			// 
			this.txtHighRange.Location = new System.Drawing.Point(64, 88);
			this.txtHighRange.Name = "txtHighRange";
			this.txtHighRange.Size = new System.Drawing.Size(72, 20);
			this.txtHighRange.TabIndex = 5;
			this.txtHighRange.Text = "";
			// 
			// label4
			// 
			this.label4.Location = new System.Drawing.Point(8, 88);
			this.label4.Name = "label4";
			this.label4.Size = new System.Drawing.Size(32, 16);
			this.label4.TabIndex = 4;
			this.label4.Text = "High";
			// 
			// txtLowRange
			// 
			this.txtLowRange.Location = new System.Drawing.Point(64, 56);
			this.txtLowRange.Name = "txtLowRange";
			this.txtLowRange.Size = new System.Drawing.Size(72, 20);
			this.txtLowRange.TabIndex = 3;
			this.txtLowRange.Text = "";
			// 
			// label3
			// 
			this.label3.Location = new System.Drawing.Point(8, 56);
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size(32, 16);
			this.label3.TabIndex = 2;
			this.label3.Text = "Low";
			// 
			// cmbCurrentChannel
			// 
			this.cmbCurrentChannel.Location = new System.Drawing.Point(64, 21);
			this.cmbCurrentChannel.Name = "cmbCurrentChannel";
			this.cmbCurrentChannel.Size = new System.Drawing.Size(71, 21);
			this.cmbCurrentChannel.TabIndex = 1;
			this.cmbCurrentChannel.SelectedIndexChanged += new System.EventHandler(this.cmbCurrentChannel_SelectedIndexChanged);
			// 
			// label2
			// 
			this.label2.Location = new System.Drawing.Point(8, 24);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(48, 16);
			this.label2.TabIndex = 0;
			this.label2.Text = "Channel";
			// 
			// btnUpdate
			// 
			this.btnUpdate.Location = new System.Drawing.Point(352, 80);
			this.btnUpdate.Name = "btnUpdate";
			this.btnUpdate.Size = new System.Drawing.Size(64, 24);
			this.btnUpdate.TabIndex = 6;
			this.btnUpdate.Text = "Update";
			this.btnUpdate.Click += new System.EventHandler(this.btnUpdate_Click);
			// 
			// groupBox2
			// 
			this.groupBox2.Controls.Add(this.label8);
			this.groupBox2.Controls.Add(this.btnDigitalSend);
			this.groupBox2.Controls.Add(this.btnAnalogSend);
			this.groupBox2.Controls.Add(this.txtDigitalValue);
			this.groupBox2.Controls.Add(this.txtAnalogValue);
			this.groupBox2.Controls.Add(this.label7);
			this.groupBox2.Controls.Add(this.label6);
			this.groupBox2.Controls.Add(this.cmbAOChannel);
			this.groupBox2.Controls.Add(this.label5);
			this.groupBox2.Location = new System.Drawing.Point(16, 216);
			this.groupBox2.Name = "groupBox2";
			this.groupBox2.Size = new System.Drawing.Size(424, 88);
			this.groupBox2.TabIndex = 4;
			this.groupBox2.TabStop = false;
			this.groupBox2.Text = "AO";
			// 
			// label8
			// 
			this.label8.Location = new System.Drawing.Point(288, 56);
			this.label8.Name = "label8";
			this.label8.Size = new System.Drawing.Size(16, 16);
			this.label8.TabIndex = 8;
			this.label8.Text = "H";
			// 
			// btnDigitalSend
			// 
			this.btnDigitalSend.Location = new System.Drawing.Point(352, 48);
			this.btnDigitalSend.Name = "btnDigitalSend";
			this.btnDigitalSend.Size = new System.Drawing.Size(64, 24);
			this.btnDigitalSend.TabIndex = 7;
			this.btnDigitalSend.Text = "Send";
			this.btnDigitalSend.Click += new System.EventHandler(this.btnDigitalSend_Click);
			// 
			// btnAnalogSend
			// 
			this.btnAnalogSend.Location = new System.Drawing.Point(352, 16);
			this.btnAnalogSend.Name = "btnAnalogSend";
			this.btnAnalogSend.Size = new System.Drawing.Size(64, 24);
			this.btnAnalogSend.TabIndex = 6;
			this.btnAnalogSend.Text = "Send";
			this.btnAnalogSend.Click += new System.EventHandler(this.btnAnalogSend_Click);
			// 
			// txtDigitalValue
			// 
			this.txtDigitalValue.Location = new System.Drawing.Point(200, 54);
			this.txtDigitalValue.Name = "txtDigitalValue";
			this.txtDigitalValue.Size = new System.Drawing.Size(88, 20);
			this.txtDigitalValue.TabIndex = 5;
			this.txtDigitalValue.Text = "";
			this.txtDigitalValue.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.txtDigitalValue_KeyPress);
			// 
			// txtAnalogValue
			// 
			this.txtAnalogValue.Location = new System.Drawing.Point(200, 21);
			this.txtAnalogValue.Name = "txtAnalogValue";
			this.txtAnalogValue.Size = new System.Drawing.Size(88, 20);
			this.txtAnalogValue.TabIndex = 4;
			this.txtAnalogValue.Text = "";
			this.txtAnalogValue.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.txtAnalogValue_KeyPress);
			// 
			// label7
			// 
			this.label7.Location = new System.Drawing.Point(103, 56);
			this.label7.Name = "label7";
			this.label7.Size = new System.Drawing.Size(81, 16);
			this.label7.TabIndex = 3;
			this.label7.Text = "Digital Output";
			// 
			// label6
			// 
			this.label6.Location = new System.Drawing.Point(104, 24);
			this.label6.Name = "label6";
			this.label6.Size = new System.Drawing.Size(80, 16);
			this.label6.TabIndex = 2;
			this.label6.Text = "Analog Output";
			// 
			// cmbAOChannel
			// 
			this.cmbAOChannel.Location = new System.Drawing.Point(12, 48);
			this.cmbAOChannel.Name = "cmbAOChannel";
			this.cmbAOChannel.Size = new System.Drawing.Size(60, 21);
			this.cmbAOChannel.TabIndex = 1;
			// 
			// label5
			// 
			this.label5.Location = new System.Drawing.Point(11, 24);
			this.label5.Name = "label5";
			this.label5.Size = new System.Drawing.Size(53, 16);
			this.label5.TabIndex = 0;
			this.label5.Text = "Channel";
			// 
			// btnSelectDevice
			// 
			this.btnSelectDevice.Location = new System.Drawing.Point(344, 56);
			this.btnSelectDevice.Name = "btnSelectDevice";
			this.btnSelectDevice.Size = new System.Drawing.Size(88, 24);
			this.btnSelectDevice.TabIndex = 5;
			this.btnSelectDevice.Text = "Select Device";
			this.btnSelectDevice.Click += new System.EventHandler(this.btnSelectDevice_Click);
			// 
			// label9
			// 
			this.label9.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((System.Byte)(134)));
			this.label9.Location = new System.Drawing.Point(16, 16);
			this.label9.Name = "label9";
			this.label9.Size = new System.Drawing.Size(360, 24);
			this.label9.TabIndex = 8;
			this.label9.Text = "This example demonstrates how to get/set the properties of the device.";
			// 
			// axAdvAO1
			// 
			this.axAdvAO1.Enabled = true;
			this.axAdvAO1.Location = new System.Drawing.Point(392, 8);
			this.axAdvAO1.Name = "axAdvAO1";
			this.axAdvAO1.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("axAdvAO1.OcxState")));
			this.axAdvAO1.Size = new System.Drawing.Size(33, 33);
			this.axAdvAO1.TabIndex = 9;
			// 
			// frmMain
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.ClientSize = new System.Drawing.Size(450, 311);
			this.Controls.Add(this.axAdvAO1);
			this.Controls.Add(this.label9);
			this.Controls.Add(this.btnSelectDevice);
			this.Controls.Add(this.groupBox2);
			this.Controls.Add(this.groupBox1);
			this.Controls.Add(this.labDeviceName);
			this.Controls.Add(this.label1);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
			this.MaximizeBox = false;
			this.Name = "frmMain";
			this.Text = "AO_SOFT";
			this.Load += new System.EventHandler(this.frmMain_Load);
			this.groupBox1.ResumeLayout(false);
			this.groupBox4.ResumeLayout(false);
			this.groupBox3.ResumeLayout(false);
			this.groupBox2.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.axAdvAO1)).EndInit();
			this.ResumeLayout(false);

		}
		#endregion

		/// <summary>
		/// The main entry point for the application.
		/// </summary>
		[STAThread]
		static void Main() 
		{
			Application.Run(new frmMain());
		}

		/// <summary>
		/// Checks whether the key code is a hexadecimal digit.
		/// </summary>
		private bool ASCII_J( int iCode )
		{
			// 48~57 A~F a~f key
			if( ( iCode >= 48 && iCode <= 57 ) ||
				( iCode >= 65 && iCode <= 70 ) ||
				( iCode >= 97 && iCode <= 102 ) )
				return true;

			// Codes 48-57, 65-70 and 97-102 are the ASCII characters 0-9, A-F and a-f. Any other
			// code, such as 'G' (71), falls through to false.
			return false;
		}

		/// <summary>
		/// btnAnalogSend_Click()
		/// </summary>
		private void btnAnalogSend_Click(object sender, System.EventArgs e)
		{
			// The text is checked before the device, so bad input is reported even when no device
			// is selected.
			try
			{
				// Check input value
				if ( !IsNumeric( txtAnalogValue.Text ) )
				{
					MessageBox.Show( "check input value!" );
					return;
				}

				if(-1 != axAdvAO1.DeviceNumber)
				{
					//---------------------------
					// Write to Hardware from AO
					//---------------------------
					axAdvAO1.ChannelNow = this.cmbAOChannel.SelectedIndex;
					// ChannelNow is assigned first so the value is written to the channel picked
					// in cmbAOChannel. The text is parsed as a float and then widened to double.
					axAdvAO1.DataAnalog = (double)Convert.ToSingle(this.txtAnalogValue.Text);
				}
				else
				{
					MessageBox.Show("Select device first!");
				}
			}
			catch
			{
				// A parse failure or an error raised by the control both end here.
				MessageBox.Show("Analog out error!");
			}
		}

		/// <summary>
		/// Numberic check
		/// </summary>
		private bool IsNumeric(string Text)
		{
			// Accepts an optional leading sign, digits and at most one point, and needs at least
			// one digit. "-1.5" and "5." pass, while "1e3", "1-2" and "" fail.
			int pos, point=0; 
			bool flag = false;
			bool digit = false;

			if ( Text.Length == 0 )
				return false;

			for(pos=0; pos<Text.Length; pos++)
			{
				char ch = Text[pos];

				switch(ch)
				{
					case '0': case '1': case '2': 
					case '3': case '4': case '5': 
					case '6': case '7': case '8': 
					case '9':                       
						digit = true;
						break;

					case '.':
						++point;
						// A point at index 0 is rejected, so ".5" fails. "-.5" passes because its
						// point sits at index 1.
						if ( point>1 || pos==0 )			
							return false;
						break;

					case '+': case '-':
						if ( flag==true )	return false;
						if ( pos!=0 )		return false;
						flag = true;		
						break;

					default:
						return false;
				}
			}
			// Text made only of a sign or point, such as "+" or "-.", has no digit and returns
			// false.
			return digit;
		}

		/// <summary>
		/// button - SelectDevice_Click
		/// </summary>
		private void btnSelectDevice_Click(object sender, System.EventArgs e)
		{
			try
			{
				int		i,j;
				double	low, high;

				low = 0.0;
				high = 0.0;

				//------------------------
				// Select the device
				//----------------------
				//	NG! Return
				//----------------------
				axAdvAO1.SelectDevice();
				// If no device was chosen, the form is left as it was.
				if(-1 == axAdvAO1.DeviceNumber) 
				{
					return;
				}

				//-----------------------
				// Display Device-Name
				//---------------------
				this.labDeviceName.Text = Convert.ToString(axAdvAO1.DeviceNumber,10) + ":" + axAdvAO1.DeviceName;

				// The list items are "0" to "j-1", so SelectedIndex equals the channel number
				// everywhere it is used.
				j = axAdvAO1.ChannelMaxNumber;

				this.cmbCurrentChannel.Items.Clear();
				this.cmbAOChannel.Items.Clear();
				for(i=0;i<j;i++)
				{
					cmbCurrentChannel.Items.Add( Convert.ToString(i,10) );
					cmbAOChannel.Items.Add( Convert.ToString(i,10) );
				}
				// Setting this index raises SelectedIndexChanged, which writes ChannelNow and
				// reloads the range and radio buttons on its own. The lines below then repeat that
				// refresh.
				cmbCurrentChannel.SelectedIndex	= (int)axAdvAO1.ChannelNow;
				cmbAOChannel.SelectedIndex = (int)axAdvAO1.ChannelNow;

				axAdvAO1.GetValueRange(axAdvAO1.ChannelNow,out low ,out high );

				txtLowRange.Text	= Convert.ToString(low);
				txtHighRange.Text	= Convert.ToString(high);

				if( 0 ==  axAdvAO1.DataReferenceSource )
				{
					radExternal.Checked	= false;
					radInternal.Checked	= true;
				}
				else
				{
					radInternal.Checked	= false;
					radExternal.Checked	= true;
				}

				if( 0 == axAdvAO1.DataPhysics)
				{
					// Checking a type button raises CheckedChanged, whose handler writes the same
					// DataPhysics value back to the control. The reference buttons are wired to
					// Click, which these assignments do not raise.
					radVoltageType.Checked	= true;
					radCurrentType.Checked	= false;
				}
				else
				{
					radVoltageType.Checked	= false;
					radCurrentType.Checked	= true;
				}
			}
			catch
			{
				// The control's own last error text is shown rather than a fixed message.
				MessageBox.Show(axAdvAO1.LastErrorMessage);
			}
		}

		/// <summary>
		/// button - SetRange_Click
		/// </summary>
		private void btnUpdate_Click(object sender, System.EventArgs e)
		{
			double	dLow		= 0.0;
			double	dHigh		= 0.0;
			bool		bResult		= false;

			if(-1 == axAdvAO1.DeviceNumber)
			{
				MessageBox.Show("Select device first!");
				return;
			}

			// ChannelNow is set before the range text is checked, so the channel switch stays even
			// when the text is rejected.
			axAdvAO1.ChannelNow = this.cmbCurrentChannel.SelectedIndex;

			// -- low
			if ( ! IsNumeric( this.txtLowRange.Text ) )
			{
				MessageBox.Show( "Pacer Rate error!" );
				return;
			}
			else
				dLow = Convert.ToSingle( this.txtLowRange.Text );

			// -- high
			if ( ! IsNumeric( this.txtHighRange.Text ) )
			{
				MessageBox.Show( "Pacer Rate error!" );
				return;
			}
			else
				dHigh = Convert.ToSingle( this.txtHighRange.Text );

			// The mode and reference source are written to the control first, then the range for
			// the current channel.
			try
			{
				if(radVoltageType.Checked)
				{
					axAdvAO1.DataPhysics = 0;
				}
				else
				{
					axAdvAO1.DataPhysics = 1;
				}

				if(radInternal.Checked)
				{
					axAdvAO1.DataReferenceSource = 0;
				}
				else
				{
					axAdvAO1.DataReferenceSource = 1;
				}

				bResult = axAdvAO1.SetValueRange((short)axAdvAO1.ChannelNow,dLow ,dHigh );
				// A false result shows no message, but the read-back below still runs.
				if(bResult)
				{
					MessageBox.Show("Set Parameters OK!");
				}
			}
			catch
			{
				MessageBox.Show("Set Parameters Error!");
			}

			// Whether or not the set succeeded, the range is read back so the boxes and buttons
			// show what the control now holds.
			axAdvAO1.GetValueRange((short)axAdvAO1.ChannelNow,out dLow ,out dHigh );

			this.txtLowRange.Text	= Convert.ToString(dLow);
			this.txtHighRange.Text	= Convert.ToString(dHigh);

			if( 0 == axAdvAO1.DataPhysics)
			{
					radVoltageType.Checked	= true;
					radCurrentType.Checked	= false;
			}
			else
			{
					radVoltageType.Checked	= false;
					radCurrentType.Checked	= true;
			}

			if( 0 ==  axAdvAO1.DataReferenceSource )
			{
				radExternal.Checked	= false;
				radInternal.Checked	= true;
			}
			else
			{
				radInternal.Checked	= false;
				radExternal.Checked	= true;
			}
		}

		private void cmbCurrentChannel_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			double low	= 0.0;
			double high	= 0.0;

			axAdvAO1.ChannelNow = this.cmbCurrentChannel.SelectedIndex;
			axAdvAO1.GetValueRange((short)axAdvAO1.ChannelNow,out low ,out high );

			// Casting to float before formatting shows float-precision text, unlike the load and
			// select paths, which format the double directly.
			this.txtLowRange.Text	= Convert.ToString( (float)low );
			this.txtHighRange.Text	= Convert.ToString( (float)high );

			if( 0 == axAdvAO1.DataPhysics)
			{
					radVoltageType.Checked	= true;
					radCurrentType.Checked	= false;
			}
			else
			{
					radVoltageType.Checked	= false;
					radCurrentType.Checked	= true;
			}

			if( 0 ==  axAdvAO1.DataReferenceSource )
			{
				radExternal.Checked	= false;
				radInternal.Checked	= true;
			}
			else
			{
				radInternal.Checked	= false;
				radExternal.Checked	= true;
			}
		}

		/// <summary>
		/// button - DigitalSend_Click
		/// </summary>
		private void btnDigitalSend_Click(object sender, System.EventArgs e)
		{
			if(-1 != axAdvAO1.DeviceNumber)
			{
				//---------------------------
				// Write to Hardware from AO
				//---------------------------
				try
				{
					axAdvAO1.ChannelNow = this.cmbAOChannel.SelectedIndex;
					// The text is parsed as base 16, so "FFF" becomes 4095. Empty text throws and
					// lands in the catch.
					axAdvAO1.DataDigital = Convert.ToInt32(this.txtDigitalValue.Text,16);
				}
				catch
				{
					MessageBox.Show("Digital out error!");
				}
			}
			else
			{
				MessageBox.Show("Select Device First!");
			}
		}

		private void txtDigitalValue_KeyPress(object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			// Compute Input-Word-Length
			int		iMaxLength = axAdvAO1.Resolution / 4;

			// Backspace (code 8) is always let through, so the user can delete even at the length
			// limit.
			if(e.KeyChar==8)
				return;

			if(false==ASCII_J(e.KeyChar))
			{
				e.Handled=true;
			}

			// Input stops at Resolution / 4 hex digits. A resolution of 12 allows 3 digits, at
			// most FFF = 4095.
			if(this.txtDigitalValue.Text.Length >= iMaxLength )
			{
				e.Handled=true;
			}
		}

		private void txtAnalogValue_KeyPress(object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			// Only spaces are blocked while typing; other characters are caught by IsNumeric when
			// Send is pressed.
			if ( e.KeyChar == ' ' )
				e.Handled = true;
		}

		/// <summary>
		/// This runs on CheckedChanged, so it also fires for the button being unchecked. The
		/// Checked test lets only the newly selected button write DataPhysics.
		/// </summary>
		private void radVoltageType_Click(object sender, System.EventArgs e)
		{
			if(radVoltageType.Checked)
			{
				axAdvAO1.DataPhysics = 0;
			}
		}

		private void radCurrentType_Click(object sender, System.EventArgs e)
		{
			if(radCurrentType.Checked)
			{
				axAdvAO1.DataPhysics = 1;
			}
		}

		/// <summary>
		/// This runs on Click, so Checked changes made in code during a refresh do not write the
		/// reference source back.
		/// </summary>
		private void radInternal_Click(object sender, System.EventArgs e)
		{
			if(radInternal.Checked)
			{
				axAdvAO1.DataReferenceSource = 0;
			}
		}

		private void radExternal_Click(object sender, System.EventArgs e)
		{
			if(radExternal.Checked)
			{
				axAdvAO1.DataReferenceSource = 1;
			}
		}

		private void frmMain_Load(object sender, System.EventArgs e)
		{
			try
			{
				int		i,j;
				double	low, high;

				low = 0.0;
				high = 0.0;

				// No selection dialog is shown here. The device is whatever the control already
				// holds, and with none the form stays empty until Select Device is used.
				if(-1 == axAdvAO1.DeviceNumber) 
				{
					return;
				}

				//-----------------------
				// Display Device-Name
				//---------------------
				this.labDeviceName.Text = Convert.ToString(axAdvAO1.DeviceNumber,10) + ":" + axAdvAO1.DeviceName;

				// This is the same refresh sequence as in btnSelectDevice_Click; a change to one
				// should be made in both.
				j = axAdvAO1.ChannelMaxNumber;

				this.cmbCurrentChannel.Items.Clear();
				this.cmbAOChannel.Items.Clear();
				for(i=0;i<j;i++)
				{
					cmbCurrentChannel.Items.Add( Convert.ToString(i,10) );
					cmbAOChannel.Items.Add( Convert.ToString(i,10) );
				}
				cmbCurrentChannel.SelectedIndex	= (int)axAdvAO1.ChannelNow;
				cmbAOChannel.SelectedIndex = (int)axAdvAO1.ChannelNow;

				axAdvAO1.GetValueRange(axAdvAO1.ChannelNow,out low ,out high );

				txtLowRange.Text	= Convert.ToString(low);
				txtHighRange.Text	= Convert.ToString(high);

				if( 0 ==  axAdvAO1.DataReferenceSource )
				{
					radExternal.Checked	= false;
					radInternal.Checked	= true;
				}
				else
				{
					radInternal.Checked	= false;
					radExternal.Checked	= true;
				}

				if( 0 == axAdvAO1.DataPhysics)
				{
					radVoltageType.Checked	= true;
					radCurrentType.Checked	= false;
				}
				else
				{
					radVoltageType.Checked	= false;
					radCurrentType.Checked	= true;
				}
			}
			catch
			{
				MessageBox.Show(axAdvAO1.LastErrorMessage);
			}
		}
	}
}
