/*
 * Edits each analog-input channel's signal connection (single-ended or differential) and voltage
 * range on a control passed in through RangeDialog_Init. RangeDialog_Init must run before the form
 * loads, because every handler uses AdvAI1. On load, one list row is built per channel, and
 * SetGainListView then rewrites each row's logical name, connection and range from the control.
 * Selecting a row copies that channel's settings into the radio buttons and bound boxes. Clicking
 * a radio button or leaving a bound box writes back to the selected channel, and All Same pushes
 * the current values to every row. Control or number-parsing errors are shown in a message box.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

namespace AIGraph
{
    public class RangeDialog : System.Windows.Forms.Form
    {
        private System.Windows.Forms.ListView lstViewGain;
        private System.Windows.Forms.Button cmdAllSame;
        private System.Windows.Forms.ColumnHeader columnHeaderChan;
        private System.Windows.Forms.ColumnHeader columnHeaderChanLogical;
        private System.Windows.Forms.ColumnHeader columnHeaderSinalConnection;
        private System.Windows.Forms.ColumnHeader columnHeaderInputRange;
        private System.Windows.Forms.GroupBox GB1;
        private System.Windows.Forms.GroupBox GB2;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.Button OKButton;
        /// <summary>
        /// Not created in InitializeComponent, so it stays null until RangeDialog_Init assigns the
        /// caller's control.
        /// </summary>
        private AxPrineBex.AxAdvAI AdvAI1;
        private System.Windows.Forms.RadioButton optSingle;
        private System.Windows.Forms.RadioButton optDifferent;
        private System.Windows.Forms.TextBox txtHiBound;
        private System.Windows.Forms.TextBox txtLowBound;
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.Container components = null;

        public RangeDialog()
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
            this.lstViewGain = new System.Windows.Forms.ListView();
            this.columnHeaderChan = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderChanLogical = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderSinalConnection = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderInputRange = new System.Windows.Forms.ColumnHeader();
            this.cmdAllSame = new System.Windows.Forms.Button();
            this.GB1 = new System.Windows.Forms.GroupBox();
            this.optDifferent = new System.Windows.Forms.RadioButton();
            this.optSingle = new System.Windows.Forms.RadioButton();
            this.GB2 = new System.Windows.Forms.GroupBox();
            this.txtLowBound = new System.Windows.Forms.TextBox();
            this.txtHiBound = new System.Windows.Forms.TextBox();
            this.label4 = new System.Windows.Forms.Label();
            this.label3 = new System.Windows.Forms.Label();
            this.label2 = new System.Windows.Forms.Label();
            this.label1 = new System.Windows.Forms.Label();
            this.OKButton = new System.Windows.Forms.Button();
            this.GB1.SuspendLayout();
            this.GB2.SuspendLayout();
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
            this.lstViewGain.Location = new System.Drawing.Point(8, 8);
            this.lstViewGain.MultiSelect = false;
            this.lstViewGain.Name = "lstViewGain";
            this.lstViewGain.Size = new System.Drawing.Size(280, 248);
            this.lstViewGain.TabIndex = 0;
            this.lstViewGain.View = System.Windows.Forms.View.Details;
            this.lstViewGain.SelectedIndexChanged += new System.EventHandler(this.lstViewGain_SelectedIndexChanged);
            // 
            // columnHeaderChan
            // 
            this.columnHeaderChan.Text = "Channel";
            this.columnHeaderChan.Width = 53;
            // 
            // columnHeaderChanLogical
            // 
            this.columnHeaderChanLogical.Text = "Channel Logical";
            this.columnHeaderChanLogical.Width = 86;
            // 
            // columnHeaderSinalConnection
            // 
            this.columnHeaderSinalConnection.Text = "Sinal Connection";
            this.columnHeaderSinalConnection.Width = 82;
            // 
            // columnHeaderInputRange
            // 
            this.columnHeaderInputRange.Text = "Input Range";
            this.columnHeaderInputRange.Width = 89;
            // 
            // cmdAllSame
            // 
            this.cmdAllSame.Location = new System.Drawing.Point(328, 8);
            this.cmdAllSame.Name = "cmdAllSame";
            this.cmdAllSame.Size = new System.Drawing.Size(72, 24);
            this.cmdAllSame.TabIndex = 1;
            this.cmdAllSame.Text = "All Same";
            this.cmdAllSame.Click += new System.EventHandler(this.cmdAllSame_Click);
            // 
            // GB1
            // 
            this.GB1.Controls.Add(this.optDifferent);
            this.GB1.Controls.Add(this.optSingle);
            this.GB1.Location = new System.Drawing.Point(296, 40);
            this.GB1.Name = "GB1";
            this.GB1.Size = new System.Drawing.Size(128, 88);
            this.GB1.TabIndex = 2;
            this.GB1.TabStop = false;
            this.GB1.Text = "Signal Connection";
            // 
            // optDifferent
            // 
            this.optDifferent.Location = new System.Drawing.Point(24, 56);
            this.optDifferent.Name = "optDifferent";
            this.optDifferent.Size = new System.Drawing.Size(88, 24);
            this.optDifferent.TabIndex = 1;
            this.optDifferent.Text = "Differential";
            this.optDifferent.Click += new System.EventHandler(this.optDifferent_Click);
            // 
            // optSingle
            // 
            this.optSingle.Checked = true;
            this.optSingle.Location = new System.Drawing.Point(24, 24);
            this.optSingle.Name = "optSingle";
            this.optSingle.Size = new System.Drawing.Size(96, 24);
            this.optSingle.TabIndex = 0;
            this.optSingle.TabStop = true;
            this.optSingle.Text = "Single-Ended";
            this.optSingle.Click += new System.EventHandler(this.optSingle_Click);
            // 
            // GB2
            // 
            this.GB2.Controls.Add(this.txtLowBound);
            this.GB2.Controls.Add(this.txtHiBound);
            this.GB2.Controls.Add(this.label4);
            this.GB2.Controls.Add(this.label3);
            this.GB2.Controls.Add(this.label2);
            this.GB2.Controls.Add(this.label1);
            this.GB2.Location = new System.Drawing.Point(296, 136);
            this.GB2.Name = "GB2";
            this.GB2.Size = new System.Drawing.Size(128, 88);
            this.GB2.TabIndex = 3;
            this.GB2.TabStop = false;
            this.GB2.Text = "Input Range";
            // 
            // txtLowBound
            // 
            this.txtLowBound.Location = new System.Drawing.Point(56, 56);
            this.txtLowBound.Name = "txtLowBound";
            this.txtLowBound.Size = new System.Drawing.Size(40, 20);
            this.txtLowBound.TabIndex = 5;
            this.txtLowBound.Text = "0";
            this.txtLowBound.Leave += new System.EventHandler(this.txtLowBound_Leave);
            // 
            // txtHiBound
            // 
            this.txtHiBound.Location = new System.Drawing.Point(56, 24);
            this.txtHiBound.Name = "txtHiBound";
            this.txtHiBound.Size = new System.Drawing.Size(40, 20);
            this.txtHiBound.TabIndex = 4;
            this.txtHiBound.Text = "5";
            this.txtHiBound.Leave += new System.EventHandler(this.txtHiBound_Leave);
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Location = new System.Drawing.Point(96, 59);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(12, 16);
            this.label4.TabIndex = 3;
            this.label4.Text = "V";
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(96, 27);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(12, 16);
            this.label3.TabIndex = 2;
            this.label3.Text = "V";
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(24, 59);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(25, 16);
            this.label2.TabIndex = 1;
            this.label2.Text = "Low";
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(24, 27);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(28, 16);
            this.label1.TabIndex = 0;
            this.label1.Text = "High";
            // 
            // OKButton
            // 
            this.OKButton.Location = new System.Drawing.Point(328, 232);
            this.OKButton.Name = "OKButton";
            this.OKButton.Size = new System.Drawing.Size(72, 24);
            this.OKButton.TabIndex = 4;
            this.OKButton.Text = "Exit";
            this.OKButton.Click += new System.EventHandler(this.OKButton_Click);
            // 
            // RangeDialog
            // 
            this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
            this.ClientSize = new System.Drawing.Size(432, 262);
            this.Controls.Add(this.OKButton);
            this.Controls.Add(this.GB2);
            this.Controls.Add(this.GB1);
            this.Controls.Add(this.cmdAllSame);
            this.Controls.Add(this.lstViewGain);
            this.Name = "RangeDialog";
            this.Text = "Input Range";
            this.Load += new System.EventHandler(this.RangeDialog_Load);
            this.GB1.ResumeLayout(false);
            this.GB2.ResumeLayout(false);
            this.ResumeLayout(false);

        }
        #endregion

        /// <summary>
        /// ChannelNow is set before ChannelSignalConnection so the connection lands on row i, while
        /// SetValueRange takes the index directly. A non-numeric bound throws FormatException
        /// mid-loop; channels already handled keep their new settings.
        /// </summary>
        private void cmdAllSame_Click(object sender, System.EventArgs e)
        {
	        try {
		        for(int i=0;i<lstViewGain.Items.Count;i++)
                {
                    AdvAI1.ChannelNow = i;
			        if(optDifferent.Checked ){
				        AdvAI1.ChannelSignalConnection = 1; //AI_CHSGL_DIFFERENTIAL;
			        } else {
				        AdvAI1.ChannelSignalConnection = 0; //AI_CHSGL_SINGLE_ENDED;
			        }
                    
			        AdvAI1.SetValueRange(i,Convert.ToDouble(txtLowBound.Text),
				        Convert.ToDouble(txtHiBound.Text) );
		        }
                SetGainListView();
	        } catch (Exception ex){
		        MessageBox.Show(ex.Message,"Error");
	        }
        }

        /// <summary>
        /// Numbers logical channels with i2, starting at -1. A single-ended channel always advances
        /// it, and a differential one advances it only at even indices. For example, with channels
        /// 0 and 1 differential and 2 single-ended: i=0 gives 0, i=1 stays 0, i=2 gives 1, so a
        /// differential pair shares one logical name. Rows must already exist for all
        /// ChannelMaxNumber channels, as RangeDialog_Load builds them.
        /// </summary>
        private void SetGainListView()
        {
	        ListViewItem li;
	        double vHigh=0, vLow=0;
	        int lRange=0, i, i2=-1;
            for(i=0;i<AdvAI1.ChannelMaxNumber;i++)
            {
                AdvAI1.ChannelNow = i;
                li = lstViewGain.Items[i];
                if(AdvAI1.ChannelSignalConnection == 0)
                {
                    li.SubItems[2].Text = "Single-Ended";
                    i2++;
                }
                else
                {
                    li.SubItems[2].Text = "Differential";
                    if(i%2 == 0)
                        i2++;
                }
                li.SubItems[1].Text = "Channel" + Convert.ToString(i2);
                // The out values are unused here; the range column shows the control's
                // DataValueRange string read just after this call.
                AdvAI1.GetValueRange(i,out vLow,out vHigh,out lRange);
                li.SubItems[3].Text = AdvAI1.DataValueRange;
            }
        }

        /// <summary>
        /// The Exit button disposes the form, which closes it.
        /// </summary>
        private void OKButton_Click(object sender, System.EventArgs e)
        {
            this.Dispose();
        }

        /// <summary>
        /// Stores the caller's control reference for all later handlers; always returns true.
        /// </summary>
        public bool RangeDialog_Init(ref AxPrineBex.AxAdvAI control)
        {
            AdvAI1 = control;
            return true;
        }

        /// <summary>
        /// Does nothing without a selected row. SetGainListView runs afterwards because a
        /// connection change can shift the logical numbers of later rows.
        /// </summary>
        private void optSingle_Click(object sender, System.EventArgs e)
        {
	        try {
                if(lstViewGain.SelectedIndices.Count <=0)
                    return;
                AdvAI1.ChannelNow = lstViewGain.SelectedIndices[0];
		        if ( optSingle.Checked ){
			        AdvAI1.ChannelSignalConnection = 0; //AI_CHSGL_SINGLE_ENDED;
		        } else {
			        AdvAI1.ChannelSignalConnection = 1; //AI_CHSGL_DIFFERENTIAL;
		        }
		        SetGainListView();
	        } catch (Exception ex){
		        MessageBox.Show(ex.Message);
	        }
        }

        /// <summary>
        /// Both boxes are parsed on every leave, so low and high are always written as a pair. With
        /// no row selected, SelectedIndices[0] throws, and the message box reports it.
        /// </summary>
        private void txtLowBound_Leave(object sender, System.EventArgs e)
        {
	        try {
		        AdvAI1.SetValueRange(lstViewGain.SelectedIndices[0],Convert.ToDouble(txtLowBound.Text),
				        Convert.ToDouble(txtHiBound.Text) );
		        SetGainListView();
	        } catch (Exception ex){
		        MessageBox.Show(ex.Message);
	        }
        }

        /// <summary>
        /// Same write as txtLowBound_Leave, so editing either bound sends both values.
        /// </summary>
        private void txtHiBound_Leave(object sender, System.EventArgs e)
        {
	        try {
		        AdvAI1.SetValueRange(lstViewGain.SelectedIndices[0],Convert.ToDouble(txtLowBound.Text),
				        Convert.ToDouble(txtHiBound.Text) );
		        SetGainListView();
	        } catch (Exception ex){
		        MessageBox.Show(ex.Message);
	        }
        }

        private void optDifferent_Click(object sender, System.EventArgs e)
        {
	        try {
                if(lstViewGain.SelectedIndices.Count <=0)
                    return;
                AdvAI1.ChannelNow = lstViewGain.SelectedIndices[0];
                if ( optDifferent.Checked ){
			        AdvAI1.ChannelSignalConnection = 1; //AI_CHSGL_DIFFERENTIAL;
		        } else {
			        AdvAI1.ChannelSignalConnection = 0; //AI_CHSGL_SINGLE_ENDED;
		        }
		        SetGainListView();
	        } catch (Exception ex){
		        // If the control still reports single-ended after the failure, the radio buttons
		        // are reset to match it.
		        if ( AdvAI1.ChannelSignalConnection == 0 ){
			        optDifferent.Checked = false;
			        optSingle.Checked = true;
		        }
		        MessageBox.Show(ex.Message);
	        }
        }

        /// <summary>
        /// Also fires when the selection is cleared, which is why a zero count returns early.
        /// </summary>
        private void lstViewGain_SelectedIndexChanged(object sender, System.EventArgs e)
        {
	        try {
                if(lstViewGain.SelectedIndices.Count <=0)
                    return;
                AdvAI1.ChannelNow = lstViewGain.SelectedIndices[0];
                if(AdvAI1.ChannelSignalConnection == 0)
                {
                    optDifferent.Checked = false;
                    optSingle.Checked = true;
                }
                else
                {
                    optSingle.Checked = false;
                    optDifferent.Checked = true;
                }
                double high, low;
                int range;
                AdvAI1.GetValueRange(AdvAI1.ChannelNow, out low, out high, out range);
                txtLowBound.Text = Convert.ToString((float)low);
                txtHiBound.Text = Convert.ToString((float)high);
	        } catch (Exception ex){
		        MessageBox.Show(ex.Message);
	        }
        }

        /// <summary>
        /// Connection text starts as "Single-Ended" and the range as "low~highV", but
        /// SetGainListView overwrites both right away. Selecting item 0 raises
        /// SelectedIndexChanged, which fills the radio buttons and bound boxes. If ChannelMaxNumber
        /// is 0, Items[0] throws.
        /// </summary>
        private void RangeDialog_Load(object sender, System.EventArgs e)
        {
	        int i;
	        ListViewItem li;
	        double vHigh=0, vLow=0;
	        int lRange=0;
	
	        lstViewGain.Items.Clear();

	        for(i=0; i<AdvAI1.ChannelMaxNumber; i++){
		        // The item text fills column 0; the three SubItems.Add calls fill columns 1–3,
		        // which SetGainListView addresses as SubItems[1] to [3].
		        li = lstViewGain.Items.Add("Channel" + Convert.ToString(i));
		        li.SubItems.Add("Channel" + Convert.ToString(i));
                li.SubItems.Add("Single-Ended");

		        AdvAI1.GetValueRange(i,out vLow,out vHigh,out lRange);
                li.SubItems.Add(Convert.ToString((float)vLow)+"~"+
                                Convert.ToString((float)vHigh)+"V");
	        }

	        SetGainListView();

	        lstViewGain.Items[0].Focused = true;
	        lstViewGain.Items[0].Selected = true;
        }
    }
}
