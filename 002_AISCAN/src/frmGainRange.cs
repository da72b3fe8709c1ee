/*
 * Shows each analog input channel of an AxAdvAI control in a list view, with its logical name,
 * signal connection and input range. Selecting a row loads that channel's connection and bounds
 * into the radio buttons and text boxes, and editing them writes back to the control and redraws
 * every row. frmGainRange_Init must run before the form is used, since it stores the control and
 * error boxes that every handler relies on. The control's ChannelNow property is the shared state:
 * it is set to a channel before ChannelSignalConnection is read or written.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using AxPrineBex;

namespace AI_SCAN
{
	/// <summary>
	/// Summary description for frmGainRange.
	/// </summary>
	public class frmGainRange : System.Windows.Forms.Form
	{
		/*******************************************************
				Define additional variables
		*******************************************************/
		private const int SignalSingleEnded = 0;
		/// <summary>
		/// The list view and the row handlers test only for SignalSingleEnded, so any other
		/// connection value is shown and treated as differential.
		/// </summary>
		private const int SignalDifferential = 1;

		/// <summary>
		/// Assigned only in frmGainRange_Init; every handler dereferences it.
		/// </summary>
		AxAdvAI						axAICtrl;
		/// <summary>
		/// Caller-owned text boxes that receive the control's last error code and message when a
		/// handler's call fails.
		/// </summary>
		TextBox						errCodeStr;
		TextBox						errMsgStr;
	
		/*******************************************************
				Controls of Visual C#
		*******************************************************/
		private System.Windows.Forms.ListView lstViewGain;
		private System.Windows.Forms.GroupBox groupBox1;
		private System.Windows.Forms.GroupBox groupBox2;
		private System.Windows.Forms.Label label1;
		private System.Windows.Forms.Label label2;
		private System.Windows.Forms.Label label3;
		private System.Windows.Forms.Label label4;
		private System.Windows.Forms.Button btnExit;
		private System.Windows.Forms.Button btnAllSame;
		private System.Windows.Forms.RadioButton radDifferential;
		private System.Windows.Forms.TextBox txtLowBound;
		private System.Windows.Forms.TextBox txtHiBound;
		private System.Windows.Forms.ColumnHeader columnHeaderChan;
		private System.Windows.Forms.ColumnHeader columnHeaderChanLogical;
		private System.Windows.Forms.ColumnHeader columnHeaderSinalConnection;
		private System.Windows.Forms.ColumnHeader columnHeaderInputRange;
		private System.Windows.Forms.ComboBox cmbGain;
		private System.Windows.Forms.RadioButton radSingle;
		 /// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		public frmGainRange()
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
				if(components != null)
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
			this.lstViewGain = new System.Windows.Forms.ListView();
			this.columnHeaderChan = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderChanLogical = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderSinalConnection = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderInputRange = new System.Windows.Forms.ColumnHeader();
			this.cmbGain = new System.Windows.Forms.ComboBox();
			this.groupBox1 = new System.Windows.Forms.GroupBox();
			this.radDifferential = new System.Windows.Forms.RadioButton();
			this.radSingle = new System.Windows.Forms.RadioButton();
			this.groupBox2 = new System.Windows.Forms.GroupBox();
			this.label4 = new System.Windows.Forms.Label();
			this.label3 = new System.Windows.Forms.Label();
			this.txtLowBound = new System.Windows.Forms.TextBox();
			this.txtHiBound = new System.Windows.Forms.TextBox();
			this.label2 = new System.Windows.Forms.Label();
			this.label1 = new System.Windows.Forms.Label();
			this.btnExit = new System.Windows.Forms.Button();
			this.btnAllSame = new System.Windows.Forms.Button();
			this.groupBox1.SuspendLayout();
			this.groupBox2.SuspendLayout();
			this.SuspendLayout();
			// 
			// lstViewGain
			// 
			this.lstViewGain.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
																						  this.columnHeaderChan,
																						  this.columnHeaderChanLogical,
																						  this.columnHeaderSinalConnection,
																						  this.columnHeaderInputRange});
			this.lstViewGain.FullRowSelect = true;
			this.lstViewGain.HideSelection = false;
			this.lstViewGain.Location = new System.Drawing.Point(16, 8);
			this.lstViewGain.MultiSelect = false;
			this.lstViewGain.Name = "lstViewGain";
			this.lstViewGain.Size = new System.Drawing.Size(352, 248);
			this.lstViewGain.TabIndex = 0;
			this.lstViewGain.View = System.Windows.Forms.View.Details;
			this.lstViewGain.SelectedIndexChanged += new System.EventHandler(this.lstViewGain_SelectedIndexChanged);
			// 
			// columnHeaderChan
			// 
			this.columnHeaderChan.Text = "Channel";
			this.columnHeaderChan.Width = 70;
			// 
			// columnHeaderChanLogical
			// 
			this.columnHeaderChanLogical.Text = "Channel Logical";
			this.columnHeaderChanLogical.Width = 90;
			// 
			// columnHeaderSinalConnection
			// 
			this.columnHeaderSinalConnection.Text = "Signal Connection";
			this.columnHeaderSinalConnection.Width = 100;
			// 
			// columnHeaderInputRange
			// 
			this.columnHeaderInputRange.Text = "Input Range";
			this.columnHeaderInputRange.Width = 87;
			// 
			// cmbGain
			// 
			this.cmbGain.Location = new System.Drawing.Point(392, 16);
			this.cmbGain.Name = "cmbGain";
			this.cmbGain.Size = new System.Drawing.Size(128, 21);
			this.cmbGain.TabIndex = 1;
			// 
			// groupBox1
			// 
			this.groupBox1.Controls.Add(this.radDifferential);
			this.groupBox1.Controls.Add(this.radSingle);
			this.groupBox1.Location = new System.Drawing.Point(384, 80);
			this.groupBox1.Name = "groupBox1";
			this.groupBox1.Size = new System.Drawing.Size(136, 64);
			this.groupBox1.TabIndex = 3;
			this.groupBox1.TabStop = false;
			this.groupBox1.Text = "Signal Connection";
			// 
			// radDifferential
			// 
			this.radDifferential.Location = new System.Drawing.Point(27, 38);
			this.radDifferential.Name = "radDifferential";
			this.radDifferential.Size = new System.Drawing.Size(80, 16);
			this.radDifferential.TabIndex = 1;
			this.radDifferential.Text = "Differential";
			this.radDifferential.Click += new System.EventHandler(this.radDifferential_Click);
			// 
			// radSingle
			// 
			this.radSingle.Location = new System.Drawing.Point(27, 19);
			this.radSingle.Name = "radSingle";
			this.radSingle.Size = new System.Drawing.Size(80, 16);
			this.radSingle.TabIndex = 0;
			this.radSingle.Text = "Single Ended";
			this.radSingle.Click += new System.EventHandler(this.radSingle_Click);
			// 
			// groupBox2
			// 
			this.groupBox2.Controls.Add(this.label4);
			this.groupBox2.Controls.Add(this.label3);
			this.groupBox2.Controls.Add(this.txtLowBound);
			this.groupBox2.Controls.Add(this.txtHiBound);
			this.groupBox2.Controls.Add(this.label2);
			this.groupBox2.Controls.Add(this.label1);
			this.groupBox2.Location = new System.Drawing.Point(384, 152);
			this.groupBox2.Name = "groupBox2";
			this.groupBox2.Size = new System.Drawing.Size(136, 72);
			this.groupBox2.TabIndex = 4;
			this.groupBox2.TabStop = false;
			this.groupBox2.Text = "Input Range";
			// 
			// label4
			// 
			this.label4.Location = new System.Drawing.Point(112, 45);
			this.label4.Name = "label4";
			this.label4.Size = new System.Drawing.Size(16, 16);
			this.label4.TabIndex = 5;
			this.label4.Text = "V";
			// 
			// label3
			// 
			this.label3.Location = new System.Drawing.Point(112, 23);
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size(16, 16);
			this.label3.TabIndex = 4;
			this.label3.Text = "V";
			// 
			// txtLowBound
			// 
			this.txtLowBound.Location = new System.Drawing.Point(75, 42);
			this.txtLowBound.Name = "txtLowBound";
			this.txtLowBound.Size = new System.Drawing.Size(37, 20);
			this.txtLowBound.TabIndex = 3;
			this.txtLowBound.Text = "";
			this.txtLowBound.Leave += new System.EventHandler(this.txtLowBound_Leave);
			// 
			// txtHiBound
			// 
			this.txtHiBound.Location = new System.Drawing.Point(75, 19);
			this.txtHiBound.Name = "txtHiBound";
			this.txtHiBound.Size = new System.Drawing.Size(37, 20);
			this.txtHiBound.TabIndex = 2;
			this.txtHiBound.Text = "";
			this.txtHiBound.Leave += new System.EventHandler(this.txtHiBound_Leave);
			// 
			// label2
			// 
			this.label2.Location = new System.Drawing.Point(8, 45);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(63, 16);
			this.label2.TabIndex = 1;
			this.label2.Text = "Low Bound";
			// 
			// label1
			// 
			this.label1.Location = new System.Drawing.Point(8, 22);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(64, 16);
			this.label1.TabIndex = 0;
			this.label1.Text = "High Bound";
			// 
			// btnExit
			// 
			this.btnExit.Location = new System.Drawing.Point(424, 232);
			this.btnExit.Name = "btnExit";
			this.btnExit.Size = new System.Drawing.Size(64, 24);
			this.btnExit.TabIndex = 5;
			this.btnExit.Text = "Exit";
			this.btnExit.Click += new System.EventHandler(this.btnExit_Click);
			// 
			// btnAllSame
			// 
			this.btnAllSame.Location = new System.Drawing.Point(424, 48);
			this.btnAllSame.Name = "btnAllSame";
			this.btnAllSame.Size = new System.Drawing.Size(64, 24);
			this.btnAllSame.TabIndex = 6;
			this.btnAllSame.Text = "All Same";
			this.btnAllSame.Click += new System.EventHandler(this.btnAllSame_Click);
			// 
			// frmGainRange
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.ClientSize = new System.Drawing.Size(544, 266);
			this.Controls.Add(this.btnAllSame);
			this.Controls.Add(this.btnExit);
			this.Controls.Add(this.groupBox2);
			this.Controls.Add(this.groupBox1);
			this.Controls.Add(this.cmbGain);
			this.Controls.Add(this.lstViewGain);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "frmGainRange";
			this.ShowInTaskbar = false;
			this.Text = "Input Range";
			this.groupBox1.ResumeLayout(false);
			this.groupBox2.ResumeLayout(false);
			this.ResumeLayout(false);

		}
		#endregion

		/// <summary>
		/// Applies the current radio choice and bounds to every listed channel. The bounds are
		/// parsed inside the loop, so non-numeric text throws on the first pass, after channel 0's
		/// connection has already been changed.
		/// </summary>
		private void btnAllSame_Click(object sender, EventArgs e)
		{
			try
			{
				int i;

				for(i=0; i<lstViewGain.Items.Count; i++)
				{

					axAICtrl.ChannelNow = i;
					if(radDifferential.Checked)
					{
						axAICtrl.ChannelSignalConnection = SignalDifferential;
					}
					else
					{
						axAICtrl.ChannelSignalConnection = SignalSingleEnded;
					}
					axAICtrl.SetValueRange(i, Convert.ToDouble(txtLowBound.Text), Convert.ToDouble(txtHiBound.Text));

				}
				this.SetGainListView();
			}

			catch(Exception except)
			{
				MessageBox.Show(except.Message);
			}
		}

		/// <summary>
		/// Assumes the list already holds ChannelMaxNumber rows, which frmGainRange_Init creates.
		/// </summary>
		private void SetGainListView()
		{
			ListViewItem listItem;
			int i;
			// A single-ended channel always advances the logical number, but a differential one
			// advances it only at an even index. With channels 0 and 1 single-ended and 2 and 3
			// differential, the rows read Channel0, Channel1, Channel2, Channel2.
			int logicalIdx = -1;

			double minVal = 0;
			double maxVal = 0;
			int	ibGainCode = 0;

			for(i=0; i<axAICtrl.ChannelMaxNumber; i++)
			{
				axAICtrl.ChannelNow = i;

				listItem = lstViewGain.Items[i];
				if(axAICtrl.ChannelSignalConnection == SignalSingleEnded)
				{
					listItem.SubItems[2].Text = "Single-Ended";
					logicalIdx++;
				}
				else
				{
					listItem.SubItems[2].Text = "Differential";
					if(i % 2 == 0)
					{
						logicalIdx++;
					}
				}
				listItem.SubItems[1].Text = 
					"Channel" + Convert.ToString(logicalIdx);
				// The row text comes from DataValueRange, read after this call, rather than from
				// the returned bounds.
				axAICtrl.GetValueRange(i, out minVal, out maxVal, out ibGainCode);
				listItem.SubItems[3].Text = 
					axAICtrl.DataValueRange;
			}
		}

		/// <summary>
		/// Always returns true, and exceptions propagate to the caller. It assumes at least one
		/// channel, because row 0 is selected, and at least one range, because item 0 of the combo
		/// box is selected.
		/// </summary>
		public bool frmGainRange_Init(ref AxAdvAI control, ref TextBox errCode, 
			ref TextBox errMsg)
		{
			// Stored first because selecting row 0 below raises SelectedIndexChanged, which reads
			// the control.
			axAICtrl = control;
			double minVal = 0;
			double maxVal = 0;
			int	ibGainCode = 0;
			int i;
			ListViewItem listItem;
			String listValue;

			this.errCodeStr = errCode;
			this.errMsgStr = errMsg;

			lstViewGain.Items.Clear();
			for(i=0; i<axAICtrl.ChannelMaxNumber; i++)
			{
				listItem = lstViewGain.Items.Add(
					"Channel" + Convert.ToString(i));
				listItem.SubItems.Add(
					"Channel" + Convert.ToString(i)); 
				listItem.SubItems.Add("Single-Ended");
				axAICtrl.GetValueRange(i, out minVal, out maxVal, 
					out ibGainCode);
				// Casting to float before formatting limits the digits shown to float precision.
				listItem.SubItems.Add(
					Convert.ToString((float)minVal)+
					"~"+
					Convert.ToString((float)maxVal)+
					"V");
			}
			this.SetGainListView();

			// Selecting row 0 raises the selection handler, which fills the radio buttons and
			// bound boxes for channel 0.
			lstViewGain.Items[0].Focused = true;
			lstViewGain.Items[0].Selected = true;

			
			// Walks the control's list of supported ranges with a first/next pair until Next
			// returns false.
			if(axAICtrl.GetValueRangeListFirst(
				out minVal, out maxVal, out ibGainCode))
			{
				listValue = Convert.ToString((float)minVal)+
					"~"+
					Convert.ToString((float)maxVal)+
					"V";
				cmbGain.Items.Add(listValue);
			}
			while(axAICtrl.GetValueRangeListNext(
				out minVal, out maxVal, out ibGainCode))
			{
				listValue = Convert.ToString((float)minVal)+
					"~"+
					Convert.ToString((float)maxVal)+
					"V";
				cmbGain.Items.Add(listValue);
			}
			cmbGain.SelectedIndex = 0;	
			return true;
		}

		private void lstViewGain_SelectedIndexChanged(object sender, EventArgs e)
		{
			try
			{
				double minValue = 0;
				double maxValue = 0;
				int ibGainCode = 0;

				// A ListView raises this event when the old row is deselected as well as when the
				// new row is selected, so the empty case must return early.
				if(lstViewGain.SelectedIndices.Count <= 0)
				{
					return;
				}

				axAICtrl.ChannelNow = lstViewGain.SelectedIndices[0];
				if(axAICtrl.ChannelSignalConnection == SignalSingleEnded)
				{
					radDifferential.Checked = false;
					radSingle.Checked = true;
				}
				else
				{
					radSingle.Checked = false;
					radDifferential.Checked = true;
				}

				axAICtrl.GetValueRange(axAICtrl.ChannelNow, out
					minValue, out maxValue, out ibGainCode);

				txtLowBound.Text = Convert.ToString((float)minValue);
				txtHiBound.Text = Convert.ToString((float)maxValue);

			}
			catch(Exception except)
			{
				MessageBox.Show(except.Message);
			}
		}

		private void btnExit_Click(object sender, EventArgs e)
		{
			try
			{
				// Close, not Dispose: under Mono a dialog disposed in its own modal loop leaves the caller disabled.
				this.Close();
			}
			catch(Exception except)
			{
				MessageBox.Show(except.Message);
			}
		}

		/// <summary>
		/// Sends both bounds, not just the low one, so leaving either box commits the pair to the
		/// selected channel.
		/// </summary>
		private void txtLowBound_Leave(object sender, EventArgs e)
		{
			try
			{
				if(lstViewGain.SelectedIndices.Count <= 0)
				{
					return;
				}
				axAICtrl.SetValueRange(lstViewGain.SelectedIndices[0], 
					Convert.ToDouble(txtLowBound.Text),
					Convert.ToDouble(txtHiBound.Text));
				this.SetGainListView();
			}
			catch(Exception except)
			{
				// Parse failures and control failures land here alike, and the control's last
				// error is copied into the caller's boxes.
				MessageBox.Show(except.Message);
				this.errCodeStr.Text = 
					Convert.ToString(axAICtrl.LastErrorCode);
				this.errMsgStr.Text =
					axAICtrl.LastErrorMessage;
			}
		}

		/// <summary>
		/// Mirrors txtLowBound_Leave, so the order in which the two boxes are edited does not
		/// matter.
		/// </summary>
		private void txtHiBound_Leave(object sender, EventArgs e)
		{
			try
			{
				if(lstViewGain.SelectedIndices.Count <= 0)
				{
					return;
				}
				axAICtrl.SetValueRange(lstViewGain.SelectedIndices[0], 
					Convert.ToDouble(txtLowBound.Text),
					Convert.ToDouble(txtHiBound.Text));
				this.SetGainListView();
			}
			catch(Exception except)
			{
				MessageBox.Show(except.Message);
				this.errCodeStr.Text = 
					Convert.ToString(axAICtrl.LastErrorCode);
				this.errMsgStr.Text =
					axAICtrl.LastErrorMessage;
			}
		}

		/// <summary>
		/// When Click fires, Checked already holds the user's new choice.
		/// </summary>
		private void radSingle_Click(object sender, EventArgs e)
		{
			try
			{
				if(lstViewGain.SelectedIndices.Count <= 0)
				{
					return;
				}
				axAICtrl.ChannelNow = lstViewGain.SelectedIndices[0];
				if(radSingle.Checked)
				{
					axAICtrl.ChannelSignalConnection = 
						SignalSingleEnded;
				}
				else
				{
					axAICtrl.ChannelSignalConnection = 
						SignalDifferential;
				}
				this.SetGainListView();
			}
			catch(Exception except)
			{
				MessageBox.Show(except.Message);
				this.errCodeStr.Text = 
					Convert.ToString(axAICtrl.LastErrorCode);
				this.errMsgStr.Text =
					axAICtrl.LastErrorMessage;
			}
		}

		/// <summary>
		/// Same as radSingle_Click with the roles swapped, keeping the two buttons consistent with
		/// the selected channel.
		/// </summary>
		private void radDifferential_Click(object sender, EventArgs e)
		{
			try
			{
				if(lstViewGain.SelectedIndices.Count <= 0)
				{
					return;
				}
				axAICtrl.ChannelNow = lstViewGain.SelectedIndices[0];
				if(radDifferential.Checked)
				{
					axAICtrl.ChannelSignalConnection = 
						SignalDifferential;
				}
				else
				{
					axAICtrl.ChannelSignalConnection = 
						SignalSingleEnded;
				}
				this.SetGainListView();
			}
			catch(Exception except)
			{
				MessageBox.Show(except.Message);
				this.errCodeStr.Text = 
					Convert.ToString(axAICtrl.LastErrorCode);
				this.errMsgStr.Text =
					axAICtrl.LastErrorMessage;
			}
		}
	}
}
