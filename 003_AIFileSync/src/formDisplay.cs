/*
 * Shows a file in a non-wrapping rich text box inside a small window with an Exit button. The
 * caller fills the box by calling LoadFile, and Exit closes the window.
 */
namespace AIFileSync
{
	using System;
	using System.ComponentModel;
	using System.Drawing;
  using System.Windows.Forms;

	public class formDisplay : System.Windows.Forms.Form
	{
		private System.Windows.Forms.Button btnExit;
		private System.Windows.Forms.RichTextBox richTextBox1;

		private System.ComponentModel.Container components = null;

		public formDisplay()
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
			this.btnExit = new System.Windows.Forms.Button();
			this.richTextBox1 = new System.Windows.Forms.RichTextBox();
			this.SuspendLayout();
			// 
			// btnExit
			// 
			this.btnExit.Location = new System.Drawing.Point(272, 8);
			this.btnExit.Name = "btnExit";
			this.btnExit.Size = new System.Drawing.Size(96, 24);
			this.btnExit.TabIndex = 0;
			this.btnExit.Text = "Exit";
			this.btnExit.Click += new System.EventHandler(this.On_BtnExit_Clicked);
			// 
			// richTextBox1
			// 
			this.richTextBox1.Location = new System.Drawing.Point(24, 40);
			this.richTextBox1.Name = "richTextBox1";
			this.richTextBox1.Size = new System.Drawing.Size(336, 464);
			this.richTextBox1.TabIndex = 1;
			this.richTextBox1.Text = "richTextBox1";
			this.richTextBox1.WordWrap = false;
			this.richTextBox1.TextChanged += new System.EventHandler(this.richTextBox1_TextChanged);
			// 
			// formDisplay
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.ClientSize = new System.Drawing.Size(384, 518);
			this.Controls.Add(this.richTextBox1);
			this.Controls.Add(this.btnExit);
			this.MaximizeBox = false;
			this.Name = "formDisplay";
			this.Text = "AI Data ";
			this.ResumeLayout(false);

		}
		#endregion

		/// <summary>
		/// Closing a modeless form also disposes it, so it cannot be shown again; a modal one is only
		/// hidden (under Mono, Dispose in its own modal loop left the caller disabled or waiting).
		/// </summary>
		private void On_BtnExit_Clicked(object sender, System.EventArgs e)
		{
			this.Close();
		}

    public void LoadFile(string filePath, RichTextBoxStreamType fileType)
    {
      // fileType tells RichTextBox.LoadFile whether to read the file as plain text or as RTF, and
      // any error from the load is passed straight back to the caller.
      this.richTextBox1.LoadFile(filePath, fileType);
    }

    private void richTextBox1_TextChanged(object sender, EventArgs e)
		{

		}
	}
}
