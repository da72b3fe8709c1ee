using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

using AdvGraphLib;

namespace MultiYAxis
{
	/// <summary>
	/// Summary description for Form1.
	/// </summary>
	public class Form1 : Form
	{
		private Button button1;
		private IAdvPlot plot0;
		private IAdvPlot plot1;
		private IAdvAxis YAxisRed;
		private IAdvAxis YAxisBlue;
		private AxAdvGraphLib.AxAdvGraph axAdvGraph1;
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private Container components = null;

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
			this.button1 = new System.Windows.Forms.Button();
			this.axAdvGraph1 = new AxAdvGraphLib.AxAdvGraph();
			((System.ComponentModel.ISupportInitialize)(this.axAdvGraph1)).BeginInit();
			this.SuspendLayout();
			// 
			// button1
			// 
			this.button1.Location = new System.Drawing.Point(187, 223);
			this.button1.Name = "button1";
			this.button1.Size = new System.Drawing.Size(80, 22);
			this.button1.TabIndex = 1;
			this.button1.Text = "Generate";
			this.button1.Click += new System.EventHandler(this.button1_Click);
			// 
			// axAdvGraph1
			// 
			this.axAdvGraph1.Location = new System.Drawing.Point(0, 0);
			this.axAdvGraph1.Name = "axAdvGraph1";
			this.axAdvGraph1.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("axAdvGraph1.OcxState")));
			this.axAdvGraph1.Size = new System.Drawing.Size(464, 224);
			this.axAdvGraph1.TabIndex = 2;
			// 
			// Form1
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.ClientSize = new System.Drawing.Size(466, 246);
			this.Controls.Add(this.axAdvGraph1);
			this.Controls.Add(this.button1);
			this.Name = "Form1";
			this.Text = "Graph Example MultiYAxis";
			this.Load += new System.EventHandler(this.Form1_Load);
			((System.ComponentModel.ISupportInitialize)(this.axAdvGraph1)).EndInit();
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

		/// <summary>
		/// Relies on plot0 and plot1, which Form1_Load assigns before the window is shown.
		/// </summary>
		private void button1_Click(object sender, System.EventArgs e)
		{
			Random rnd = new Random();

			double PI = Math.PI;
			double phase1 = rnd.NextDouble()*PI; 
			double phase2 = rnd.NextDouble()*PI; 
			double ampl1 = rnd.NextDouble()*25; 
			double ampl2 = rnd.NextDouble()*25; 

			// PlotY takes its arguments by ref as object, so the arrays, start and step must be
			// held in object variables. The array elements are then filled through Array.SetValue.
			object Y1 = new double[100];
			object Y2 = new double[100];

			// Each wave gets 100 samples covering exactly one period of 2π. Amplitudes fall in [0,
			// 25) and phases in [0, π).
			for (int i = 0; i < 100; i++)
			{
				((Array)Y1).SetValue(ampl1*Math.Sin(i*PI*2/100 + phase1), i);
				((Array)Y2).SetValue(ampl2*Math.Sin(i*PI*2/100 + phase2), i);
			}

			// With a start of 0 and a step of 0.1, the 100 points span x from 0 to 9.9.
			object x0 = 0;
			object dx = 0.1;
			plot0.PlotY(ref Y1, ref x0, ref dx);
			plot1.PlotY(ref Y2, ref x0, ref dx);
		}

		private void Form1_Load(object sender, System.EventArgs e)
		{
			// first plot have red colour
			plot0 = axAdvGraph1.Plots.Item(0);
			// add plot have blue colour
			plot1 = axAdvGraph1.Plots.Add();

			plot0.LineColor = 0xff;		// Red in BGR
			plot1.LineColor = 0xff0000;	// Blue

			YAxisRed = axAdvGraph1.Axes.Item(1);	// First (default) axis
			YAxisBlue = axAdvGraph1.Axes.Add();	// Add new Y axis

			YAxisRed.Labels.Color = 0xff;
			YAxisRed.Ticks.MajorTicksColor = 0xff;
			YAxisRed.Ticks.MinorTicksColor = 0xff;

			YAxisBlue.Labels.Color = 0xff0000;
			YAxisBlue.Ticks.MajorTicksColor = 0xff0000;
			YAxisBlue.Ticks.MinorTicksColor = 0xff0000;

			// Set first plot to be plot with YAxisRed like Y axis
			plot0.YAxis = YAxisRed;

			// set second plot to be plot with YAxisBlue like Y axis
			plot1.YAxis = YAxisBlue;
		}
	}
}
