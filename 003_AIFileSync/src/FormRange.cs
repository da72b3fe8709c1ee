/*
 * Lets the user view and edit each analog input channel's signal connection and voltage range on
 * an ActiveX analog-input control passed in from outside. Form_Init stores the control, builds one
 * list row per channel, fills the gain combo from the control's range list and selects the first
 * row. Selecting a row copies that channel's settings into the radio buttons and bound boxes.
 * Editing those controls, or pressing All Same, writes back to the control, and SetGainListView
 * then re-reads every channel so the list always shows the control's own values.
 */
namespace AIFileSync
{
	using System;
	using System.Drawing;
	using System.ComponentModel;
	using System.Windows.Forms;


	public class FormRange : System.Windows.Forms.Form
	{
		private System.Windows.Forms.ListView listViewGain;
		private System.Windows.Forms.ComboBox cmbAvailableGain;
		private System.Windows.Forms.Label label1;
		private System.Windows.Forms.Button btnAllSame;
		private System.Windows.Forms.GroupBox groupBox1;
		private System.Windows.Forms.RadioButton radioSingleEnded;
		private System.Windows.Forms.RadioButton radioDifferential;
		private System.Windows.Forms.GroupBox groupBox2;
		private System.Windows.Forms.Label label2;
		private System.Windows.Forms.TextBox highBound;
		private System.Windows.Forms.Label label3;
		private System.Windows.Forms.TextBox lowBound;
		private System.Windows.Forms.Label label4;
		private System.Windows.Forms.Label label5;
		private System.Windows.Forms.Button btnExit;
		private System.Windows.Forms.ColumnHeader colChannel;
	  private System.Windows.Forms.ColumnHeader colLogChannel;
		private System.Windows.Forms.ColumnHeader colSignalConnection;
		private System.Windows.Forms.ColumnHeader colInputRange;

		/// <summary>
		/// Supplied by Form_Init rather than created here; every handler and SetGainListView
		/// dereference it, so Form_Init must run before the form is shown.
		/// </summary>
		private AxPrineBex.AxAdvAI axAICtrl;
		private System.ComponentModel.Container components = null;

		public FormRange()
		{			
			InitializeComponent();
		}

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
		private void InitializeComponent()
		{
			this.listViewGain = new System.Windows.Forms.ListView();
			this.colChannel = new System.Windows.Forms.ColumnHeader();
			this.colLogChannel = new System.Windows.Forms.ColumnHeader();
			this.colSignalConnection = new System.Windows.Forms.ColumnHeader();
			this.colInputRange = new System.Windows.Forms.ColumnHeader();
			this.cmbAvailableGain = new System.Windows.Forms.ComboBox();
			this.label1 = new System.Windows.Forms.Label();
			this.btnAllSame = new System.Windows.Forms.Button();
			this.groupBox1 = new System.Windows.Forms.GroupBox();
			this.radioDifferential = new System.Windows.Forms.RadioButton();
			this.radioSingleEnded = new System.Windows.Forms.RadioButton();
			this.groupBox2 = new System.Windows.Forms.GroupBox();
			this.label5 = new System.Windows.Forms.Label();
			this.label4 = new System.Windows.Forms.Label();
			this.lowBound = new System.Windows.Forms.TextBox();
			this.label3 = new System.Windows.Forms.Label();
			this.highBound = new System.Windows.Forms.TextBox();
			this.label2 = new System.Windows.Forms.Label();
			this.btnExit = new System.Windows.Forms.Button();
			this.groupBox1.SuspendLayout();
			this.groupBox2.SuspendLayout();
			this.SuspendLayout();
			// 
			// listViewGain
			// 
			this.listViewGain.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
																										this.colChannel,
																										this.colLogChannel,
																										this.colSignalConnection,
																										this.colInputRange});
			this.listViewGain.FullRowSelect = true;
			this.listViewGain.HideSelection = false;
			this.listViewGain.Location = new System.Drawing.Point(8, 8);
			this.listViewGain.MultiSelect = false;
			this.listViewGain.Name = "listViewGain";
			this.listViewGain.Size = new System.Drawing.Size(304, 296);
			this.listViewGain.TabIndex = 0;
			this.listViewGain.View = System.Windows.Forms.View.Details;
			this.listViewGain.SelectedIndexChanged += new System.EventHandler(this.On_ListViewGain_SelectedIndexChanged);
			// 
			// colChannel
			// 
			this.colChannel.Text = "Channel";
			this.colChannel.Width = 57;
			// 
			// colLogChannel
			// 
			this.colLogChannel.Text = "Logical Channel";
			this.colLogChannel.Width = 68;
			// 
			// colSignalConnection
			// 
			this.colSignalConnection.Text = "Signal Connection";
			this.colSignalConnection.Width = 74;
			// 
			// colInputRange
			// 
			this.colInputRange.Text = "Input Range";
			this.colInputRange.Width = 77;
			// 
			// cmbAvailableGain
			// 
			this.cmbAvailableGain.Location = new System.Drawing.Point(328, 32);
			this.cmbAvailableGain.Name = "cmbAvailableGain";
			this.cmbAvailableGain.Size = new System.Drawing.Size(152, 21);
			this.cmbAvailableGain.TabIndex = 1;
			this.cmbAvailableGain.Text = "comboBox1";
			// 
			// label1
			// 
			this.label1.Location = new System.Drawing.Point(328, 8);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(152, 16);
			this.label1.TabIndex = 2;
			this.label1.Text = "Available Gain List:";
			this.label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// btnAllSame
			// 
			this.btnAllSame.Location = new System.Drawing.Point(328, 64);
			this.btnAllSame.Name = "btnAllSame";
			this.btnAllSame.Size = new System.Drawing.Size(152, 24);
			this.btnAllSame.TabIndex = 3;
			this.btnAllSame.Text = "All Same";
			this.btnAllSame.Click += new System.EventHandler(this.On_BtnAllSame_Clicked);
			// 
			// groupBox1
			// 
			this.groupBox1.Controls.Add(this.radioDifferential);
			this.groupBox1.Controls.Add(this.radioSingleEnded);
			this.groupBox1.Location = new System.Drawing.Point(328, 96);
			this.groupBox1.Name = "groupBox1";
			this.groupBox1.Size = new System.Drawing.Size(152, 80);
			this.groupBox1.TabIndex = 4;
			this.groupBox1.TabStop = false;
			this.groupBox1.Text = "Signal Connection";
			// 
			// radioDifferential
			// 
			this.radioDifferential.Location = new System.Drawing.Point(16, 48);
			this.radioDifferential.Name = "radioDifferential";
			this.radioDifferential.Size = new System.Drawing.Size(96, 24);
			this.radioDifferential.TabIndex = 1;
			this.radioDifferential.Text = "Differential";
			this.radioDifferential.Click += new System.EventHandler(this.On_RadioDIFF_Clicked);
			// 
			// radioSingleEnded
			// 
			this.radioSingleEnded.Location = new System.Drawing.Point(16, 24);
			this.radioSingleEnded.Name = "radioSingleEnded";
			this.radioSingleEnded.Size = new System.Drawing.Size(96, 24);
			this.radioSingleEnded.TabIndex = 0;
			this.radioSingleEnded.Text = "Single-Ended";
			this.radioSingleEnded.Click += new System.EventHandler(this.On_RadioSE_Clicked);
			// 
			// groupBox2
			// 
			this.groupBox2.Controls.Add(this.label5);
			this.groupBox2.Controls.Add(this.label4);
			this.groupBox2.Controls.Add(this.lowBound);
			this.groupBox2.Controls.Add(this.label3);
			this.groupBox2.Controls.Add(this.highBound);
			this.groupBox2.Controls.Add(this.label2);
			this.groupBox2.Location = new System.Drawing.Point(328, 186);
			this.groupBox2.Name = "groupBox2";
			this.groupBox2.Size = new System.Drawing.Size(152, 80);
			this.groupBox2.TabIndex = 5;
			this.groupBox2.TabStop = false;
			this.groupBox2.Text = "Input Range";
			// 
			// label5
			// 
			this.label5.Location = new System.Drawing.Point(128, 56);
			this.label5.Name = "label5";
			this.label5.Size = new System.Drawing.Size(13, 10);
			this.label5.TabIndex = 5;
			this.label5.Text = "V";
			this.label5.TextAlign = System.Drawing.ContentAlignment.TopRight;
			// 
			// label4
			// 
			this.label4.Location = new System.Drawing.Point(128, 24);
			this.label4.Name = "label4";
			this.label4.Size = new System.Drawing.Size(13, 18);
			this.label4.TabIndex = 4;
			this.label4.Text = "V";
			this.label4.TextAlign = System.Drawing.ContentAlignment.TopRight;
			// 
			// lowBound
			// 
			this.lowBound.Location = new System.Drawing.Point(80, 48);
			this.lowBound.Name = "lowBound";
			this.lowBound.Size = new System.Drawing.Size(40, 20);
			this.lowBound.TabIndex = 3;
			this.lowBound.Text = "0";
			this.lowBound.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
			this.lowBound.Leave += new System.EventHandler(this.On_LowBound_LostFocuse);
			// 
			// label3
			// 
			this.label3.Location = new System.Drawing.Point(8, 51);
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size(72, 16);
			this.label3.TabIndex = 2;
			this.label3.Text = "Low Bound:";
			// 
			// highBound
			// 
			this.highBound.Location = new System.Drawing.Point(80, 24);
			this.highBound.Name = "highBound";
			this.highBound.Size = new System.Drawing.Size(40, 20);
			this.highBound.TabIndex = 1;
			this.highBound.Text = "5";
			this.highBound.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
			this.highBound.Leave += new System.EventHandler(this.On_HighBound_LostFocuse);
			// 
			// label2
			// 
			this.label2.Location = new System.Drawing.Point(8, 24);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(72, 16);
			this.label2.TabIndex = 0;
			this.label2.Text = "High Bound:";
			// 
			// btnExit
			// 
			this.btnExit.Location = new System.Drawing.Point(328, 279);
			this.btnExit.Name = "btnExit";
			this.btnExit.Size = new System.Drawing.Size(152, 24);
			this.btnExit.TabIndex = 6;
			this.btnExit.Text = "Exit";
			this.btnExit.Click += new System.EventHandler(this.On_BtnExit_Clicked);
			// 
			// FormRange
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.ClientSize = new System.Drawing.Size(488, 318);
			this.Controls.Add(this.btnExit);
			this.Controls.Add(this.groupBox2);
			this.Controls.Add(this.groupBox1);
			this.Controls.Add(this.btnAllSame);
			this.Controls.Add(this.label1);
			this.Controls.Add(this.cmbAvailableGain);
			this.Controls.Add(this.listViewGain);
			this.Name = "FormRange";
			this.Text = "Channel Setting";
			this.groupBox1.ResumeLayout(false);
			this.groupBox2.ResumeLayout(false);
			this.ResumeLayout(false);

		}
		#endregion

		/// <summary>
		/// Refreshes every row from the control, assuming Form_Init already created
		/// ChannelMaxNumber rows with three sub-items each (logical channel, connection, range).
		/// </summary>
		private void SetGainListView()
		{
			System.Windows.Forms.ListViewItem item;
			int i;
			long logical_channel = -1;
			double	d_low, d_high;
			d_high = 0;
			d_low = 0;

			for (i=0; i < axAICtrl.ChannelMaxNumber; i++)
			{
				// The control reports ChannelSignalConnection for whichever channel ChannelNow
				// selects, so it is set before that property is read.
				axAICtrl.ChannelNow = i;
				item = listViewGain.Items[i];

				// Update the Signal Connection
				if(axAICtrl.ChannelSignalConnection == 0)
				{
					item.SubItems[2].Text = "Single-Ended";
          logical_channel++;
				}
				else
				{
					item.SubItems[2].Text = "Differential";
          // A differential pair uses two physical channels, so only even indices start a new
          // logical channel. For example, with 0 and 1 differential and 2 single-ended, the
          // counter goes -1 to 0 at channel 0, stays 0 at channel 1 and becomes 1 at channel 2.
          if (i%2 == 0)
          {
            logical_channel++;
          }
				}

        item.SubItems[1].Text = "Chan" + System.Convert.ToString(logical_channel);

				// Update the Range
				int param = 0;
				// Ranges are read by physical index, independent of ChannelNow.
				axAICtrl.GetValueRange(i, out d_low, out d_high, out param);

				item.SubItems[3].Text = 
					System.Convert.ToSingle(d_low).ToString() + " ~ " + System.Convert.ToSingle(d_high).ToString() + " V";
			}  
		}

		/// <summary>
		/// Binds the form to the given control and fills both lists; returns true on every path.
		/// </summary>
		public bool Form_Init(ref AxPrineBex.AxAdvAI control)
		{
			int	i;
			System.Windows.Forms.ListViewItem item;
			double		d_high, d_low;

			d_high = 0;
			d_low = 0;

			axAICtrl = control;

			// Insert Item to the List
			listViewGain.Items.Clear();
			for (i=0;i<axAICtrl.ChannelMaxNumber;i++)
			{
				// The first column shows the physical index, while SetGainListView fills the
				// logical channel, connection and range columns.
				item = listViewGain.Items.Add("Chan" + System.Convert.ToString(i));
				item.SubItems.Add("");
				item.SubItems.Add("");
				item.SubItems.Add("");
			}

			// Set the List Content according to the channel
			SetGainListView();

			// Update the input range list
			int param = 0;
			// The control's range list is read in two steps: First returns the first entry, then
			// Next is called until it reports false, and each entry becomes a "low ~ high V" combo
			// item.
			if (axAICtrl.GetValueRangeListFirst(out d_low, out d_high, out param))
				cmbAvailableGain.Items.Add(System.Convert.ToSingle(d_low).ToString() + " ~ " + System.Convert.ToSingle(d_high).ToString() + " V");
			while (axAICtrl.GetValueRangeListNext(out d_low, out d_high, out param))
				cmbAvailableGain.Items.Add(System.Convert.ToSingle(d_low).ToString() + " ~ " + System.Convert.ToSingle(d_high).ToString() + " V");

			// Set the Selected List
			cmbAvailableGain.SelectedIndex = 0;
			// Selecting row 0 raises SelectedIndexChanged, which loads channel 0's settings into
			// the radio buttons and bound boxes.
			listViewGain.Items[0].Focused = true;
			listViewGain.Items[0].Selected = true;

			return true;
		}

		/// <summary>
		/// Applies the chosen connection and the typed bounds to every channel. A bound that is not
		/// a number throws inside the loop, so channels before it may already be changed while the
		/// list is left unrefreshed and only the message box appears.
		/// </summary>
		private void On_BtnAllSame_Clicked(object sender, System.EventArgs e)
		{
			// Update Input Range and Signal Connect for All Channel
			try
			{
				for (int i = 0;i <  listViewGain.Items.Count;i++)
				{					
					axAICtrl.ChannelNow = i;

					if (radioDifferential.Checked)
						axAICtrl.ChannelSignalConnection = 1;
					else
						axAICtrl.ChannelSignalConnection = 0;

					axAICtrl.SetValueRange(i, System.Convert.ToDouble(lowBound.Text), 
						System.Convert.ToDouble(highBound.Text));
				}
				SetGainListView();
			}
			catch(Exception ee)
			{
				System.Windows.Forms.MessageBox.Show(ee.Message);
			}
	 	}

		private void On_ListViewGain_SelectedIndexChanged(object sender, System.EventArgs e)
		{

			// If a list is selected, update the settings.
			try
			{
				// SelectedIndexChanged also fires while a selection is being cleared, leaving no
				// selected index, and in that case nothing is read.
				if (listViewGain.SelectedIndices.Count > 0)
				{
					// Update Signal Connection
					axAICtrl.ChannelNow = listViewGain.SelectedIndices[0];
					if(axAICtrl.ChannelSignalConnection == 0)
					{
						radioDifferential.Checked = false;
						radioSingleEnded.Checked = true;
					}
					else
					{
						radioDifferential.Checked = true;
						radioSingleEnded.Checked = false;
					}

					// Update Range
					double	d_low, d_high;
					d_low = 0;
					d_high = 0;
					int param = 0;
					axAICtrl.GetValueRange(listViewGain.SelectedIndices[0], out d_low, out d_high, out param);

					lowBound.Text = System.Convert.ToString(System.Convert.ToSingle(d_low));
					highBound.Text = System.Convert.ToString(System.Convert.ToSingle(d_high));
				}
			}
			catch(Exception ee)
			{
				System.Windows.Forms.MessageBox.Show(ee.Message);
			}
		}

		private void On_BtnExit_Clicked(object sender, System.EventArgs e)
		{
			try
			{
				// Disposing the form also closes it.
				this.Dispose();
			}
			catch(Exception ee)
			{
				System.Windows.Forms.MessageBox.Show(ee.Message);
			}
		}

		private void On_LowBound_LostFocuse(object sender, System.EventArgs e)
		{
			try
			{
				// Both bounds are sent together whenever either box loses focus, so the control
				// always gets the pair currently shown.
				if (listViewGain.SelectedIndices.Count > 0)
				{
					axAICtrl.SetValueRange(listViewGain.SelectedIndices[0], System.Convert.ToDouble(lowBound.Text), 
						System.Convert.ToDouble(highBound.Text));

					SetGainListView();

				}
			}
			catch(Exception ee)
			{
				System.Windows.Forms.MessageBox.Show(ee.Message);
			}
		}

		private void On_HighBound_LostFocuse(object sender, System.EventArgs e)
		{
			try
			{
				if (listViewGain.SelectedIndices.Count > 0)
				{
					axAICtrl.SetValueRange(listViewGain.SelectedIndices[0], System.Convert.ToDouble(lowBound.Text), 
						System.Convert.ToDouble(highBound.Text));

					SetGainListView();
				}
			}
			catch(Exception ee)
			{
				System.Windows.Forms.MessageBox.Show(ee.Message);
			}
		}

		private void On_RadioSE_Clicked(object sender, System.EventArgs e)
		{
			try
			{
				if (listViewGain.SelectedIndices.Count > 0)
				{
					axAICtrl.ChannelNow = listViewGain.SelectedIndices[0];

					// Click is handled on both radio buttons, and each handler reads the Checked
					// state again instead of assuming which button is now on.
					if (radioSingleEnded.Checked)
						axAICtrl.ChannelSignalConnection = 0;
					else
						axAICtrl.ChannelSignalConnection = 1;

					SetGainListView();
				}
			}
			catch(Exception ee)
			{
				System.Windows.Forms.MessageBox.Show(ee.Message);
			}
		}

		private void On_RadioDIFF_Clicked(object sender, System.EventArgs e)
		{
			try
			{
				if (listViewGain.SelectedIndices.Count > 0)
				{
					axAICtrl.ChannelNow = listViewGain.SelectedIndices[0];

					if (radioDifferential.Checked)
						axAICtrl.ChannelSignalConnection = 1;
					else
						axAICtrl.ChannelSignalConnection = 0;

					SetGainListView();
				}
			}
			catch(Exception ee)
			{
				System.Windows.Forms.MessageBox.Show(ee.Message);
			}
		}
	}
}
