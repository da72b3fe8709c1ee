/*
 * A Windows Forms panel for a two-channel analog output, driven through the axAdvAO1 control.
 * Choosing a device, or loading the form with one already set, runs SetProperties, which copies
 * the device name, channel count, value ranges, data type and reference source into the settings
 * controls and the slider scales. Edits in the settings panel are written back to the control, and
 * moving a slider writes its value to channel 0 or 1. nChannelCount and the control's ChannelNow
 * are shared by the handlers, and each slider handler puts ChannelNow back after its write.
 */
namespace AO_Slider
{
	using System;
	using System.Drawing;
	using System.ComponentModel;
	using System.Windows.Forms;

	/// <summary>
	/// Summary description for Form1.
	/// </summary>
	public class Form1 : System.Windows.Forms.Form
	{
		private System.Windows.Forms.GroupBox ReferenceSource;
		private System.Windows.Forms.RadioButton External;
		private System.Windows.Forms.RadioButton Internal;
		private System.Windows.Forms.GroupBox DataPhysics;
		private System.Windows.Forms.RadioButton CurrentType;
		private System.Windows.Forms.RadioButton VoltageType;
		private System.Windows.Forms.TextBox HighRange;
		private System.Windows.Forms.TextBox LowRange;
		private System.Windows.Forms.ComboBox CurrentChannel;
		private AxADVADJUSTERLib.AxAdvSlider axAdvSlider1;
		private AxADVADJUSTERLib.AxAdvSlider axAdvSlider2;
		private System.Windows.Forms.Button butUpdate;
		private System.Windows.Forms.GroupBox groupSet;
		private System.Windows.Forms.Label labhigh;
		private System.Windows.Forms.Label lablow;
		private System.Windows.Forms.Label labcha;
		private AxADVEDITLib.AxAdvLED axAdvLED1;
		private AxADVEDITLib.AxAdvLED axAdvLED2;
		private System.Windows.Forms.GroupBox groupOutput;
		private System.Windows.Forms.Button BtnSelectDevice;
		private System.Windows.Forms.TextBox txtDeviceName;
		private System.Windows.Forms.GroupBox groupDevice;
		private AxMitaVan.AxAdvAO axAdvAO1;
		/// <summary>
		/// Set only by SetProperties and capped at 2 there. It stays 0 until a device is read, so
		/// slider 2 writes nothing before then.
		/// </summary>
		private int nChannelCount;
		private System.ComponentModel.Container components = null;

		public Form1()
		{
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
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(Form1));
			this.groupOutput = new System.Windows.Forms.GroupBox();
			this.axAdvLED2 = new AxADVEDITLib.AxAdvLED();
			this.axAdvLED1 = new AxADVEDITLib.AxAdvLED();
			this.axAdvSlider2 = new AxADVADJUSTERLib.AxAdvSlider();
			this.axAdvSlider1 = new AxADVADJUSTERLib.AxAdvSlider();
			this.groupSet = new System.Windows.Forms.GroupBox();
			this.ReferenceSource = new System.Windows.Forms.GroupBox();
			this.External = new System.Windows.Forms.RadioButton();
			this.Internal = new System.Windows.Forms.RadioButton();
			this.DataPhysics = new System.Windows.Forms.GroupBox();
			this.CurrentType = new System.Windows.Forms.RadioButton();
			this.VoltageType = new System.Windows.Forms.RadioButton();
			this.HighRange = new System.Windows.Forms.TextBox();
			this.LowRange = new System.Windows.Forms.TextBox();
			this.CurrentChannel = new System.Windows.Forms.ComboBox();
			this.labhigh = new System.Windows.Forms.Label();
			this.lablow = new System.Windows.Forms.Label();
			this.labcha = new System.Windows.Forms.Label();
			this.butUpdate = new System.Windows.Forms.Button();
			this.BtnSelectDevice = new System.Windows.Forms.Button();
			this.txtDeviceName = new System.Windows.Forms.TextBox();
			this.groupDevice = new System.Windows.Forms.GroupBox();
			this.axAdvAO1 = new AxMitaVan.AxAdvAO();
			this.groupOutput.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.axAdvLED2)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.axAdvLED1)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.axAdvSlider2)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.axAdvSlider1)).BeginInit();
			this.groupSet.SuspendLayout();
			this.ReferenceSource.SuspendLayout();
			this.DataPhysics.SuspendLayout();
			this.groupDevice.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.axAdvAO1)).BeginInit();
			this.SuspendLayout();
			// 
			// groupOutput
			// 
			this.groupOutput.Controls.AddRange(new System.Windows.Forms.Control[] {
																					  this.axAdvLED2,
																					  this.axAdvLED1,
																					  this.axAdvSlider2,
																					  this.axAdvSlider1});
			this.groupOutput.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.groupOutput.Location = new System.Drawing.Point(8, 8);
			this.groupOutput.Name = "groupOutput";
			this.groupOutput.Size = new System.Drawing.Size(225, 264);
			this.groupOutput.TabIndex = 1;
			this.groupOutput.TabStop = false;
			this.groupOutput.Text = "Output";
			// 
			// axAdvLED2
			// 
			this.axAdvLED2.ContainingControl = this;
			this.axAdvLED2.Location = new System.Drawing.Point(128, 224);
			this.axAdvLED2.Name = "axAdvLED2";
			this.axAdvLED2.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("axAdvLED2.OcxState")));
			this.axAdvLED2.Size = new System.Drawing.Size(80, 32);
			this.axAdvLED2.TabIndex = 10;
			// 
			// axAdvLED1
			// 
			this.axAdvLED1.ContainingControl = this;
			this.axAdvLED1.Location = new System.Drawing.Point(24, 224);
			this.axAdvLED1.Name = "axAdvLED1";
			this.axAdvLED1.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("axAdvLED1.OcxState")));
			this.axAdvLED1.Size = new System.Drawing.Size(80, 32);
			this.axAdvLED1.TabIndex = 9;
			// 
			// axAdvSlider2
			// 
			this.axAdvSlider2.ContainingControl = this;
			this.axAdvSlider2.Location = new System.Drawing.Point(120, 24);
			this.axAdvSlider2.Name = "axAdvSlider2";
			this.axAdvSlider2.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("axAdvSlider2.OcxState")));
			this.axAdvSlider2.Size = new System.Drawing.Size(96, 192);
			this.axAdvSlider2.TabIndex = 8;
			this.axAdvSlider2.PointerValueChanged += new AxADVADJUSTERLib._IAdvSliderEvents_PointerValueChangedEventHandler(this.axAdvSlider2_PointerValueChanged);
			// 
			// axAdvSlider1
			// 
			this.axAdvSlider1.ContainingControl = this;
			this.axAdvSlider1.Location = new System.Drawing.Point(8, 24);
			this.axAdvSlider1.Name = "axAdvSlider1";
			this.axAdvSlider1.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("axAdvSlider1.OcxState")));
			this.axAdvSlider1.Size = new System.Drawing.Size(96, 192);
			this.axAdvSlider1.TabIndex = 7;
			this.axAdvSlider1.PointerValueChanged += new AxADVADJUSTERLib._IAdvSliderEvents_PointerValueChangedEventHandler(this.axAdvSlider1_PointerValueChanged);
			// 
			// groupSet
			// 
			this.groupSet.Controls.AddRange(new System.Windows.Forms.Control[] {
																				   this.ReferenceSource,
																				   this.DataPhysics,
																				   this.HighRange,
																				   this.LowRange,
																				   this.CurrentChannel,
																				   this.labhigh,
																				   this.lablow,
																				   this.labcha,
																				   this.butUpdate});
			this.groupSet.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.groupSet.Location = new System.Drawing.Point(240, 112);
			this.groupSet.Name = "groupSet";
			this.groupSet.Size = new System.Drawing.Size(321, 160);
			this.groupSet.TabIndex = 4;
			this.groupSet.TabStop = false;
			this.groupSet.Text = "Setting";
			// 
			// ReferenceSource
			// 
			this.ReferenceSource.Controls.AddRange(new System.Windows.Forms.Control[] {
																						  this.External,
																						  this.Internal});
			this.ReferenceSource.Location = new System.Drawing.Point(144, 88);
			this.ReferenceSource.Name = "ReferenceSource";
			this.ReferenceSource.Size = new System.Drawing.Size(169, 64);
			this.ReferenceSource.TabIndex = 7;
			this.ReferenceSource.TabStop = false;
			this.ReferenceSource.Text = "Voltage Reference";
			// 
			// External
			// 
			this.External.Location = new System.Drawing.Point(96, 32);
			this.External.Name = "External";
			this.External.Size = new System.Drawing.Size(64, 17);
			this.External.TabIndex = 1;
			this.External.Text = "External";
			this.External.CheckedChanged += new System.EventHandler(this.External_CheckedChanged);
			// 
			// Internal
			// 
			this.Internal.Location = new System.Drawing.Point(16, 32);
			this.Internal.Name = "Internal";
			this.Internal.Size = new System.Drawing.Size(64, 17);
			this.Internal.TabIndex = 0;
			this.Internal.Text = "Internal";
			this.Internal.CheckedChanged += new System.EventHandler(this.Internal_CheckedChanged);
			// 
			// DataPhysics
			// 
			this.DataPhysics.Controls.AddRange(new System.Windows.Forms.Control[] {
																					  this.CurrentType,
																					  this.VoltageType});
			this.DataPhysics.Location = new System.Drawing.Point(144, 16);
			this.DataPhysics.Name = "DataPhysics";
			this.DataPhysics.Size = new System.Drawing.Size(169, 64);
			this.DataPhysics.TabIndex = 6;
			this.DataPhysics.TabStop = false;
			this.DataPhysics.Text = "Data Type";
			// 
			// CurrentType
			// 
			this.CurrentType.Location = new System.Drawing.Point(96, 32);
			this.CurrentType.Name = "CurrentType";
			this.CurrentType.Size = new System.Drawing.Size(64, 17);
			this.CurrentType.TabIndex = 1;
			this.CurrentType.Text = "Current";
			this.CurrentType.CheckedChanged += new System.EventHandler(this.CurrentType_CheckedChanged);
			// 
			// VoltageType
			// 
			this.VoltageType.Location = new System.Drawing.Point(16, 32);
			this.VoltageType.Name = "VoltageType";
			this.VoltageType.Size = new System.Drawing.Size(57, 17);
			this.VoltageType.TabIndex = 0;
			this.VoltageType.Text = "Voltage";
			this.VoltageType.CheckedChanged += new System.EventHandler(this.VoltageType_CheckedChanged);
			// 
			// HighRange
			// 
			this.HighRange.Location = new System.Drawing.Point(64, 88);
			this.HighRange.Name = "HighRange";
			this.HighRange.Size = new System.Drawing.Size(48, 20);
			this.HighRange.TabIndex = 5;
			this.HighRange.Text = "5";
			// 
			// LowRange
			// 
			this.LowRange.Location = new System.Drawing.Point(64, 56);
			this.LowRange.Name = "LowRange";
			this.LowRange.Size = new System.Drawing.Size(48, 20);
			this.LowRange.TabIndex = 4;
			this.LowRange.Text = "0";
			// 
			// CurrentChannel
			// 
			this.CurrentChannel.Location = new System.Drawing.Point(64, 24);
			this.CurrentChannel.Name = "CurrentChannel";
			this.CurrentChannel.Size = new System.Drawing.Size(48, 21);
			this.CurrentChannel.TabIndex = 3;
			this.CurrentChannel.SelectedIndexChanged += new System.EventHandler(this.CurrentChannel_SelectedIndexChanged);
			// 
			// labhigh
			// 
			this.labhigh.Location = new System.Drawing.Point(24, 90);
			this.labhigh.Name = "labhigh";
			this.labhigh.Size = new System.Drawing.Size(30, 17);
			this.labhigh.TabIndex = 2;
			this.labhigh.Text = "High :";
			// 
			// lablow
			// 
			this.lablow.Location = new System.Drawing.Point(24, 58);
			this.lablow.Name = "lablow";
			this.lablow.Size = new System.Drawing.Size(25, 17);
			this.lablow.TabIndex = 1;
			this.lablow.Text = "Low:";
			// 
			// labcha
			// 
			this.labcha.Location = new System.Drawing.Point(8, 28);
			this.labcha.Name = "labcha";
			this.labcha.Size = new System.Drawing.Size(48, 17);
			this.labcha.TabIndex = 0;
			this.labcha.Text = "Channel :";
			// 
			// butUpdate
			// 
			this.butUpdate.Location = new System.Drawing.Point(24, 120);
			this.butUpdate.Name = "butUpdate";
			this.butUpdate.Size = new System.Drawing.Size(88, 25);
			this.butUpdate.TabIndex = 5;
			this.butUpdate.Text = "Update";
			this.butUpdate.Click += new System.EventHandler(this.butUpdate_Click);
			// 
			// BtnSelectDevice
			// 
			this.BtnSelectDevice.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.BtnSelectDevice.Location = new System.Drawing.Point(8, 24);
			this.BtnSelectDevice.Name = "BtnSelectDevice";
			this.BtnSelectDevice.Size = new System.Drawing.Size(88, 23);
			this.BtnSelectDevice.TabIndex = 5;
			this.BtnSelectDevice.Text = "Select Device";
			this.BtnSelectDevice.Click += new System.EventHandler(this.BtnSelectDevice_Click);
			// 
			// txtDeviceName
			// 
			this.txtDeviceName.Enabled = false;
			this.txtDeviceName.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.txtDeviceName.Location = new System.Drawing.Point(8, 56);
			this.txtDeviceName.Name = "txtDeviceName";
			this.txtDeviceName.Size = new System.Drawing.Size(305, 20);
			this.txtDeviceName.TabIndex = 4;
			this.txtDeviceName.Text = "No Device";
			// 
			// groupDevice
			// 
			this.groupDevice.Controls.AddRange(new System.Windows.Forms.Control[] {
																				      this.axAdvAO1,
																					  this.BtnSelectDevice,
																					  this.txtDeviceName});
			this.groupDevice.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.groupDevice.Location = new System.Drawing.Point(240, 8);
			this.groupDevice.Name = "groupDevice";
			this.groupDevice.Size = new System.Drawing.Size(321, 97);
			this.groupDevice.TabIndex = 3;
			this.groupDevice.TabStop = false;
			this.groupDevice.Text = "Device";
			// 
			// axAdvAO1
			// 
			this.axAdvAO1.ContainingControl = this;
			this.axAdvAO1.Enabled = true;
			this.axAdvAO1.Location = new System.Drawing.Point(232, 16);
			this.axAdvAO1.Name = "axAdvAO1";
			this.axAdvAO1.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("axAdvAO1.OcxState")));
			this.axAdvAO1.Size = new System.Drawing.Size(33, 33);
			this.axAdvAO1.TabIndex = 6;
			// 
			// Form1
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.ClientSize = new System.Drawing.Size(576, 282);
			this.Controls.AddRange(new System.Windows.Forms.Control[] {
																		  this.groupSet,
																		  this.groupDevice,
																		  this.groupOutput});
			this.Name = "Form1";
			this.Text = "Form1";
			this.Load += new System.EventHandler(this.Form1_Load);
			this.groupOutput.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.axAdvLED2)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.axAdvLED1)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.axAdvSlider2)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.axAdvSlider1)).EndInit();
			this.groupSet.ResumeLayout(false);
			this.ReferenceSource.ResumeLayout(false);
			this.DataPhysics.ResumeLayout(false);
			this.groupDevice.ResumeLayout(false);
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
			Application.Run(new Form1());
		}

		private void BtnSelectDevice_Click(object sender, System.EventArgs e)
		{
			axAdvAO1.SelectDevice();
			// A DeviceNumber of -1 or lower after the selection call means no device is usable, so
			// the panel is disabled and SetProperties is skipped.
			if (axAdvAO1.DeviceNumber > -1) 
			{
				EnableSetting(true);
				SetProperties();
			}
			else
			{
				EnableSetting(false);
			}
		}

		private void Form1_Load(object sender, System.EventArgs e)
		{
			try
			{
				// Uses the same enable-then-fill path as device selection, for whatever
				// DeviceNumber the control reports at load. An exception here or in SetProperties
				// shows the control's LastErrorMessage, and the slider captions are then left
				// unset.
				if (axAdvAO1.DeviceNumber > -1) 
				{
					this.butUpdate.Enabled = true;
					EnableSetting(true);
					SetProperties();
				}
				else
				{
					this.butUpdate.Enabled = false;
					EnableSetting(false);
				}
				axAdvSlider1.Caption = "Chan 0";
				axAdvSlider2.Caption = "Chan 1";
			}
			catch
			{
				MessageBox.Show(axAdvAO1.LastErrorMessage);
			}
		}

		/// <summary>
		/// Switches every settings control, the two radio groups included. SetProperties must run
		/// after this, because its probes may disable a radio group again.
		/// </summary>
		private void EnableSetting(bool valfal)
		{
			this.butUpdate.Enabled = valfal;
			groupSet.Enabled = valfal;
			labcha.Enabled = valfal;
			lablow.Enabled = valfal;
			labhigh.Enabled = valfal;
			LowRange.Enabled = valfal;
			HighRange.Enabled = valfal;
			CurrentChannel.Enabled = valfal;
			EnableDataPhysic(valfal);
			EnableDataReference(valfal);
		}

		private void EnableDeviceControls(bool valfal)
		{
			groupDevice.Enabled = valfal;
			BtnSelectDevice.Enabled = valfal;
		}

		private void EnableDataPhysic(bool valfal)
		{
			DataPhysics.Enabled = valfal;
			VoltageType.Enabled = valfal;
			CurrentType.Enabled = valfal;
		}

		private void EnableDataReference(bool valfal)
		{
			ReferenceSource.Enabled = valfal;
			Internal.Enabled = valfal;
			External.Enabled = valfal;
		}

		private void SetProperties()
		{
			int i;
			double Low, High;

			txtDeviceName.Text = axAdvAO1.DeviceName;
			nChannelCount = axAdvAO1.ChannelMaxNumber;
			// A device reporting 8 channels yields 2 here and combo items "0" and "1". A device
			// reporting 0 channels leaves the combo empty, while its text is still set to "0".
			if (nChannelCount > 2 )            // 0 and 1 are the AO
				nChannelCount = 2;

			CurrentChannel.Items.Clear();
			for (i=0; i < nChannelCount; i++)
				CurrentChannel.Items.Add(Convert.ToString(i));
			CurrentChannel.Text = Convert.ToString(0);

			// The Low and High values for channel 0 are kept until the slider 1 axis is set
			// further down, so nothing in between may overwrite them.
			axAdvAO1.GetValueRange(0, out Low, out High);
			LowRange.Text = Convert.ToString(Low);
			HighRange.Text = Convert.ToString(High);

			// Setting Checked fires the radio CheckedChanged handlers, which write the same values
			// back to the control. The data-type handlers also re-read the range for the channel
			// shown in the combo.
			if (axAdvAO1.DataReferenceSource == 0) 
			{
				External.Checked = false;
				Internal.Checked = true;
			}
			else
			{
				Internal.Checked = false;
				External.Checked = true;
			}

			if (axAdvAO1.DataPhysics == 0)
			{
				VoltageType.Checked = true;
				CurrentType.Checked = false;
			}
			else
			{
				VoltageType.Checked = false;
				CurrentType.Checked = true;
			}

			// Probe: write 1 to DataPhysics and read it back. If it reads 0, the data-type choice
			// is disabled and held at voltage. Otherwise the earlier value is written back.
			long nOldSetting;
			try
			{
				nOldSetting = axAdvAO1.DataPhysics;
				axAdvAO1.DataPhysics = 1;
				if (axAdvAO1.DataPhysics == 0)
				{
					EnableDataPhysic(false);
					VoltageType.Checked = true;
					CurrentType.Checked = false;
				}
				else
				{
					EnableDataPhysic(true);
					axAdvAO1.DataPhysics = Convert.ToInt32(nOldSetting);
				}
			}
			catch
			{
				EnableDataPhysic(false);
				VoltageType.Checked = true;
				CurrentType.Checked = false;
			}
    
			// Same write-and-read-back probe for the external reference. If the control throws,
			// only the internal reference is offered.
			try
			{
				nOldSetting = axAdvAO1.DataReferenceSource;
				axAdvAO1.DataReferenceSource = 1;
				if (axAdvAO1.DataReferenceSource == 0)
				{
					EnableDataReference(false);
					Internal.Checked = true;
					External.Checked = false;
				}
				else
				{
					EnableDataReference(true);
					axAdvAO1.DataReferenceSource = Convert.ToInt32(nOldSetting);
				}
			}
			catch
			{
				EnableDataReference(false);
				Internal.Checked = true;
				External.Checked = false;
			}

			axAdvSlider1.Axis.Maximum = High;
			axAdvSlider1.Axis.Minimum = Low;

			// With fewer than two channels, slider 2 is disabled. Its handler also checks
			// nChannelCount before writing.
			if (nChannelCount == 2 )
			{
				axAdvAO1.GetValueRange(1, out Low, out High);
				axAdvSlider2.Axis.Maximum = High;
				axAdvSlider2.Axis.Minimum = Low;
				axAdvSlider2.Enabled = true;
			}
			else
				axAdvSlider2.Enabled = false;
		}

		/// <summary>
		/// Runs both when the button is checked and when it is unchecked. DataPhysics is written
		/// only on check, but the range for the channel in the combo text is always re-read.
		/// Channel 0 sets the slider 1 scale and any other number sets slider 2. The combo text
		/// must parse as a number.
		/// </summary>
		private void VoltageType_CheckedChanged(object sender, System.EventArgs e)
		{
			int nUpdCha;
			double Low, High;

			if (VoltageType.Checked == true)
			{
				axAdvAO1.DataPhysics = 0;
			}
			nUpdCha = Convert.ToInt16(CurrentChannel.Text);

			axAdvAO1.GetValueRange(nUpdCha, out Low, out High);
			LowRange.Text = Convert.ToString(Low);
			HighRange.Text = Convert.ToString(High);

			if (nUpdCha == 0)
			{
				axAdvSlider1.Axis.Maximum = High;
				axAdvSlider1.Axis.Minimum = Low;
			}
			else
			{
				axAdvSlider2.Axis.Maximum = High;
				axAdvSlider2.Axis.Minimum = Low;
			}
		}

		/// <summary>
		/// Same as the voltage handler, except that checking this button writes DataPhysics = 1.
		/// </summary>
		private void CurrentType_CheckedChanged(object sender, System.EventArgs e)
		{
			int nUpdCha;
			double Low, High;

			if (CurrentType.Checked == true)
				axAdvAO1.DataPhysics = 1;
			nUpdCha = Convert.ToInt16(CurrentChannel.Text);

			axAdvAO1.GetValueRange(nUpdCha, out Low, out High);
			LowRange.Text = Convert.ToString(Low);
			HighRange.Text = Convert.ToString(High);

			if (nUpdCha == 0)
			{
				axAdvSlider1.Axis.Maximum = High;
				axAdvSlider1.Axis.Minimum = Low;
			}
			else
			{
				axAdvSlider2.Axis.Maximum = High;
				axAdvSlider2.Axis.Minimum = Low;
			}
		}

		/// <summary>
		/// Only the newly checked radio writes, so switching from External to Internal writes
		/// DataReferenceSource once.
		/// </summary>
		private void Internal_CheckedChanged(object sender, System.EventArgs e)
		{
			if(Internal.Checked ==  true)
				axAdvAO1.DataReferenceSource = 0;
		}

		private void External_CheckedChanged(object sender, System.EventArgs e)
		{
			if(External.Checked ==  true)
				axAdvAO1.DataReferenceSource = 1;
		}

		/// <summary>
		/// Sends the typed range for the selected channel, then reads back what the control holds.
		/// The text boxes and the slider axis show those read-back values, not the typed ones. When
		/// Success is false, the message is skipped but the display is still refreshed. A parse
		/// failure or control exception goes to the catch block, which reloads the boxes from
		/// ChannelNow.
		/// </summary>
		private void butUpdate_Click(object sender, System.EventArgs e)
		{
			int nUpdCha;
			double Low,High;
			bool Success;

			try
			{
				if (axAdvAO1.DeviceNumber == -1)
				{
					MessageBox.Show("Select device first!");
					return;
				}
				nUpdCha = Convert.ToInt32(CurrentChannel.Text);
				// Text is parsed as float and widened, so "2.5" becomes 2.5f and then the double
				// 2.5.
				Low = Convert.ToSingle(LowRange.Text);
				High = Convert.ToSingle(HighRange.Text);
				Success = axAdvAO1.SetValueRange(nUpdCha, Low, High);

				axAdvAO1.GetValueRange(nUpdCha, out Low, out High);
				if (Success == true)
					MessageBox.Show("Set Parameters OK!");
				LowRange.Text = Convert.ToString(Low);
				HighRange.Text = Convert.ToString(High);

				if (nUpdCha == 0)
				{
					axAdvSlider1.Axis.Maximum = High;
					axAdvSlider1.Axis.Minimum = Low;
				}
				else
				{
					axAdvSlider2.Axis.Maximum = High;
					axAdvSlider2.Axis.Minimum = Low;
				}
			}
			catch
			{
				MessageBox.Show("Invalid data value range!");
				nUpdCha = axAdvAO1.ChannelNow;
				axAdvAO1.GetValueRange(nUpdCha, out Low, out High);
				LowRange.Text = Convert.ToString(Low);
				HighRange.Text = Convert.ToString(High);
			}
		}

		/// <summary>
		/// The combo index becomes ChannelNow, and range, data type and reference are re-read for
		/// that channel. Setting the radios fires their handlers, which write the same values back
		/// and re-read the range.
		/// </summary>
		private void CurrentChannel_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			double Low,High;

			axAdvAO1.ChannelNow = CurrentChannel.SelectedIndex; 

			axAdvAO1.GetValueRange((short)(axAdvAO1.ChannelNow), out Low, out High);
			// Passing through Single shortens the text, so 4.99999999 is shown as "5".
			LowRange.Text = Convert.ToString(Convert.ToSingle(Low));
			HighRange.Text = Convert.ToString(Convert.ToSingle(High));

			if (axAdvAO1.DataPhysics == 0)
			{
				VoltageType.Checked = true;
				CurrentType.Checked = false;
			}
			else
			{
				VoltageType.Checked = false;
				CurrentType.Checked = true;
			}

			if (axAdvAO1.DataReferenceSource == 0)
			{
				External.Checked = false;
				Internal.Checked = true;
			}
			else
			{
				Internal.Checked = false;
				External.Checked = true;
			}
		}

		/// <summary>
		/// Slider 1 always writes channel 0, whatever channel the combo selects. The LED mirrors
		/// the slider value.
		/// </summary>
		private void axAdvSlider1_PointerValueChanged(object sender, AxADVADJUSTERLib._IAdvSliderEvents_PointerValueChangedEvent e)
		{
			double num;

			axAdvLED1.Value = axAdvSlider1.Value;
			num = Convert.ToDouble(axAdvSlider1.Value);
			// ChannelNow must be set before DataAnalog so the value goes to channel 0. The
			// previous channel is restored afterwards.
			int nOldChannel = axAdvAO1.ChannelNow;
			axAdvAO1.ChannelNow = 0;
			axAdvAO1.DataAnalog = num;
			axAdvAO1.ChannelNow = nOldChannel;
		}

		/// <summary>
		/// The LED always follows slider 2, but the value reaches channel 1 only once SetProperties
		/// has found two channels.
		/// </summary>
		private void axAdvSlider2_PointerValueChanged(object sender, AxADVADJUSTERLib._IAdvSliderEvents_PointerValueChangedEvent e)
		{
			double num;

			axAdvLED2.Value = axAdvSlider2.Value;
			num = Convert.ToDouble(axAdvSlider2.Value);
			if (nChannelCount == 2)
			{
				// Restoring ChannelNow keeps the combo-selected channel, which the update and
				// range handlers rely on.
				int nOldChannel = axAdvAO1.ChannelNow;
				axAdvAO1.ChannelNow = 1;  
				axAdvAO1.DataAnalog = num;
				axAdvAO1.ChannelNow = nOldChannel;
			}
		}

	}
}
