/*
 * Lets the user pick a thermocouple acquisition device through the AdvThermo ActiveX control,
 * configure one channel, and then poll its temperature on a timer. Form1_Load fills the combo
 * boxes and slider ranges, then calls SetProperties to copy the control's current settings into
 * the UI if a device is already open. Choosing a device calls SetProperties again. Scan toggles
 * timer1, and each tick reads the same temperature in four scales into four sliders. The device
 * group box is disabled while the timer runs and re-enabled when scanning stops or a tick fails.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using System.Resources;

namespace WindowsApplication1
{
    /// <summary>
    /// Summary description for Form1.
    /// </summary>
    public class Form1 : System.Windows.Forms.Form
    {
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.Label label5;
        private System.Windows.Forms.Label label6;
        private System.Windows.Forms.Label label7;
        private System.Windows.Forms.Label label8;
        private System.Windows.Forms.Label label9;
        private System.Windows.Forms.Label label10;
        private System.Windows.Forms.Label label11;
        private System.Windows.Forms.Label label13;
        private System.Windows.Forms.TextBox txtHigh;
        private System.Windows.Forms.TextBox txtLow;
        private System.Windows.Forms.ComboBox cmbSignal;
        private System.Windows.Forms.ComboBox cmbThermocoupleType;
        private System.Windows.Forms.ComboBox cmbDasChannel;
        private System.Windows.Forms.TextBox txtDeviceNum;
        private System.Windows.Forms.Label labDeviceName;
        /// <summary>
        /// All device state lives in this control; every handler reads or writes channel settings
        /// through it, and a DeviceNumber of -1 is treated as no device selected.
        /// </summary>
        private AxValnoTix.AxAdvThermo AdvThermo;
        private System.Windows.Forms.TextBox txtExpChannel;
        private System.Windows.Forms.Button btnSelectDevice;
        private System.Windows.Forms.Button btnScan;
        private System.Windows.Forms.Button btnSetRange;
        private System.Windows.Forms.Label labDataValueRange;
        /// <summary>
        /// Enabled doubles as the scanning flag that btnScan_Click toggles; no Interval is set, so
        /// the Windows Forms default of 100 ms applies.
        /// </summary>
        private System.Windows.Forms.Timer timer1;
        private System.Windows.Forms.GroupBox GB1;
        private System.Windows.Forms.GroupBox GB2;
        private System.Windows.Forms.GroupBox GB3;
        /// <summary>
        /// Sliders 1 to 4 show Celsius, Fahrenheit, Kelvin and Rankine, as set up in Form1_Load.
        /// </summary>
        private AxADVADJUSTERLib.AxAdvSlider AdvSlider4;
        private AxADVADJUSTERLib.AxAdvSlider AdvSlider3;
        private AxADVADJUSTERLib.AxAdvSlider AdvSlider2;
        private AxADVADJUSTERLib.AxAdvSlider AdvSlider1;
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components;

        public Form1()
        {
            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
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
            this.GB1 = new System.Windows.Forms.GroupBox();
            this.btnSelectDevice = new System.Windows.Forms.Button();
            this.labDeviceName = new System.Windows.Forms.Label();
            this.txtDeviceNum = new System.Windows.Forms.TextBox();
            this.label2 = new System.Windows.Forms.Label();
            this.label1 = new System.Windows.Forms.Label();
            this.GB2 = new System.Windows.Forms.GroupBox();
            this.btnSetRange = new System.Windows.Forms.Button();
            this.AdvThermo = new AxValnoTix.AxAdvThermo();
            this.txtHigh = new System.Windows.Forms.TextBox();
            this.txtLow = new System.Windows.Forms.TextBox();
            this.cmbSignal = new System.Windows.Forms.ComboBox();
            this.labDataValueRange = new System.Windows.Forms.Label();
            this.txtExpChannel = new System.Windows.Forms.TextBox();
            this.cmbDasChannel = new System.Windows.Forms.ComboBox();
            this.label11 = new System.Windows.Forms.Label();
            this.label10 = new System.Windows.Forms.Label();
            this.label9 = new System.Windows.Forms.Label();
            this.label8 = new System.Windows.Forms.Label();
            this.label7 = new System.Windows.Forms.Label();
            this.label6 = new System.Windows.Forms.Label();
            this.label5 = new System.Windows.Forms.Label();
            this.label4 = new System.Windows.Forms.Label();
            this.GB3 = new System.Windows.Forms.GroupBox();
            this.AdvSlider4 = new AxADVADJUSTERLib.AxAdvSlider();
            this.AdvSlider3 = new AxADVADJUSTERLib.AxAdvSlider();
            this.AdvSlider2 = new AxADVADJUSTERLib.AxAdvSlider();
            this.AdvSlider1 = new AxADVADJUSTERLib.AxAdvSlider();
            this.btnScan = new System.Windows.Forms.Button();
            this.cmbThermocoupleType = new System.Windows.Forms.ComboBox();
            this.label13 = new System.Windows.Forms.Label();
            this.timer1 = new System.Windows.Forms.Timer(this.components);
            this.GB1.SuspendLayout();
            this.GB2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.AdvThermo)).BeginInit();
            this.GB3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.AdvSlider4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.AdvSlider3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.AdvSlider2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.AdvSlider1)).BeginInit();
            this.SuspendLayout();
            // 
            // GB1
            // 
            this.GB1.Controls.Add(this.btnSelectDevice);
            this.GB1.Controls.Add(this.labDeviceName);
            this.GB1.Controls.Add(this.txtDeviceNum);
            this.GB1.Controls.Add(this.label2);
            this.GB1.Controls.Add(this.label1);
            this.GB1.Location = new System.Drawing.Point(16, 8);
            this.GB1.Name = "GB1";
            this.GB1.Size = new System.Drawing.Size(320, 96);
            this.GB1.TabIndex = 0;
            this.GB1.TabStop = false;
            this.GB1.Text = "Select Device";
            // 
            // btnSelectDevice
            // 
            this.btnSelectDevice.Location = new System.Drawing.Point(216, 24);
            this.btnSelectDevice.Name = "btnSelectDevice";
            this.btnSelectDevice.Size = new System.Drawing.Size(96, 24);
            this.btnSelectDevice.TabIndex = 4;
            this.btnSelectDevice.Text = "Select Device";
            this.btnSelectDevice.Click += new System.EventHandler(this.btnSelectDevice_Click);
            // 
            // labDeviceName
            // 
            this.labDeviceName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.labDeviceName.Location = new System.Drawing.Point(104, 56);
            this.labDeviceName.Name = "labDeviceName";
            this.labDeviceName.Size = new System.Drawing.Size(208, 32);
            this.labDeviceName.TabIndex = 3;
            // 
            // txtDeviceNum
            // 
            this.txtDeviceNum.Enabled = false;
            this.txtDeviceNum.Location = new System.Drawing.Point(104, 26);
            this.txtDeviceNum.Name = "txtDeviceNum";
            this.txtDeviceNum.Size = new System.Drawing.Size(80, 20);
            this.txtDeviceNum.TabIndex = 2;
            this.txtDeviceNum.Text = "";
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(16, 56);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(72, 16);
            this.label2.TabIndex = 1;
            this.label2.Text = "Device Name";
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(16, 28);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(82, 16);
            this.label1.TabIndex = 0;
            this.label1.Text = "Device Number";
            this.label1.Click += new System.EventHandler(this.btnSelectDevice_Click);
            // 
            // GB2
            // 
            this.GB2.Controls.Add(this.btnSetRange);
            this.GB2.Controls.Add(this.AdvThermo);
            this.GB2.Controls.Add(this.txtHigh);
            this.GB2.Controls.Add(this.txtLow);
            this.GB2.Controls.Add(this.cmbSignal);
            this.GB2.Controls.Add(this.labDataValueRange);
            this.GB2.Controls.Add(this.txtExpChannel);
            this.GB2.Controls.Add(this.cmbDasChannel);
            this.GB2.Controls.Add(this.label11);
            this.GB2.Controls.Add(this.label10);
            this.GB2.Controls.Add(this.label9);
            this.GB2.Controls.Add(this.label8);
            this.GB2.Controls.Add(this.label7);
            this.GB2.Controls.Add(this.label6);
            this.GB2.Controls.Add(this.label5);
            this.GB2.Controls.Add(this.label4);
            this.GB2.Location = new System.Drawing.Point(16, 112);
            this.GB2.Name = "GB2";
            this.GB2.Size = new System.Drawing.Size(320, 216);
            this.GB2.TabIndex = 1;
            this.GB2.TabStop = false;
            this.GB2.Text = "Channel Setting";
            // 
            // btnSetRange
            // 
            this.btnSetRange.Location = new System.Drawing.Point(216, 180);
            this.btnSetRange.Name = "btnSetRange";
            this.btnSetRange.Size = new System.Drawing.Size(96, 24);
            this.btnSetRange.TabIndex = 15;
            this.btnSetRange.Text = "Set Range";
            this.btnSetRange.Click += new System.EventHandler(this.btnSetRange_Click);
            // 
            // AdvThermo
            // 
            this.AdvThermo.ContainingControl = this;
            this.AdvThermo.Enabled = true;
            this.AdvThermo.Location = new System.Drawing.Point(248, 24);
            this.AdvThermo.Name = "AdvThermo";
            this.AdvThermo.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("AdvThermo.OcxState")));
            this.AdvThermo.Size = new System.Drawing.Size(33, 33);
            this.AdvThermo.TabIndex = 14;
            // 
            // txtHigh
            // 
            this.txtHigh.Location = new System.Drawing.Point(104, 184);
            this.txtHigh.Name = "txtHigh";
            this.txtHigh.Size = new System.Drawing.Size(72, 20);
            this.txtHigh.TabIndex = 13;
            this.txtHigh.Text = "";
            // 
            // txtLow
            // 
            this.txtLow.Location = new System.Drawing.Point(104, 152);
            this.txtLow.Name = "txtLow";
            this.txtLow.Size = new System.Drawing.Size(72, 20);
            this.txtLow.TabIndex = 12;
            this.txtLow.Text = "";
            // 
            // cmbSignal
            // 
            this.cmbSignal.Location = new System.Drawing.Point(104, 120);
            this.cmbSignal.Name = "cmbSignal";
            this.cmbSignal.Size = new System.Drawing.Size(112, 21);
            this.cmbSignal.TabIndex = 11;
            this.cmbSignal.SelectedIndexChanged += new System.EventHandler(this.cmbSignal_SelectedIndexChanged);
            // 
            // labDataValueRange
            // 
            this.labDataValueRange.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.labDataValueRange.Location = new System.Drawing.Point(104, 88);
            this.labDataValueRange.Name = "labDataValueRange";
            this.labDataValueRange.Size = new System.Drawing.Size(112, 20);
            this.labDataValueRange.TabIndex = 10;
            // 
            // txtExpChannel
            // 
            this.txtExpChannel.Location = new System.Drawing.Point(104, 56);
            this.txtExpChannel.Name = "txtExpChannel";
            this.txtExpChannel.Size = new System.Drawing.Size(112, 20);
            this.txtExpChannel.TabIndex = 9;
            this.txtExpChannel.Text = "";
            this.txtExpChannel.Leave += new System.EventHandler(this.txtExpChannel_Leave);
            // 
            // cmbDasChannel
            // 
            this.cmbDasChannel.Location = new System.Drawing.Point(104, 24);
            this.cmbDasChannel.Name = "cmbDasChannel";
            this.cmbDasChannel.Size = new System.Drawing.Size(112, 21);
            this.cmbDasChannel.TabIndex = 8;
            this.cmbDasChannel.SelectedIndexChanged += new System.EventHandler(this.cmbDasChannel_SelectedIndexChanged);
            // 
            // label11
            // 
            this.label11.Location = new System.Drawing.Point(176, 186);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(32, 16);
            this.label11.TabIndex = 7;
            this.label11.Text = "V";
            // 
            // label10
            // 
            this.label10.Location = new System.Drawing.Point(176, 154);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(32, 16);
            this.label10.TabIndex = 6;
            this.label10.Text = "V";
            // 
            // label9
            // 
            this.label9.AutoSize = true;
            this.label9.Location = new System.Drawing.Point(21, 184);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(79, 16);
            this.label9.TabIndex = 5;
            this.label9.Text = "High Boundary";
            // 
            // label8
            // 
            this.label8.AutoSize = true;
            this.label8.Location = new System.Drawing.Point(24, 152);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(76, 16);
            this.label8.TabIndex = 4;
            this.label8.Text = "Low Boundary";
            // 
            // label7
            // 
            this.label7.AutoSize = true;
            this.label7.Location = new System.Drawing.Point(8, 122);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(93, 16);
            this.label7.TabIndex = 3;
            this.label7.Text = "SignalConnection";
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.Location = new System.Drawing.Point(8, 88);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(91, 16);
            this.label6.TabIndex = 2;
            this.label6.Text = "DataValueRange";
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.Location = new System.Drawing.Point(28, 58);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(72, 16);
            this.label5.TabIndex = 1;
            this.label5.Text = "EXP Channel";
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Location = new System.Drawing.Point(27, 28);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(73, 16);
            this.label4.TabIndex = 0;
            this.label4.Text = "DAS Channel";
            // 
            // GB3
            // 
            this.GB3.Controls.Add(this.AdvSlider4);
            this.GB3.Controls.Add(this.AdvSlider3);
            this.GB3.Controls.Add(this.AdvSlider2);
            this.GB3.Controls.Add(this.AdvSlider1);
            this.GB3.Controls.Add(this.btnScan);
            this.GB3.Controls.Add(this.cmbThermocoupleType);
            this.GB3.Controls.Add(this.label13);
            this.GB3.Location = new System.Drawing.Point(344, 8);
            this.GB3.Name = "GB3";
            this.GB3.Size = new System.Drawing.Size(352, 320);
            this.GB3.TabIndex = 1;
            this.GB3.TabStop = false;
            this.GB3.Text = "Scan";
            // 
            // AdvSlider4
            // 
            this.AdvSlider4.ContainingControl = this;
            this.AdvSlider4.Location = new System.Drawing.Point(272, 96);
            this.AdvSlider4.Name = "AdvSlider4";
            this.AdvSlider4.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("AdvSlider4.OcxState")));
            this.AdvSlider4.Size = new System.Drawing.Size(72, 184);
            this.AdvSlider4.TabIndex = 6;
            // 
            // AdvSlider3
            // 
            this.AdvSlider3.ContainingControl = this;
            this.AdvSlider3.Location = new System.Drawing.Point(184, 96);
            this.AdvSlider3.Name = "AdvSlider3";
            this.AdvSlider3.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("AdvSlider3.OcxState")));
            this.AdvSlider3.Size = new System.Drawing.Size(72, 184);
            this.AdvSlider3.TabIndex = 5;
            // 
            // AdvSlider2
            // 
            this.AdvSlider2.ContainingControl = this;
            this.AdvSlider2.Location = new System.Drawing.Point(96, 96);
            this.AdvSlider2.Name = "AdvSlider2";
            this.AdvSlider2.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("AdvSlider2.OcxState")));
            this.AdvSlider2.Size = new System.Drawing.Size(72, 184);
            this.AdvSlider2.TabIndex = 4;
            // 
            // AdvSlider1
            // 
            this.AdvSlider1.ContainingControl = this;
            this.AdvSlider1.Location = new System.Drawing.Point(8, 96);
            this.AdvSlider1.Name = "AdvSlider1";
            this.AdvSlider1.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("AdvSlider1.OcxState")));
            this.AdvSlider1.Size = new System.Drawing.Size(72, 184);
            this.AdvSlider1.TabIndex = 3;
            // 
            // btnScan
            // 
            this.btnScan.Location = new System.Drawing.Point(240, 24);
            this.btnScan.Name = "btnScan";
            this.btnScan.Size = new System.Drawing.Size(64, 24);
            this.btnScan.TabIndex = 2;
            this.btnScan.Text = "Scan";
            this.btnScan.Click += new System.EventHandler(this.btnScan_Click);
            // 
            // cmbThermocoupleType
            // 
            this.cmbThermocoupleType.Location = new System.Drawing.Point(128, 26);
            this.cmbThermocoupleType.Name = "cmbThermocoupleType";
            this.cmbThermocoupleType.Size = new System.Drawing.Size(80, 21);
            this.cmbThermocoupleType.TabIndex = 1;
            this.cmbThermocoupleType.SelectedIndexChanged += new System.EventHandler(this.cmbThermocoupleType_SelectedIndexChanged);
            // 
            // label13
            // 
            this.label13.Location = new System.Drawing.Point(24, 28);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(104, 16);
            this.label13.TabIndex = 0;
            this.label13.Text = "ThermocoupleType";
            // 
            // timer1
            // 
            this.timer1.Tick += new System.EventHandler(this.timer1_Tick);
            // 
            // Form1
            // 
            this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
            this.ClientSize = new System.Drawing.Size(704, 335);
            this.Controls.Add(this.GB1);
            this.Controls.Add(this.GB3);
            this.Controls.Add(this.GB2);
            this.Name = "Form1";
            this.Text = "Thermo&Slider";
            this.Load += new System.EventHandler(this.Form1_Load);
            this.GB1.ResumeLayout(false);
            this.GB2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.AdvThermo)).EndInit();
            this.GB3.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.AdvSlider4)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.AdvSlider3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.AdvSlider2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.AdvSlider1)).EndInit();
            this.ResumeLayout(false);
        }
        #endregion

        #region メイン
        /// <summary>
        /// The main entry point for the application.
        /// </summary>
        [STAThread]
        static void Main()
        {
            // Runs the message loop until the form closes; the STAThread attribute gives the
            // ActiveX controls the single-threaded apartment they need.
            Application.Run(new Form1());

        }
        #endregion
        private void Form1_Load(object sender, System.EventArgs e)
        {
            // Each item's position is the integer written to and read from
            // ChannelSignalConnection, so index 0 means Single-Ended and 1 means Differential.
            cmbSignal.Items.Add("Single-Ended");
            cmbSignal.Items.Add("Differential");

            // The list position is cast to and from ValnoTix.ThermocoupleType, so reordering these
            // letters changes which type is sent to the device.
            cmbThermocoupleType.Items.Add("J");
            cmbThermocoupleType.Items.Add("K");
            cmbThermocoupleType.Items.Add("S");
            cmbThermocoupleType.Items.Add("T");
            cmbThermocoupleType.Items.Add("B");
            cmbThermocoupleType.Items.Add("R");
            cmbThermocoupleType.Items.Add("E");

            // Each range spans water's freezing to boiling points in its scale: for example, 100
            // °C = 212 °F ≈ 373 K ≈ 671 °R.
            AdvSlider1.Maximum = 100;
            AdvSlider1.Minimum =0;
            AdvSlider1.Caption ="Celsius";

            AdvSlider2.Maximum = 212;
            AdvSlider2.Minimum =32;
            AdvSlider2.Caption ="Fahrenheit";

            AdvSlider3.Maximum = 373;
            AdvSlider3.Minimum =273;
            AdvSlider3.Caption ="Kelvin";

            AdvSlider4.Maximum = 671;
            AdvSlider4.Minimum = 491;
            AdvSlider4.Caption ="Rankine";
            // The control may already have a device open at startup; only then is the UI filled
            // from it.
            if(AdvThermo.DeviceNumber > -1){
                SetProperties();
            }
        }
        /// <summary>
        /// Setting SelectedIndex on the combo boxes below raises their SelectedIndexChanged
        /// handlers, which write the same values back to AdvThermo and refresh the range fields.
        /// </summary>
        private void SetProperties()
        {
            try
            {
                //開いているデバイスの名前を表示
                txtDeviceNum.Text = Convert.ToString(AdvThermo.DeviceNumber, 10);
                labDeviceName.Text = AdvThermo.DeviceName;
                //シグナルのコネクションを設定
                cmbSignal.SelectedIndex = AdvThermo.ChannelSignalConnection;
                //温電対の種別
                cmbThermocoupleType.SelectedIndex = (int)AdvThermo.ThermocoupleType;
                //チャンネル数
                cmbDasChannel.Items.Clear();
                // Item index equals channel number, so a ChannelMaxNumber of 4 gives Chan0 to
                // Chan3.
                for(int i=0; i < AdvThermo.ChannelMaxNumber;i++)
                {
                    cmbDasChannel.Items.Add("Chan" + Convert.ToString(i,10));
                }
                // With zero channels the list is empty, and setting SelectedIndex would throw.
                if(AdvThermo.ChannelMaxNumber!=0)
                {
                    cmbDasChannel.SelectedIndex = AdvThermo.ChannelNow;
                }
                txtExpChannel.Text = Convert.ToString(AdvThermo.ChannelOfExpansionBoard, 10);
            }
            catch(Exception e)
            {
                // Any failure leaves the fields already filled as they are; the rest stay stale.
                MessageBox.Show(e.Message,"Error");
            }

        }
        /// <summary>
        /// Also wired to label1's Click. The UI is refreshed only if DeviceNumber is above -1 after
        /// SelectDevice returns.
        /// </summary>
        private void btnSelectDevice_Click(object sender, System.EventArgs e)
        {
            try
            {
                AdvThermo.SelectDevice();
                if(AdvThermo.DeviceNumber > -1)
                {
                    SetProperties();
                }
            }
            catch(Exception ex)
            {
                MessageBox.Show(ex.Message,"Error");
            }
        }

        /// <summary>
        /// Starts or stops the timer-driven temperature read, using timer1.Enabled as the current
        /// state.
        /// </summary>
        private void btnScan_Click(object sender, System.EventArgs e)
        {
            if (AdvThermo.DeviceNumber > -1)
            {
                if (timer1.Enabled)
                {
                    //タイマーを終了
                    timer1.Enabled = false;
                    //デバイスの選択を可能にする
                    GB1.Enabled = true;
                    btnScan.Text = "Scan";
                }
                else
                {
                    //タイマーを開始
                    timer1.Enabled = true;
                    // Device selection is locked while ticks are reading from the device.
                    GB1.Enabled = false;
                    btnScan.Text = "Stop";
                }
            }
            else
            {
                MessageBox.Show("Select device first!");
            }
        }

        private void btnSetRange_Click(object sender, System.EventArgs e)
        {
            if (AdvThermo.DeviceNumber == -1)
            {
                MessageBox.Show("Select device first!");
                return;
            }

            double low = 0;
            double high = 0;

            //温度範囲を設定
            try
            {
                AdvThermo.SetValueRange(AdvThermo.ChannelNow, Convert.ToDouble(txtLow.Text), Convert.ToDouble(txtHigh.Text));
                int status = 0;
                // Reads back the range the control actually holds, so the text boxes show the
                // applied values rather than what was typed.
                AdvThermo.GetValueRange(AdvThermo.ChannelNow, out low, out high, out status);
                // The cast to float shortens the displayed number; for example, a double 0.1
                // prints as 0.1 rather than with extra digits.
                txtHigh.Text = Convert.ToString((float)high);
                txtLow.Text = Convert.ToString((float)low);
                labDataValueRange.Text = AdvThermo.DataValueRange;
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Error");
            }

        }

        private void cmbSignal_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            //Channelのシグナルのコネクションを設定
            try
            {
                // Applies to whichever channel ChannelNow currently points at.
                AdvThermo.ChannelSignalConnection = cmbSignal.SelectedIndex;
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message,"Error");
            }


        }

        /// <summary>
        /// TemperatureScale is one shared setting on the control, so each Temperature read must
        /// come straight after its scale assignment. The control is left in RANKINE after every
        /// tick.
        /// </summary>
        private void timer1_Tick(object sender, System.EventArgs e)
        {
            try
            {
                //温度をリニアメーターに表示
                AdvThermo.TemperatureScale = ValnoTix.TemperatureScale.CELSIUS;
                AdvSlider1.Value = AdvThermo.Temperature;
                
                AdvThermo.TemperatureScale = ValnoTix.TemperatureScale.FAHRENHEIT;
                AdvSlider2.Value = AdvThermo.Temperature;

                AdvThermo.TemperatureScale = ValnoTix.TemperatureScale.KELVIN;
                AdvSlider3.Value = AdvThermo.Temperature;

                AdvThermo.TemperatureScale = ValnoTix.TemperatureScale.RANKINE;
                AdvSlider4.Value = AdvThermo.Temperature;
            }
            catch(Exception ex)
            {
                //タイマーを終了
                timer1.Enabled = false;
                //デバイスの選択を可能にする
                GB1.Enabled = true;
                // Restores the same stopped state as the Stop button. The timer is disabled before
                // the message box so that further ticks, which still fire during a modal dialog,
                // do not open more boxes.
                btnScan.Text = "Scan";

                MessageBox.Show(ex.Message,"Error");

            }
        }

        private void cmbDasChannel_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            try
            {
                double low = 0;
                double high = 0;

                // ChannelNow must change first so that every read below refers to the newly chosen
                // channel.
                AdvThermo.ChannelNow = cmbDasChannel.SelectedIndex;
                labDataValueRange.Text = AdvThermo.DataValueRange;
                // Raises cmbSignal_SelectedIndexChanged, which writes this same value back to the
                // channel.
                cmbSignal.SelectedIndex = AdvThermo.ChannelSignalConnection;
                int status = 0;
                AdvThermo.GetValueRange(AdvThermo.ChannelNow, out low, out high, out status );
                txtHigh.Text = Convert.ToString((float)high);
                txtLow.Text = Convert.ToString((float)low);
                txtExpChannel.Text = Convert.ToString(AdvThermo.ChannelOfExpansionBoard);
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message,"Error");
            }
        }

        private void cmbThermocoupleType_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            try
            {
                AdvThermo.ThermocoupleType = (ValnoTix.ThermocoupleType)cmbThermocoupleType.SelectedIndex;
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message,"Error");
            }

        }

        /// <summary>
        /// Runs when focus leaves the box.
        /// </summary>
        private void txtExpChannel_Leave(object sender, System.EventArgs e)
        {
            try
            {
                if (txtExpChannel.Text == "")
                {
                    // An empty box is treated as expansion channel 0.
                    AdvThermo.ChannelOfExpansionBoard = 0;
                }
                else
                {
                    // Throws FormatException on non-numeric text and OverflowException outside
                    // -32768 to 32767; both are caught below.
                    AdvThermo.ChannelOfExpansionBoard = Convert.ToInt16(txtExpChannel.Text);

                }
                // Shows the value the control holds afterwards, so input such as "07" is
                // redisplayed as "7".
                txtExpChannel.Text = Convert.ToString(AdvThermo.ChannelOfExpansionBoard);
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Error");
            }
        }


    }
}
