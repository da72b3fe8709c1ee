/*
 * A Windows Forms window that shows two 8-bit digital ports of a device, reached through the
 * AdvDIO control, as rows of AdvButton indicators in either input or output mode. On load or after
 * a device is picked, SetProperties checks whether the device has input ports, output ports or
 * both, and chooses the mode. The DI and DO radio buttons call ModeSwitch to change it. In input
 * mode a 10 ms timer reads ports 0 and 1 and copies each bit onto a button and a hex label. In
 * output mode, changing a button packs its row into a byte and writes it to the matching port,
 * with the arrays AdvBtns0 and AdvBtns1 mapping bit i to button i.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using AxAdvDIOLib;
using System.Timers;

namespace DIO_Button
{
	/// <summary>
	/// A button-based DIO command utility that utilizes the AdvDIO OCX component.
	/// </summary>
    public class Form1 : System.Windows.Forms.Form
    {
        private System.Windows.Forms.Label label7;
        private System.Windows.Forms.Label label6;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Label label9;
        private System.Windows.Forms.Label label8;
        private System.Windows.Forms.Label label5;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.RadioButton OptDO;
        private System.Windows.Forms.RadioButton OptDI;
        private System.Windows.Forms.Button BtnSelectDevice;
        private System.Windows.Forms.TextBox txtDeviceName;
        private AxAdvDIOLib.AxAdvDIO axAdvDIO1;
        private System.Timers.Timer timer1;
        private AxADVBUTTONLib.AxAdvButton axAdvButtonLow;
        private AxADVBUTTONLib.AxAdvButton axAdvButtonHigh;
        private AxADVBUTTONLib.AxAdvButton axAdvButton1;
        private AxADVBUTTONLib.AxAdvButton axAdvButton2;
        private AxADVBUTTONLib.AxAdvButton axAdvButton3;
        private AxADVBUTTONLib.AxAdvButton axAdvButton4;
        private AxADVBUTTONLib.AxAdvButton axAdvButton5;
        private AxADVBUTTONLib.AxAdvButton axAdvButton6;
        private AxADVBUTTONLib.AxAdvButton axAdvButton7;
        private AxADVBUTTONLib.AxAdvButton axAdvButton8;
        private AxADVBUTTONLib.AxAdvButton axAdvButton9;
        private AxADVBUTTONLib.AxAdvButton axAdvButton10;
        private AxADVBUTTONLib.AxAdvButton axAdvButton11;
        private AxADVBUTTONLib.AxAdvButton axAdvButton12;
        private AxADVBUTTONLib.AxAdvButton axAdvButton13;
        private AxADVBUTTONLib.AxAdvButton axAdvButton14;
        private AxADVBUTTONLib.AxAdvButton axAdvButton15;
        private AxADVBUTTONLib.AxAdvButton axAdvButton16;
        /// <summary>
        /// Port 0 buttons indexed by bit number: element 0 is axAdvButton1 (rightmost, under the
        /// "0" caption) and element 7 is axAdvButton8 (leftmost, under "7"). The array is filled in
        /// Form1_Load.
        /// </summary>
        private AxADVBUTTONLib.AxAdvButton[] AdvBtns0;
        private System.Windows.Forms.GroupBox groupPort0;
        private System.Windows.Forms.GroupBox groupPort1;
        private System.Windows.Forms.GroupBox groupDIO;
        private System.Windows.Forms.GroupBox groupDevice;
        private System.Windows.Forms.GroupBox groupCommand;
        private AxADVBUTTONLib.AxAdvButton[] AdvBtns1;
        /// <summary>
        /// Receives the boxed result of ReadDiPorts; the timer casts it to a byte array and uses
        /// only element 0.
        /// </summary>
        private object nScanResult;
        private System.Windows.Forms.Label labelPort0Hex;
        private System.Windows.Forms.Label labelPort1Hex;
        /// <summary>
        /// Set by SetProperties as a sum: 1 if the device has input ports, plus 2 if it has output
        /// ports, so 3 means both directions.
        /// </summary>
        private int nDeviceType;


	    /// <summary>
	    /// Required designer variable.
	    /// </summary>
	    private System.ComponentModel.Container components = null;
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
	        if (disposing)
	        {
	            if (components != null)
	            {
	                components.Dispose();
	            }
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
	        System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(Form1));
	        this.label7 = new System.Windows.Forms.Label();
	        this.label6 = new System.Windows.Forms.Label();
	        this.label2 = new System.Windows.Forms.Label();
	        this.label1 = new System.Windows.Forms.Label();
	        this.label9 = new System.Windows.Forms.Label();
	        this.label8 = new System.Windows.Forms.Label();
	        this.label5 = new System.Windows.Forms.Label();
	        this.label4 = new System.Windows.Forms.Label();
	        this.label3 = new System.Windows.Forms.Label();
	        this.groupPort0 = new System.Windows.Forms.GroupBox();
	        this.axAdvButton8 = new AxADVBUTTONLib.AxAdvButton();
	        this.axAdvButton7 = new AxADVBUTTONLib.AxAdvButton();
	        this.axAdvButton6 = new AxADVBUTTONLib.AxAdvButton();
	        this.axAdvButton5 = new AxADVBUTTONLib.AxAdvButton();
	        this.axAdvButton4 = new AxADVBUTTONLib.AxAdvButton();
	        this.axAdvButton3 = new AxADVBUTTONLib.AxAdvButton();
	        this.axAdvButton2 = new AxADVBUTTONLib.AxAdvButton();
	        this.axAdvButton1 = new AxADVBUTTONLib.AxAdvButton();
	        this.groupPort1 = new System.Windows.Forms.GroupBox();
	        this.axAdvButton16 = new AxADVBUTTONLib.AxAdvButton();
	        this.axAdvButton15 = new AxADVBUTTONLib.AxAdvButton();
	        this.axAdvButton14 = new AxADVBUTTONLib.AxAdvButton();
	        this.axAdvButton13 = new AxADVBUTTONLib.AxAdvButton();
	        this.axAdvButton12 = new AxADVBUTTONLib.AxAdvButton();
	        this.axAdvButton11 = new AxADVBUTTONLib.AxAdvButton();
	        this.axAdvButton10 = new AxADVBUTTONLib.AxAdvButton();
	        this.axAdvButton9 = new AxADVBUTTONLib.AxAdvButton();
	        this.groupDIO = new System.Windows.Forms.GroupBox();
	        this.labelPort1Hex = new System.Windows.Forms.Label();
	        this.labelPort0Hex = new System.Windows.Forms.Label();
	        this.axAdvButtonHigh = new AxADVBUTTONLib.AxAdvButton();
	        this.axAdvButtonLow = new AxADVBUTTONLib.AxAdvButton();
	        this.OptDO = new System.Windows.Forms.RadioButton();
	        this.OptDI = new System.Windows.Forms.RadioButton();
	        this.groupDevice = new System.Windows.Forms.GroupBox();
	        this.BtnSelectDevice = new System.Windows.Forms.Button();
	        this.txtDeviceName = new System.Windows.Forms.TextBox();
	        this.groupCommand = new System.Windows.Forms.GroupBox();
	        this.axAdvDIO1 = new AxAdvDIOLib.AxAdvDIO();
	        this.timer1 = new System.Timers.Timer();
	        this.groupPort0.SuspendLayout();
	        ((System.ComponentModel.ISupportInitialize)(this.axAdvButton8)).BeginInit();
	        ((System.ComponentModel.ISupportInitialize)(this.axAdvButton7)).BeginInit();
	        ((System.ComponentModel.ISupportInitialize)(this.axAdvButton6)).BeginInit();
	        ((System.ComponentModel.ISupportInitialize)(this.axAdvButton5)).BeginInit();
	        ((System.ComponentModel.ISupportInitialize)(this.axAdvButton4)).BeginInit();
	        ((System.ComponentModel.ISupportInitialize)(this.axAdvButton3)).BeginInit();
	        ((System.ComponentModel.ISupportInitialize)(this.axAdvButton2)).BeginInit();
	        ((System.ComponentModel.ISupportInitialize)(this.axAdvButton1)).BeginInit();
	        this.groupPort1.SuspendLayout();
	        ((System.ComponentModel.ISupportInitialize)(this.axAdvButton16)).BeginInit();
	        ((System.ComponentModel.ISupportInitialize)(this.axAdvButton15)).BeginInit();
	        ((System.ComponentModel.ISupportInitialize)(this.axAdvButton14)).BeginInit();
	        ((System.ComponentModel.ISupportInitialize)(this.axAdvButton13)).BeginInit();
	        ((System.ComponentModel.ISupportInitialize)(this.axAdvButton12)).BeginInit();
	        ((System.ComponentModel.ISupportInitialize)(this.axAdvButton11)).BeginInit();
	        ((System.ComponentModel.ISupportInitialize)(this.axAdvButton10)).BeginInit();
	        ((System.ComponentModel.ISupportInitialize)(this.axAdvButton9)).BeginInit();
	        this.groupDIO.SuspendLayout();
	        ((System.ComponentModel.ISupportInitialize)(this.axAdvButtonHigh)).BeginInit();
	        ((System.ComponentModel.ISupportInitialize)(this.axAdvButtonLow)).BeginInit();
	        this.groupDevice.SuspendLayout();
	        this.groupCommand.SuspendLayout();
	        ((System.ComponentModel.ISupportInitialize)(this.axAdvDIO1)).BeginInit();
	        ((System.ComponentModel.ISupportInitialize)(this.timer1)).BeginInit();
	        this.SuspendLayout();
	        // 
	        // label7
	        // 
	        this.label7.Location = new System.Drawing.Point(24, 145);
	        this.label7.Name = "label7";
	        this.label7.Size = new System.Drawing.Size(20, 16);
	        this.label7.TabIndex = 111;
	        this.label7.Text = "1";
	        // 
	        // label6
	        // 
	        this.label6.Location = new System.Drawing.Point(24, 98);
	        this.label6.Name = "label6";
	        this.label6.Size = new System.Drawing.Size(8, 21);
	        this.label6.TabIndex = 110;
	        this.label6.Text = "0";
	        // 
	        // label2
	        // 
	        this.label2.Location = new System.Drawing.Point(64, 72);
	        this.label2.Name = "label2";
	        this.label2.Size = new System.Drawing.Size(25, 17);
	        this.label2.TabIndex = 109;
	        this.label2.Text = "Hex";
	        // 
	        // label1
	        // 
	        this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
	        this.label1.Location = new System.Drawing.Point(10, 72);
	        this.label1.Name = "label1";
	        this.label1.Size = new System.Drawing.Size(48, 17);
	        this.label1.TabIndex = 108;
	        this.label1.Text = "Port No.";
	        // 
	        // label9
	        // 
	        this.label9.Location = new System.Drawing.Point(104, 32);
	        this.label9.Name = "label9";
	        this.label9.Size = new System.Drawing.Size(44, 17);
	        this.label9.TabIndex = 103;
	        this.label9.Text = "High(1)";
	        // 
	        // label8
	        // 
	        this.label8.Location = new System.Drawing.Point(288, 32);
	        this.label8.Name = "label8";
	        this.label8.Size = new System.Drawing.Size(40, 17);
	        this.label8.TabIndex = 102;
	        this.label8.Text = "Low(0)";
	        // 
	        // label5
	        // 
	        this.label5.Location = new System.Drawing.Point(370, 72);
	        this.label5.Name = "label5";
	        this.label5.Size = new System.Drawing.Size(13, 21);
	        this.label5.TabIndex = 101;
	        this.label5.Text = "0";
	        // 
	        // label4
	        // 
	        this.label4.Location = new System.Drawing.Point(238, 72);
	        this.label4.Name = "label4";
	        this.label4.Size = new System.Drawing.Size(27, 21);
	        this.label4.TabIndex = 100;
	        this.label4.Text = "Bits";
	        // 
	        // label3
	        // 
	        this.label3.Location = new System.Drawing.Point(115, 72);
	        this.label3.Name = "label3";
	        this.label3.Size = new System.Drawing.Size(20, 21);
	        this.label3.TabIndex = 99;
	        this.label3.Text = "7";
	        // 
	        // groupPort0
	        // 
	        this.groupPort0.Controls.Add(this.axAdvButton8);
	        this.groupPort0.Controls.Add(this.axAdvButton7);
	        this.groupPort0.Controls.Add(this.axAdvButton6);
	        this.groupPort0.Controls.Add(this.axAdvButton5);
	        this.groupPort0.Controls.Add(this.axAdvButton4);
	        this.groupPort0.Controls.Add(this.axAdvButton3);
	        this.groupPort0.Controls.Add(this.axAdvButton2);
	        this.groupPort0.Controls.Add(this.axAdvButton1);
	        this.groupPort0.Location = new System.Drawing.Point(105, 90);
	        this.groupPort0.Name = "groupPort0";
	        this.groupPort0.Size = new System.Drawing.Size(289, 33);
	        this.groupPort0.TabIndex = 104;
	        this.groupPort0.TabStop = false;
	        // 
	        // axAdvButton8
	        // 
	        this.axAdvButton8.ContainingControl = this;
	        this.axAdvButton8.Location = new System.Drawing.Point(8, 8);
	        this.axAdvButton8.Name = "axAdvButton8";
	        this.axAdvButton8.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("axAdvButton8.OcxState")));
	        this.axAdvButton8.Size = new System.Drawing.Size(20, 20);
	        this.axAdvButton8.TabIndex = 7;
	        this.axAdvButton8.ValueChanged += new AxADVBUTTONLib._IAdvButtonEvents_ValueChangedEventHandler(this.OnButton0_ValueChanged);
	        // 
	        // axAdvButton7
	        // 
	        this.axAdvButton7.ContainingControl = this;
	        this.axAdvButton7.Location = new System.Drawing.Point(43, 8);
	        this.axAdvButton7.Name = "axAdvButton7";
	        this.axAdvButton7.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("axAdvButton7.OcxState")));
	        this.axAdvButton7.Size = new System.Drawing.Size(20, 20);
	        this.axAdvButton7.TabIndex = 6;
	        this.axAdvButton7.ValueChanged += new AxADVBUTTONLib._IAdvButtonEvents_ValueChangedEventHandler(this.OnButton0_ValueChanged);
	        // 
	        // axAdvButton6
	        // 
	        this.axAdvButton6.ContainingControl = this;
	        this.axAdvButton6.Location = new System.Drawing.Point(78, 8);
	        this.axAdvButton6.Name = "axAdvButton6";
	        this.axAdvButton6.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("axAdvButton6.OcxState")));
	        this.axAdvButton6.Size = new System.Drawing.Size(20, 20);
	        this.axAdvButton6.TabIndex = 5;
	        this.axAdvButton6.ValueChanged += new AxADVBUTTONLib._IAdvButtonEvents_ValueChangedEventHandler(this.OnButton0_ValueChanged);
	        // 
	        // axAdvButton5
	        // 
	        this.axAdvButton5.ContainingControl = this;
	        this.axAdvButton5.Location = new System.Drawing.Point(113, 8);
	        this.axAdvButton5.Name = "axAdvButton5";
	        this.axAdvButton5.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("axAdvButton5.OcxState")));
	        this.axAdvButton5.Size = new System.Drawing.Size(20, 20);
	        this.axAdvButton5.TabIndex = 4;
	        this.axAdvButton5.ValueChanged += new AxADVBUTTONLib._IAdvButtonEvents_ValueChangedEventHandler(this.OnButton0_ValueChanged);
	        // 
	        // axAdvButton4
	        // 
	        this.axAdvButton4.ContainingControl = this;
	        this.axAdvButton4.Location = new System.Drawing.Point(148, 8);
	        this.axAdvButton4.Name = "axAdvButton4";
	        this.axAdvButton4.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("axAdvButton4.OcxState")));
	        this.axAdvButton4.Size = new System.Drawing.Size(20, 20);
	        this.axAdvButton4.TabIndex = 3;
	        this.axAdvButton4.ValueChanged += new AxADVBUTTONLib._IAdvButtonEvents_ValueChangedEventHandler(this.OnButton0_ValueChanged);
	        // 
	        // axAdvButton3
	        // 
	        this.axAdvButton3.ContainingControl = this;
	        this.axAdvButton3.Location = new System.Drawing.Point(183, 8);
	        this.axAdvButton3.Name = "axAdvButton3";
	        this.axAdvButton3.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("axAdvButton3.OcxState")));
	        this.axAdvButton3.Size = new System.Drawing.Size(20, 20);
	        this.axAdvButton3.TabIndex = 2;
	        this.axAdvButton3.ValueChanged += new AxADVBUTTONLib._IAdvButtonEvents_ValueChangedEventHandler(this.OnButton0_ValueChanged);
	        // 
	        // axAdvButton2
	        // 
	        this.axAdvButton2.ContainingControl = this;
	        this.axAdvButton2.Location = new System.Drawing.Point(218, 8);
	        this.axAdvButton2.Name = "axAdvButton2";
	        this.axAdvButton2.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("axAdvButton2.OcxState")));
	        this.axAdvButton2.Size = new System.Drawing.Size(20, 20);
	        this.axAdvButton2.TabIndex = 1;
	        this.axAdvButton2.ValueChanged += new AxADVBUTTONLib._IAdvButtonEvents_ValueChangedEventHandler(this.OnButton0_ValueChanged);
	        // 
	        // axAdvButton1
	        // 
	        this.axAdvButton1.ContainingControl = this;
	        this.axAdvButton1.Location = new System.Drawing.Point(253, 8);
	        this.axAdvButton1.Name = "axAdvButton1";
	        this.axAdvButton1.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("axAdvButton1.OcxState")));
	        this.axAdvButton1.Size = new System.Drawing.Size(20, 20);
	        this.axAdvButton1.TabIndex = 0;
	        this.axAdvButton1.ValueChanged += new AxADVBUTTONLib._IAdvButtonEvents_ValueChangedEventHandler(this.OnButton0_ValueChanged);
	        // 
	        // groupPort1
	        // 
	        this.groupPort1.Controls.Add(this.axAdvButton16);
	        this.groupPort1.Controls.Add(this.axAdvButton15);
	        this.groupPort1.Controls.Add(this.axAdvButton14);
	        this.groupPort1.Controls.Add(this.axAdvButton13);
	        this.groupPort1.Controls.Add(this.axAdvButton12);
	        this.groupPort1.Controls.Add(this.axAdvButton11);
	        this.groupPort1.Controls.Add(this.axAdvButton10);
	        this.groupPort1.Controls.Add(this.axAdvButton9);
	        this.groupPort1.Location = new System.Drawing.Point(105, 135);
	        this.groupPort1.Name = "groupPort1";
	        this.groupPort1.Size = new System.Drawing.Size(289, 33);
	        this.groupPort1.TabIndex = 105;
	        this.groupPort1.TabStop = false;
	        // 
	        // axAdvButton16
	        // 
	        this.axAdvButton16.ContainingControl = this;
	        this.axAdvButton16.Location = new System.Drawing.Point(8, 8);
	        this.axAdvButton16.Name = "axAdvButton16";
	        this.axAdvButton16.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("axAdvButton16.OcxState")));
	        this.axAdvButton16.Size = new System.Drawing.Size(20, 20);
	        this.axAdvButton16.TabIndex = 8;
	        this.axAdvButton16.ValueChanged += new AxADVBUTTONLib._IAdvButtonEvents_ValueChangedEventHandler(this.OnButton1_ValueChanged);
	        // 
	        // axAdvButton15
	        // 
	        this.axAdvButton15.ContainingControl = this;
	        this.axAdvButton15.Location = new System.Drawing.Point(43, 8);
	        this.axAdvButton15.Name = "axAdvButton15";
	        this.axAdvButton15.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("axAdvButton15.OcxState")));
	        this.axAdvButton15.Size = new System.Drawing.Size(20, 20);
	        this.axAdvButton15.TabIndex = 7;
	        this.axAdvButton15.ValueChanged += new AxADVBUTTONLib._IAdvButtonEvents_ValueChangedEventHandler(this.OnButton1_ValueChanged);
	        // 
	        // axAdvButton14
	        // 
	        this.axAdvButton14.ContainingControl = this;
	        this.axAdvButton14.Location = new System.Drawing.Point(78, 8);
	        this.axAdvButton14.Name = "axAdvButton14";
	        this.axAdvButton14.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("axAdvButton14.OcxState")));
	        this.axAdvButton14.Size = new System.Drawing.Size(20, 20);
	        this.axAdvButton14.TabIndex = 6;
	        this.axAdvButton14.ValueChanged += new AxADVBUTTONLib._IAdvButtonEvents_ValueChangedEventHandler(this.OnButton1_ValueChanged);
	        // 
	        // axAdvButton13
	        // 
	        this.axAdvButton13.ContainingControl = this;
	        this.axAdvButton13.Location = new System.Drawing.Point(113, 8);
	        this.axAdvButton13.Name = "axAdvButton13";
	        this.axAdvButton13.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("axAdvButton13.OcxState")));
	        this.axAdvButton13.Size = new System.Drawing.Size(20, 20);
	        this.axAdvButton13.TabIndex = 5;
	        this.axAdvButton13.ValueChanged += new AxADVBUTTONLib._IAdvButtonEvents_ValueChangedEventHandler(this.OnButton1_ValueChanged);
	        // 
	        // axAdvButton12
	        // 
	        this.axAdvButton12.ContainingControl = this;
	        this.axAdvButton12.Location = new System.Drawing.Point(148, 8);
	        this.axAdvButton12.Name = "axAdvButton12";
	        this.axAdvButton12.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("axAdvButton12.OcxState")));
	        this.axAdvButton12.Size = new System.Drawing.Size(20, 20);
	        this.axAdvButton12.TabIndex = 4;
	        this.axAdvButton12.ValueChanged += new AxADVBUTTONLib._IAdvButtonEvents_ValueChangedEventHandler(this.OnButton1_ValueChanged);
	        // 
	        // axAdvButton11
	        // 
	        this.axAdvButton11.ContainingControl = this;
	        this.axAdvButton11.Location = new System.Drawing.Point(183, 8);
	        this.axAdvButton11.Name = "axAdvButton11";
	        this.axAdvButton11.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("axAdvButton11.OcxState")));
	        this.axAdvButton11.Size = new System.Drawing.Size(20, 20);
	        this.axAdvButton11.TabIndex = 3;
	        this.axAdvButton11.ValueChanged += new AxADVBUTTONLib._IAdvButtonEvents_ValueChangedEventHandler(this.OnButton1_ValueChanged);
	        // 
	        // axAdvButton10
	        // 
	        this.axAdvButton10.ContainingControl = this;
	        this.axAdvButton10.Location = new System.Drawing.Point(218, 8);
	        this.axAdvButton10.Name = "axAdvButton10";
	        this.axAdvButton10.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("axAdvButton10.OcxState")));
	        this.axAdvButton10.Size = new System.Drawing.Size(20, 20);
	        this.axAdvButton10.TabIndex = 2;
	        this.axAdvButton10.ValueChanged += new AxADVBUTTONLib._IAdvButtonEvents_ValueChangedEventHandler(this.OnButton1_ValueChanged);
	        // 
	        // axAdvButton9
	        // 
	        this.axAdvButton9.ContainingControl = this;
	        this.axAdvButton9.Location = new System.Drawing.Point(253, 8);
	        this.axAdvButton9.Name = "axAdvButton9";
	        this.axAdvButton9.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("axAdvButton9.OcxState")));
	        this.axAdvButton9.Size = new System.Drawing.Size(20, 20);
	        this.axAdvButton9.TabIndex = 1;
	        this.axAdvButton9.ValueChanged += new AxADVBUTTONLib._IAdvButtonEvents_ValueChangedEventHandler(this.OnButton1_ValueChanged);
	        // 
	        // groupDIO
	        // 
	        this.groupDIO.Controls.Add(this.labelPort1Hex);
	        this.groupDIO.Controls.Add(this.labelPort0Hex);
	        this.groupDIO.Controls.Add(this.axAdvButtonHigh);
	        this.groupDIO.Controls.Add(this.axAdvButtonLow);
	        this.groupDIO.Location = new System.Drawing.Point(7, 8);
	        this.groupDIO.Name = "groupDIO";
	        this.groupDIO.Size = new System.Drawing.Size(400, 176);
	        this.groupDIO.TabIndex = 5;
	        this.groupDIO.TabStop = false;
	        this.groupDIO.Text = "DIO";
	        // 
	        // labelPort1Hex
	        // 
	        this.labelPort1Hex.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
	        this.labelPort1Hex.FlatStyle = System.Windows.Forms.FlatStyle.Popup;
	        this.labelPort1Hex.Location = new System.Drawing.Point(53, 135);
	        this.labelPort1Hex.Name = "labelPort1Hex";
	        this.labelPort1Hex.Size = new System.Drawing.Size(33, 20);
	        this.labelPort1Hex.TabIndex = 121;
	        this.labelPort1Hex.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
	        // 
	        // labelPort0Hex
	        // 
	        this.labelPort0Hex.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
	        this.labelPort0Hex.FlatStyle = System.Windows.Forms.FlatStyle.Popup;
	        this.labelPort0Hex.Location = new System.Drawing.Point(53, 90);
	        this.labelPort0Hex.Name = "labelPort0Hex";
	        this.labelPort0Hex.Size = new System.Drawing.Size(33, 20);
	        this.labelPort0Hex.TabIndex = 106;
	        this.labelPort0Hex.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
	        // 
	        // axAdvButtonHigh
	        // 
	        this.axAdvButtonHigh.ContainingControl = this;
	        this.axAdvButtonHigh.Location = new System.Drawing.Point(144, 24);
	        this.axAdvButtonHigh.Name = "axAdvButtonHigh";
	        this.axAdvButtonHigh.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("axAdvButtonHigh.OcxState")));
	        this.axAdvButtonHigh.Size = new System.Drawing.Size(20, 20);
	        this.axAdvButtonHigh.TabIndex = 120;
	        this.axAdvButtonHigh.ValueChanged += new AxADVBUTTONLib._IAdvButtonEvents_ValueChangedEventHandler(this.axAdvButtonHigh_ValueChanged);
	        // 
	        // axAdvButtonLow
	        // 
	        this.axAdvButtonLow.ContainingControl = this;
	        this.axAdvButtonLow.Location = new System.Drawing.Point(320, 24);
	        this.axAdvButtonLow.Name = "axAdvButtonLow";
	        this.axAdvButtonLow.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("axAdvButtonLow.OcxState")));
	        this.axAdvButtonLow.Size = new System.Drawing.Size(20, 20);
	        this.axAdvButtonLow.TabIndex = 119;
	        this.axAdvButtonLow.ValueChanged += new AxADVBUTTONLib._IAdvButtonEvents_ValueChangedEventHandler(this.axAdvButtonLow_ValueChanged);
	        // 
	        // OptDO
	        // 
	        this.OptDO.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
	        this.OptDO.Location = new System.Drawing.Point(120, 32);
	        this.OptDO.Name = "OptDO";
	        this.OptDO.Size = new System.Drawing.Size(48, 25);
	        this.OptDO.TabIndex = 114;
	        this.OptDO.Text = "DO";
	        this.OptDO.CheckedChanged += new System.EventHandler(this.OptDO_CheckedChanged);
	        // 
	        // OptDI
	        // 
	        this.OptDI.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
	        this.OptDI.Location = new System.Drawing.Point(64, 32);
	        this.OptDI.Name = "OptDI";
	        this.OptDI.Size = new System.Drawing.Size(41, 25);
	        this.OptDI.TabIndex = 113;
	        this.OptDI.Text = "DI";
	        this.OptDI.CheckedChanged += new System.EventHandler(this.OptDI_CheckedChanged);
	        // 
	        // groupDevice
	        // 
	        this.groupDevice.Controls.Add(this.BtnSelectDevice);
	        this.groupDevice.Controls.Add(this.txtDeviceName);
	        this.groupDevice.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
	        this.groupDevice.Location = new System.Drawing.Point(416, 8);
	        this.groupDevice.Name = "groupDevice";
	        this.groupDevice.Size = new System.Drawing.Size(177, 97);
	        this.groupDevice.TabIndex = 115;
	        this.groupDevice.TabStop = false;
	        this.groupDevice.Text = "Device";
	        // 
	        // BtnSelectDevice
	        // 
	        this.BtnSelectDevice.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(134)));
	        this.BtnSelectDevice.Location = new System.Drawing.Point(8, 24);
	        this.BtnSelectDevice.Name = "BtnSelectDevice";
	        this.BtnSelectDevice.Size = new System.Drawing.Size(81, 25);
	        this.BtnSelectDevice.TabIndex = 16;
	        this.BtnSelectDevice.Text = "Select Device";
	        this.BtnSelectDevice.Click += new System.EventHandler(this.BtnSelectDevice_Click);
	        // 
	        // txtDeviceName
	        // 
	        this.txtDeviceName.Enabled = false;
	        this.txtDeviceName.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
	        this.txtDeviceName.Location = new System.Drawing.Point(8, 56);
	        this.txtDeviceName.Name = "txtDeviceName";
	        this.txtDeviceName.Size = new System.Drawing.Size(161, 20);
	        this.txtDeviceName.TabIndex = 47;
	        this.txtDeviceName.Text = "No Device";
	        // 
	        // groupCommand
	        // 
	        this.groupCommand.Controls.Add(this.axAdvDIO1);
	        this.groupCommand.Controls.Add(this.OptDI);
	        this.groupCommand.Controls.Add(this.OptDO);
	        this.groupCommand.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
	        this.groupCommand.Location = new System.Drawing.Point(416, 111);
	        this.groupCommand.Name = "groupCommand";
	        this.groupCommand.Size = new System.Drawing.Size(177, 73);
	        this.groupCommand.TabIndex = 116;
	        this.groupCommand.TabStop = false;
	        this.groupCommand.Text = "Command";
	        // 
	        // axAdvDIO1
	        // 
	        this.axAdvDIO1.ContainingControl = this;
	        this.axAdvDIO1.Enabled = true;
	        this.axAdvDIO1.Location = new System.Drawing.Point(8, 24);
	        this.axAdvDIO1.Name = "axAdvDIO1";
	        this.axAdvDIO1.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("axAdvDIO1.OcxState")));
	        this.axAdvDIO1.Size = new System.Drawing.Size(33, 33);
	        this.axAdvDIO1.TabIndex = 115;
	        // 
	        // timer1
	        // 
	        this.timer1.Enabled = true;
	        this.timer1.SynchronizingObject = this;
	        this.timer1.Elapsed += new System.Timers.ElapsedEventHandler(this.timer1_Elapsed);
	        // 
	        // Form1
	        // 
	        this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
	        this.ClientSize = new System.Drawing.Size(600, 194);
	        this.Controls.Add(this.groupDevice);
	        this.Controls.Add(this.groupCommand);
	        this.Controls.Add(this.label7);
	        this.Controls.Add(this.label6);
	        this.Controls.Add(this.label2);
	        this.Controls.Add(this.label1);
	        this.Controls.Add(this.label9);
	        this.Controls.Add(this.label8);
	        this.Controls.Add(this.label5);
	        this.Controls.Add(this.label4);
	        this.Controls.Add(this.label3);
	        this.Controls.Add(this.groupPort0);
	        this.Controls.Add(this.groupPort1);
	        this.Controls.Add(this.groupDIO);
	        this.Location = new System.Drawing.Point(3, 34);
	        this.Name = "Form1";
	        this.Text = "`";
	        this.Load += new System.EventHandler(this.Form1_Load);
	        this.groupPort0.ResumeLayout(false);
	        ((System.ComponentModel.ISupportInitialize)(this.axAdvButton8)).EndInit();
	        ((System.ComponentModel.ISupportInitialize)(this.axAdvButton7)).EndInit();
	        ((System.ComponentModel.ISupportInitialize)(this.axAdvButton6)).EndInit();
	        ((System.ComponentModel.ISupportInitialize)(this.axAdvButton5)).EndInit();
	        ((System.ComponentModel.ISupportInitialize)(this.axAdvButton4)).EndInit();
	        ((System.ComponentModel.ISupportInitialize)(this.axAdvButton3)).EndInit();
	        ((System.ComponentModel.ISupportInitialize)(this.axAdvButton2)).EndInit();
	        ((System.ComponentModel.ISupportInitialize)(this.axAdvButton1)).EndInit();
	        this.groupPort1.ResumeLayout(false);
	        ((System.ComponentModel.ISupportInitialize)(this.axAdvButton16)).EndInit();
	        ((System.ComponentModel.ISupportInitialize)(this.axAdvButton15)).EndInit();
	        ((System.ComponentModel.ISupportInitialize)(this.axAdvButton14)).EndInit();
	        ((System.ComponentModel.ISupportInitialize)(this.axAdvButton13)).EndInit();
	        ((System.ComponentModel.ISupportInitialize)(this.axAdvButton12)).EndInit();
	        ((System.ComponentModel.ISupportInitialize)(this.axAdvButton11)).EndInit();
	        ((System.ComponentModel.ISupportInitialize)(this.axAdvButton10)).EndInit();
	        ((System.ComponentModel.ISupportInitialize)(this.axAdvButton9)).EndInit();
	        this.groupDIO.ResumeLayout(false);
	        ((System.ComponentModel.ISupportInitialize)(this.axAdvButtonHigh)).EndInit();
	        ((System.ComponentModel.ISupportInitialize)(this.axAdvButtonLow)).EndInit();
	        this.groupDevice.ResumeLayout(false);
	        this.groupCommand.ResumeLayout(false);
	        ((System.ComponentModel.ISupportInitialize)(this.axAdvDIO1)).EndInit();
	        ((System.ComponentModel.ISupportInitialize)(this.timer1)).EndInit();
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
		private void Form1_Load(object sender, System.EventArgs e)
		{
			
			// High and Low are fixed legend markers; their ValueChanged handlers force them back
			// to these values whenever they change.
			axAdvButtonHigh.Value = true;
			axAdvButtonLow.Value = false;

			AdvBtns0 = new AxADVBUTTONLib.AxAdvButton[8];
			AdvBtns1 = new AxADVBUTTONLib.AxAdvButton[8];

			AdvBtns0[0] = axAdvButton1;
			AdvBtns0[1] = axAdvButton2;
			AdvBtns0[2] = axAdvButton3;
			AdvBtns0[3] = axAdvButton4;
			AdvBtns0[4] = axAdvButton5;
			AdvBtns0[5] = axAdvButton6;
			AdvBtns0[6] = axAdvButton7;
			AdvBtns0[7] = axAdvButton8;

			AdvBtns1[0] = axAdvButton9;
			AdvBtns1[1] = axAdvButton10;
			AdvBtns1[2] = axAdvButton11;
			AdvBtns1[3] = axAdvButton12;
			AdvBtns1[4] = axAdvButton13;
			AdvBtns1[5] = axAdvButton14;
			AdvBtns1[6] = axAdvButton15;
			AdvBtns1[7] = axAdvButton16;
			
			// The designer starts the timer enabled, so it is stopped here until SetProperties or
			// ModeSwitch picks input mode.
			timer1.Interval = 10; // DIO Scan 10 ms
			timer1.Enabled = false;


			// A negative DeviceNumber means no device was selected, so the mode controls are
			// disabled.
			if (axAdvDIO1.DeviceNumber >=0) // Success to load and select first device
			{
				// show the device name
				txtDeviceName.Text = axAdvDIO1.DeviceName;
				EnableCommandControls(true);
				SetProperties();
			}
			else
			{
				EnableCommandControls(false);
				EnableButtonFrame(false);
			}
		}
		// Set device's properties
		void SetProperties()
		{
			try
			{
				// Example: DiPortCount 2 and DoPortCount 1 gives 1, then 2 + 1 = 3; a device with
				// output ports only gives 2.
				nDeviceType = 0;
				if (axAdvDIO1.DiPortCount > 0)   nDeviceType = 1;
				if (axAdvDIO1.DoPortCount > 0)   nDeviceType = 2 + nDeviceType;

				txtDeviceName.Text = axAdvDIO1.DeviceName;
				// Below 3 the device has one direction at most, so the mode is forced and the
				// radio buttons are disabled. A value of 0 lands in output mode because OptDI ends
				// up unchecked. Setting Checked also raises CheckedChanged, which runs ModeSwitch.
				if (nDeviceType < 3)
				{
					OptDI.Checked = (nDeviceType == 1);
					OptDO.Checked = (! OptDI.Checked);
					EnableCommandControls(false);
					if (OptDI.Checked)
					{
						timer1.Enabled = true;
						EnableButtonFrame(false);
					}
					else
					{
						EnableButtonFrame(true);
					}
				}
				else
				{
					// Devices with both directions start in input mode with the radio buttons
					// enabled.
					EnableCommandControls(true);
					OptDI.Checked = true;
					OptDO.Checked = false;

					timer1.Enabled = true;
					EnableButtonFrame(false);
				}
			}
			catch
			{
				MessageBox.Show(axAdvDIO1.LastErrorMessage);
			}	
		}

		void EnableCommandControls(bool valfal)
		{
			groupCommand.Enabled = valfal;
			OptDI.Enabled = valfal;
			OptDO.Enabled = valfal;
		}

		/// <summary>
		/// The port 0 row stays enabled in both modes. The port 1 row, its hex label and its "1"
		/// caption are enabled only when the device has at least two ports of the shown direction.
		/// </summary>
		void EnableButtonFrame(bool valfal)
		{
			if (valfal)  // DO mode
			{
				groupDIO.Text = "DO";      
				if (axAdvDIO1.DoPortCount < 2)
				{
					label7.Enabled = false;
					groupPort0.Enabled = true;
					groupPort1.Enabled = false;
					labelPort1Hex.Enabled = false;
				}				
				else
				{
					label7.Enabled = true;
					groupPort0.Enabled = true;
					groupPort1.Enabled = true;
					labelPort1Hex.Enabled = true;
				}				
			}
			else   // DI mode
			{
				groupDIO.Text = "DI";   
				if (axAdvDIO1.DiPortCount < 2)
				{
					label7.Enabled = false;
					groupPort0.Enabled = true;
					groupPort1.Enabled = false;
					labelPort1Hex.Enabled = false;
				}				
				else
				{
					label7.Enabled = true;
					groupPort0.Enabled = true;
					groupPort1.Enabled = true;
					labelPort1Hex.Enabled = true;
				}				
			}
		}

		/// <summary>
		/// Called from both radio buttons' CheckedChanged handlers, so it may run more than once
		/// per mode change. It reads only the current Checked state.
		/// </summary>
		void ModeSwitch()
		{
			try
			{
				if (OptDI.Checked)  // DI mode
				{
					timer1.Enabled = true;
					EnableButtonFrame(false);
				}
				else      // DO mode
				{
					timer1.Enabled = false;
					EnableButtonFrame(true);
				}
				// Entering output mode only refreshes the hex labels from the buttons' current
				// values; nothing is written until a port button changes. Example: bits 0 and 3
				// set gives 1|8 = 9, shown as "9"; bits 4–7 set gives "F0".
				if (OptDO.Checked)
				{
					int nDo = 0;
					for (int i=0; i < 8; i++)
					{
						if (AdvBtns0[i].Value)  nDo = nDo | (1<<i);
					}				
					labelPort0Hex.Text = Convert.ToString(nDo, 16).ToUpper();
					// With fewer than two output ports, the port 1 row is cleared and its label
					// emptied.
					if (axAdvDIO1.DoPortCount < 2)	
					{
						for (int k=0; k < 8; k++)
						{
							AdvBtns1[k].Value = false;
						}
						labelPort1Hex.Text = "";
					}
					else
					{
						int nDo1 = 0;
						for (int i=0; i < 8; i++)
						{
							if (AdvBtns1[i].Value)  nDo1 = nDo1 | (1<<i);
						}	
						labelPort1Hex.Text = Convert.ToString(nDo1, 16).ToUpper();
					}
				}
			}
			catch
			{
				MessageBox.Show(axAdvDIO1.LastErrorMessage);
			}
		}

		private void BtnSelectDevice_Click(object sender, System.EventArgs e)
		{
			try
			{
				// The scan is stopped before the selection dialog so it does not read while the
				// device changes. SetProperties restarts it if input mode applies.
				timer1.Enabled = false;

				axAdvDIO1.SelectDevice();
				if (axAdvDIO1.DeviceNumber >= 0) // Success to load and select first device
				{
					txtDeviceName.Text = axAdvDIO1.DeviceName;
					EnableCommandControls(true);
					SetProperties();
				}
				else
				{
					// On failure only the mode controls are disabled; the port rows keep their
					// previous state.
					EnableCommandControls(false);
				}
			}
			catch
			{
				MessageBox.Show(axAdvDIO1.LastErrorMessage);
			}	
		}

		private void OptDI_CheckedChanged(object sender, System.EventArgs e)
		{
			ModeSwitch();
		}

		private void OptDO_CheckedChanged(object sender, System.EventArgs e)
		{
			ModeSwitch();
		}


		/// <summary>
		/// Because SynchronizingObject is the form, this runs on the UI thread and can set controls
		/// directly.
		/// </summary>
		private void timer1_Elapsed(object sender, System.Timers.ElapsedEventArgs e)
		{
			try
			{
				// Reads one byte starting at port 0. Example: 0x05 turns on the buttons for bits 0
				// and 2 and shows "5", with no zero padding.
				axAdvDIO1.ReadDiPorts(out nScanResult, 0, 1);
				byte[] bScanResult = (byte[])nScanResult;

				for (int i=0; i < 8; i++)
				{
					int nDi = bScanResult[0] & (1<<i);
					AdvBtns0[i].Value = Convert.ToBoolean(nDi);
				}					
				labelPort0Hex.Text = Convert.ToString(bScanResult[0],16).ToUpper();
				// A second port is read only when the device reports at least two input ports;
				// otherwise the port 1 row is shown all off.
				if (axAdvDIO1.DiPortCount < 2)
				{
					for (int k=0; k < 8; k++)
					{
						AdvBtns1[k].Value = false;
					}
					labelPort1Hex.Text = "";
				}
				else
				{
					axAdvDIO1.ReadDiPorts(out nScanResult, 1, 1);
					byte[] bScanResult1 = (byte[])nScanResult;

					for (int i=0; i < 8; i++)
					{
						int nDi = bScanResult1[0] & (1<<i);
						AdvBtns1[i].Value = Convert.ToBoolean(nDi);
					}	
					labelPort1Hex.Text = Convert.ToString(bScanResult1[0],16).ToUpper();
				}

			}
			catch
			{
				// Stopping the timer first keeps the error box from reappearing every 10 ms.
				timer1.Enabled = false;
				MessageBox.Show(axAdvDIO1.LastErrorMessage);
			}	
		}

		private void axAdvButtonHigh_ValueChanged(object sender, AxADVBUTTONLib._IAdvButtonEvents_ValueChangedEvent e)
		{
			// Undoes any click so the marker always reads high.
			axAdvButtonHigh.Value = true;
		}

		private void axAdvButtonLow_ValueChanged(object sender, AxADVBUTTONLib._IAdvButtonEvents_ValueChangedEvent e)
		{
			axAdvButtonLow.Value = false;
		}

		/// <summary>
		/// Shared by all eight port 0 buttons. In input mode the timer sets these buttons, so the
		/// OptDO check keeps those updates from writing back to the device.
		/// </summary>
		private void OnButton0_ValueChanged(object sender, AxADVBUTTONLib._IAdvButtonEvents_ValueChangedEvent e)
		{
			try
			{
				if (OptDO.Checked)
				{
					int nDo = 0;
					for (int i=0; i < 8; i++)
					{
						if (AdvBtns0[i].Value)  nDo = nDo | (1<<i);
					}				
					labelPort0Hex.Text = Convert.ToString(nDo, 16).ToUpper();

					byte [] bDo = new byte[1];
					// nDo holds only bits 0–7, so it is at most 255 and Convert.ToByte cannot
					// overflow.
					bDo[0] = Convert.ToByte(nDo);

					object bobjDo = bDo;
					// Writes one byte to port 0; the array is passed boxed as an object by
					// reference, as the control's method signature requires.
					axAdvDIO1.WriteDoPorts(ref bobjDo, 0, 1);
				}
			}
			catch
			{
				MessageBox.Show(axAdvDIO1.LastErrorMessage);
			}
		}

		/// <summary>
		/// Same packing and write as OnButton0_ValueChanged, but for the port 1 row and device port
		/// 1.
		/// </summary>
		private void OnButton1_ValueChanged(object sender, AxADVBUTTONLib._IAdvButtonEvents_ValueChangedEvent e)
		{
			try
			{
				if (OptDO.Checked)
				{
					int nDo = 0;
					for (int i=0; i < 8; i++)
					{
						if (AdvBtns1[i].Value)  nDo = nDo | (1<<i);
					}				
					labelPort1Hex.Text = Convert.ToString(nDo, 16).ToUpper();

					byte [] bDo = new byte[1];
					bDo[0] = Convert.ToByte(nDo);

					object bobjDo = (object)bDo;
					axAdvDIO1.WriteDoPorts(ref bobjDo, 1, 1);
				}
			}
			catch
			{
				MessageBox.Show(axAdvDIO1.LastErrorMessage);
			}
		}

    }
}
