/*
 * Samples analog input channels from a device control on a timer and plots each channel's value
 * against elapsed seconds in a graph control. A device is chosen with the select button, and the
 * setting and command panels are enabled only while the control reports a device number of zero or
 * more. Switching the on/off button copies the start channel and channel count into the input
 * control, rebuilds one plot per channel and starts the timer. Each tick then reads one scan and
 * appends one point per plot. The start tick count is the state shared between the button handler
 * and the tick handler.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using AxPrineBex;

namespace AIGraph
{
	public class Form1 : System.Windows.Forms.Form
	{
		/// <summary>
		/// Environment.TickCount taken when sampling starts; each tick subtracts it to get the x
		/// value in seconds.
		/// </summary>
		long nAIInitialTickCount;
        private AxAdvGraphLib.AxAdvGraph AdvGraph1;
        private System.Windows.Forms.GroupBox GB1;
        private System.Windows.Forms.GroupBox GB2;
        private System.Windows.Forms.GroupBox GB3;
        private System.Windows.Forms.Timer timer1;
        private AxADVBUTTONLib.AxAdvButton AdvButton1;
        private AxPrineBex.AxAdvAI AdvAI1;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.TextBox txtDeviceName;
        private System.Windows.Forms.Button btnSelectDevice;
        private System.Windows.Forms.TextBox txtInterval;
        private System.Windows.Forms.TextBox txtChanCount;
        private System.Windows.Forms.TextBox txtStartChan;
        private System.Windows.Forms.Button btnRange;
        private System.Windows.Forms.Label label5;
        private System.Windows.Forms.Label label6;
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.Container components = null;
		public Form1()
		{
			InitializeComponent();
		}
		protected override void Dispose( bool disposing )
		{
			if( disposing )
				if (components != null) 
				{
					components.Dispose();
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
			this.components = new System.ComponentModel.Container();
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(Form1));
			this.AdvGraph1 = new AxAdvGraphLib.AxAdvGraph();
			this.GB1 = new System.Windows.Forms.GroupBox();
			this.txtDeviceName = new System.Windows.Forms.TextBox();
			this.btnSelectDevice = new System.Windows.Forms.Button();
			this.GB2 = new System.Windows.Forms.GroupBox();
			this.txtInterval = new System.Windows.Forms.TextBox();
			this.txtChanCount = new System.Windows.Forms.TextBox();
			this.txtStartChan = new System.Windows.Forms.TextBox();
			this.btnRange = new System.Windows.Forms.Button();
			this.label4 = new System.Windows.Forms.Label();
			this.label3 = new System.Windows.Forms.Label();
			this.label2 = new System.Windows.Forms.Label();
			this.label1 = new System.Windows.Forms.Label();
			this.GB3 = new System.Windows.Forms.GroupBox();
			this.label6 = new System.Windows.Forms.Label();
			this.label5 = new System.Windows.Forms.Label();
			this.AdvButton1 = new AxADVBUTTONLib.AxAdvButton();
			this.AdvAI1 = new AxPrineBex.AxAdvAI();
			this.timer1 = new System.Windows.Forms.Timer(this.components);
			((System.ComponentModel.ISupportInitialize)(this.AdvGraph1)).BeginInit();
			this.GB1.SuspendLayout();
			this.GB2.SuspendLayout();
			this.GB3.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.AdvButton1)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.AdvAI1)).BeginInit();
			this.SuspendLayout();
			// 
			// AdvGraph1
			// 
			this.AdvGraph1.Location = new System.Drawing.Point(8, 8);
			this.AdvGraph1.Name = "AdvGraph1";
			this.AdvGraph1.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("AdvGraph1.OcxState")));
			this.AdvGraph1.Size = new System.Drawing.Size(344, 328);
			this.AdvGraph1.TabIndex = 0;
			// 
			// GB1
			// 
			this.GB1.Controls.Add(this.txtDeviceName);
			this.GB1.Controls.Add(this.btnSelectDevice);
			this.GB1.Location = new System.Drawing.Point(360, 8);
			this.GB1.Name = "GB1";
			this.GB1.Size = new System.Drawing.Size(160, 96);
			this.GB1.TabIndex = 1;
			this.GB1.TabStop = false;
			this.GB1.Text = "Select Device";
			// 
			// txtDeviceName
			// 
			this.txtDeviceName.Enabled = false;
			this.txtDeviceName.Location = new System.Drawing.Point(8, 56);
			this.txtDeviceName.Name = "txtDeviceName";
			this.txtDeviceName.Size = new System.Drawing.Size(144, 20);
			this.txtDeviceName.TabIndex = 1;
			this.txtDeviceName.Text = "";
			// 
			// btnSelectDevice
			// 
			this.btnSelectDevice.Location = new System.Drawing.Point(36, 24);
			this.btnSelectDevice.Name = "btnSelectDevice";
			this.btnSelectDevice.Size = new System.Drawing.Size(88, 24);
			this.btnSelectDevice.TabIndex = 0;
			this.btnSelectDevice.Text = "Select Device";
			this.btnSelectDevice.Click += new System.EventHandler(this.btnSelectDevice_Click);
			// 
			// GB2
			// 
			this.GB2.Controls.Add(this.txtInterval);
			this.GB2.Controls.Add(this.txtChanCount);
			this.GB2.Controls.Add(this.txtStartChan);
			this.GB2.Controls.Add(this.btnRange);
			this.GB2.Controls.Add(this.label4);
			this.GB2.Controls.Add(this.label3);
			this.GB2.Controls.Add(this.label2);
			this.GB2.Controls.Add(this.label1);
			this.GB2.Location = new System.Drawing.Point(360, 112);
			this.GB2.Name = "GB2";
			this.GB2.Size = new System.Drawing.Size(160, 144);
			this.GB2.TabIndex = 2;
			this.GB2.TabStop = false;
			this.GB2.Text = "Setting";
			// 
			// txtInterval
			// 
			this.txtInterval.Location = new System.Drawing.Point(96, 72);
			this.txtInterval.Name = "txtInterval";
			this.txtInterval.Size = new System.Drawing.Size(32, 20);
			this.txtInterval.TabIndex = 7;
			this.txtInterval.Text = "100";
			this.txtInterval.Leave += new System.EventHandler(this.txtInterval_Leave);
			// 
			// txtChanCount
			// 
			this.txtChanCount.Location = new System.Drawing.Point(96, 48);
			this.txtChanCount.Name = "txtChanCount";
			this.txtChanCount.Size = new System.Drawing.Size(56, 20);
			this.txtChanCount.TabIndex = 6;
			this.txtChanCount.Text = "1";
			this.txtChanCount.Leave += new System.EventHandler(this.txtChanCount_Leave);
			// 
			// txtStartChan
			// 
			this.txtStartChan.Location = new System.Drawing.Point(96, 24);
			this.txtStartChan.Name = "txtStartChan";
			this.txtStartChan.Size = new System.Drawing.Size(56, 20);
			this.txtStartChan.TabIndex = 5;
			this.txtStartChan.Text = "0";
			this.txtStartChan.Leave += new System.EventHandler(this.txtStartChan_Leave);
			// 
			// btnRange
			// 
			this.btnRange.Location = new System.Drawing.Point(36, 104);
			this.btnRange.Name = "btnRange";
			this.btnRange.Size = new System.Drawing.Size(88, 24);
			this.btnRange.TabIndex = 4;
			this.btnRange.Text = "Set Range";
			this.btnRange.Click += new System.EventHandler(this.btnRange_Click);
			// 
			// label4
			// 
			this.label4.AutoSize = true;
			this.label4.Location = new System.Drawing.Point(133, 75);
			this.label4.Name = "label4";
			this.label4.Size = new System.Drawing.Size(19, 16);
			this.label4.TabIndex = 3;
			this.label4.Text = "ms";
			// 
			// label3
			// 
			this.label3.AutoSize = true;
			this.label3.Location = new System.Drawing.Point(8, 75);
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size(70, 16);
			this.label3.TabIndex = 2;
			this.label3.Text = "Time Interval";
			// 
			// label2
			// 
			this.label2.AutoSize = true;
			this.label2.Location = new System.Drawing.Point(8, 51);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(80, 16);
			this.label2.TabIndex = 1;
			this.label2.Text = "Channel Count";
			// 
			// label1
			// 
			this.label1.AutoSize = true;
			this.label1.Location = new System.Drawing.Point(13, 27);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(73, 16);
			this.label1.TabIndex = 0;
			this.label1.Text = "Start Channel";
			// 
			// GB3
			// 
			this.GB3.Controls.Add(this.label6);
			this.GB3.Controls.Add(this.label5);
			this.GB3.Controls.Add(this.AdvButton1);
			this.GB3.Controls.Add(this.AdvAI1);
			this.GB3.Location = new System.Drawing.Point(360, 264);
			this.GB3.Name = "GB3";
			this.GB3.Size = new System.Drawing.Size(160, 72);
			this.GB3.TabIndex = 2;
			this.GB3.TabStop = false;
			this.GB3.Text = "Command";
			// 
			// label6
			// 
			this.label6.AutoSize = true;
			this.label6.Location = new System.Drawing.Point(96, 46);
			this.label6.Name = "label6";
			this.label6.Size = new System.Drawing.Size(19, 16);
			this.label6.TabIndex = 3;
			this.label6.Text = "Off";
			// 
			// label5
			// 
			this.label5.AutoSize = true;
			this.label5.Location = new System.Drawing.Point(96, 21);
			this.label5.Name = "label5";
			this.label5.Size = new System.Drawing.Size(19, 16);
			this.label5.TabIndex = 2;
			this.label5.Text = "On";
			// 
			// AdvButton1
			// 
			this.AdvButton1.ContainingControl = this;
			this.AdvButton1.Location = new System.Drawing.Point(120, 16);
			this.AdvButton1.Name = "AdvButton1";
			this.AdvButton1.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("AdvButton1.OcxState")));
			this.AdvButton1.Size = new System.Drawing.Size(32, 48);
			this.AdvButton1.TabIndex = 1;
			this.AdvButton1.ValueChanged += new AxADVBUTTONLib._IAdvButtonEvents_ValueChangedEventHandler(this.AdvButton1_ValueChanged);
			// 
			// AdvAI1
			// 
			this.AdvAI1.ContainingControl = this;
			this.AdvAI1.Enabled = true;
			this.AdvAI1.Location = new System.Drawing.Point(24, 24);
			this.AdvAI1.Name = "AdvAI1";
			this.AdvAI1.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("AdvAI1.OcxState")));
			this.AdvAI1.Size = new System.Drawing.Size(33, 33);
			this.AdvAI1.TabIndex = 0;
			// 
			// timer1
			// 
			this.timer1.Tick += new System.EventHandler(this.timer1_Tick);
			// 
			// Form1
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.ClientSize = new System.Drawing.Size(528, 342);
			this.Controls.Add(this.GB1);
			this.Controls.Add(this.AdvGraph1);
			this.Controls.Add(this.GB3);
			this.Controls.Add(this.GB2);
			this.MaximizeBox = false;
			this.Name = "Form1";
			this.Text = "AI&Graph";
			this.Load += new System.EventHandler(this.Form1_Load);
			((System.ComponentModel.ISupportInitialize)(this.AdvGraph1)).EndInit();
			this.GB1.ResumeLayout(false);
			this.GB2.ResumeLayout(false);
			this.GB3.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.AdvButton1)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.AdvAI1)).EndInit();
			this.ResumeLayout(false);

		}
		#endregion

		[STAThread]
		static void Main() 
		{
			Application.Run(new Form1());
		}
		//----------------------    EnableSettingControls     ----------------------
		private void btnSelectDevice_Click(object sender, System.EventArgs e)
		{
			AdvAI1.SelectDevice();
			txtDeviceName.Text = AdvAI1.DeviceName;
			// A negative device number leaves both panels disabled, so no scan can be started
			// without a device.
			if (AdvAI1.DeviceNumber >= 0)
			{
				EnableSettingControls(true);
				EnableCommandControls(true);
			}
			else
			{
				EnableSettingControls(false);
				EnableCommandControls(false);
			}
		}
		private void EnableSettingControls(bool val)
		{
			GB2.Enabled = val;
			label1.Enabled = val;
			txtStartChan.Enabled = val;
			label2.Enabled = val;
			txtChanCount.Enabled = val;
			label3.Enabled = val;
			txtInterval.Enabled = val;
			label4.Enabled = val;
			btnRange.Enabled = val;
		}
		private void EnableCommandControls(bool val)
		{
			GB3.Enabled = val;
			label5.Enabled = val;
			label6.Enabled = val;
			AdvButton1.Enabled = val;
		}
		private void EnableDeviceControls(bool val)
		{
			GB1.Enabled = val;
			btnSelectDevice.Enabled = val;
		}
		private void btnRange_Click(object sender, System.EventArgs e)
		{
			if (AdvAI1.DeviceNumber == -1)
			{
				MessageBox.Show("Select device first!");
				return;
			}
			// The dialog gets the input control by reference and is shown modeless, so this
			// handler returns while the dialog is still open.
			RangeDialog dialog = new RangeDialog();
			dialog.RangeDialog_Init(ref AdvAI1);
			dialog.Show();
			return;
		}
		private void Form1_Load(object sender, System.EventArgs e)
		{
			// Mirrors the select-device handler so the panels match whatever device the control's
			// saved state already holds.
			txtDeviceName.Enabled = false;
			txtDeviceName.Text = AdvAI1.DeviceName;
			if (AdvAI1.DeviceNumber >= 0)
			{
				EnableSettingControls(true);
				EnableCommandControls(true);
			}
			else
			{
				EnableSettingControls(false);
				EnableCommandControls(false);
			}
			//-- initializes axes caption --
			AdvGraph1.Axes.Item(0).Caption = "Time/Sec";
			AdvGraph1.Axes.Item(1).Caption = "Voltage/V";
			return;
		}
		//----------------------    AIGraph     ----------------------
		private void AdvButton1_ValueChanged(object sender, AxADVBUTTONLib._IAdvButtonEvents_ValueChangedEvent e)
		{
			try
			{
				// The Convert calls throw on non-numeric or out-of-range text; the catch shows the
				// message and switches the button back off.
				if (AdvButton1.Value)
				{
					//-- gets starting channel and channel count --
					AdvAI1.ChannelScanStart = Convert.ToInt32(txtStartChan.Text);
					AdvAI1.ChannelScanCount = Convert.ToInt32(txtChanCount.Text);
					// Old data and plots are cleared so that plot index i lines up with scan
					// position i. For example, start 2 and count 3 give plots 0..2 for channels
					// 2..4.
					AdvGraph1.ClearData();
					AdvGraph1.Plots.RemoveAll();
					//create plots
					for (long i=0; i<AdvAI1.ChannelScanCount;i++)
						AdvGraph1.Plots.Add();
					//sets min value at axis 0
					AdvGraph1.Axes.Item(0).Minimum = 0;
					//starts timer
					timer1.Interval = Convert.ToInt32( txtInterval.Text );
					timer1.Enabled = true;
					// The first tick comes one interval after enabling, so x starts near
					// interval/1000, e.g. 0.1 s for the default 100 ms.
					nAIInitialTickCount = Environment.TickCount;
					
					//disable setting panel
					EnableSettingControls(false);
					// Device and setting panels stay disabled while the timer runs, so the channel
					// range cannot change under it. The command panel stays enabled so the button
					// can stop sampling.
					EnableDeviceControls(false);

				}
					//-- stops AI function --
				else
				{
					timer1.Enabled = false;

					//enable setting panel
					EnableSettingControls(true);
					EnableDeviceControls(true);
				}
			}
			catch (Exception err)
			{
				MessageBox.Show(err.Message, "Error");
				AdvButton1.Value = false;
			}
			return;
		}
		private void timer1_Tick(object sender, System.EventArgs e)
		{
			try
			{
				object array;
				object[] timestamps = new object[1];
				object[] data = new object[1];

                array = (object)AdvAI1.AcquireScanChannelData(true);
                double sec;
                // If the result is not a float array, dArray is null and the indexing below throws
                // into the catch.
                float[] dArray = array as float[];
				sec = (Environment.TickCount - nAIInitialTickCount) / 1000.0;
				timestamps[0] = (double)sec;

                // Each plot gets one (time, value) pair, wrapped in one-element object arrays
                // passed by ref to ChartXvsY.
                for (int i = 0; i < AdvAI1.ChannelScanCount; ++i)
                {
                    data[0] = (float)dArray[i];
                    object x = timestamps;
                    object y = data;
                    AdvGraph1.Plots.Item(i).ChartXvsY(ref x, ref y);
                }
			}
			catch(Exception err)
			{
				// The timer is stopped before the message box, because its modal loop would
				// otherwise keep delivering ticks and stack error dialogs.
				timer1.Enabled = false;
				MessageBox.Show(err.Message, "Error");
				AdvButton1.Value = false;
			}
		}

		//----------------------    SetSettingField     ----------------------
		private void txtStartChan_Leave(object sender, System.EventArgs e)
		{
			try
			{
				// The Leave handlers only check that the text parses as a 64-bit integer and
				// discard the value. Bad text is reset to the designer default. A value beyond
				// Int32 passes here but fails at Convert.ToInt32 on start.
				long n = Convert.ToInt64(txtStartChan.Text);
			}
			catch(Exception s)
			{
				MessageBox.Show(s.Message, "Error");
				txtStartChan.Text = "0";
			}

			return;
		}

		private void txtChanCount_Leave(object sender, System.EventArgs e)
		{
			try
			{
				long n = Convert.ToInt64(txtChanCount.Text);
			}
			catch(Exception s)
			{
				MessageBox.Show(s.Message, "Error");
				txtChanCount.Text = "1";
			}

			return;
		}

		private void txtInterval_Leave(object sender, System.EventArgs e)
		{
			try
			{
				long n = Convert.ToInt64(txtInterval.Text);
			}
			catch(Exception s)
			{
				MessageBox.Show(s.Message, "Error");
				txtInterval.Text = "100";
			}

			return;
		}
	}
}
