/*
 * Wizard step that collects a host text and a port, then hands them to a bot and moves on to the
 * next step. When Next is clicked, it checks that both fields are filled and that the port parses
 * as an integer. It then passes them to the last bot held by the StartUp singleton and swaps
 * itself for the prebuilt ucBot3 in its parent's control list.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using SteepValley.Windows;
namespace MSNBotUI
{
	public class ucBot2 : System.Windows.Forms.UserControl
	{
		private System.Windows.Forms.Button btnSuivant;
		private System.Windows.Forms.Label lblPort;
		private System.Windows.Forms.Label lblIP;
		
		private System.Resources.ResourceManager resources;
		SteepValley.Windows.Forms.XPTextBox txtPort;
		SteepValley.Windows.Forms.XPTextBox txtIP;
		SteepValley.Windows.Forms.ThemedControls.XPTaskPanel xpTaskPanel1;
		private System.Windows.Forms.Label lblInfo2;
		private System.Windows.Forms.Label lblInfo;
		private System.Windows.Forms.Label lblEtape;
		/// <summary>
		/// Shared application instance; the click handler reaches the bot list through its mb
		/// member.
		/// </summary>
		StartUp appli;
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		ucBot3 ucEtape3;
		public ucBot2()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();

			// The next step is built once here, so moving forward again reuses the same instance
			// and keeps its state.
			ucEtape3 = new ucBot3();
			appli = StartUp.getInstance();
			// Kept as a field because the click handler reads the warning texts from it.
			this.resources = new System.Resources.ResourceManager(typeof(ucBot2));
		}

		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing && (components != null) )
			{
				components.Dispose();
			}
			base.Dispose( disposing );
		}

		#region Component Designer generated code
		/// <summary> 
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(ucBot2));
			this.btnSuivant = new System.Windows.Forms.Button();
			this.lblPort = new System.Windows.Forms.Label();
			this.lblIP = new System.Windows.Forms.Label();
			this.txtPort = new SteepValley.Windows.Forms.XPTextBox();
			this.txtIP = new SteepValley.Windows.Forms.XPTextBox();
			this.xpTaskPanel1 = new SteepValley.Windows.Forms.ThemedControls.XPTaskPanel();
			this.lblInfo2 = new System.Windows.Forms.Label();
			this.lblInfo = new System.Windows.Forms.Label();
			this.lblEtape = new System.Windows.Forms.Label();
			this.xpTaskPanel1.SuspendLayout();
			this.SuspendLayout();
			// 
			// btnSuivant
			// 
			this.btnSuivant.AccessibleDescription = resources.GetString("btnSuivant.AccessibleDescription");
			this.btnSuivant.AccessibleName = resources.GetString("btnSuivant.AccessibleName");
			this.btnSuivant.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("btnSuivant.Anchor")));
			this.btnSuivant.BackColor = System.Drawing.SystemColors.Control;
			this.btnSuivant.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("btnSuivant.BackgroundImage")));
			this.btnSuivant.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("btnSuivant.Dock")));
			this.btnSuivant.Enabled = ((bool)(resources.GetObject("btnSuivant.Enabled")));
			this.btnSuivant.FlatStyle = ((System.Windows.Forms.FlatStyle)(resources.GetObject("btnSuivant.FlatStyle")));
			this.btnSuivant.Font = ((System.Drawing.Font)(resources.GetObject("btnSuivant.Font")));
			this.btnSuivant.Image = ((System.Drawing.Image)(resources.GetObject("btnSuivant.Image")));
			this.btnSuivant.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("btnSuivant.ImageAlign")));
			this.btnSuivant.ImageIndex = ((int)(resources.GetObject("btnSuivant.ImageIndex")));
			this.btnSuivant.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("btnSuivant.ImeMode")));
			this.btnSuivant.Location = ((System.Drawing.Point)(resources.GetObject("btnSuivant.Location")));
			this.btnSuivant.Name = "btnSuivant";
			this.btnSuivant.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("btnSuivant.RightToLeft")));
			this.btnSuivant.Size = ((System.Drawing.Size)(resources.GetObject("btnSuivant.Size")));
			this.btnSuivant.TabIndex = ((int)(resources.GetObject("btnSuivant.TabIndex")));
			this.btnSuivant.Text = resources.GetString("btnSuivant.Text");
			this.btnSuivant.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("btnSuivant.TextAlign")));
			this.btnSuivant.Visible = ((bool)(resources.GetObject("btnSuivant.Visible")));
			this.btnSuivant.Click += new System.EventHandler(this.btnSuivant_Click);
			// 
			// lblPort
			// 
			this.lblPort.AccessibleDescription = resources.GetString("lblPort.AccessibleDescription");
			this.lblPort.AccessibleName = resources.GetString("lblPort.AccessibleName");
			this.lblPort.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("lblPort.Anchor")));
			this.lblPort.AutoSize = ((bool)(resources.GetObject("lblPort.AutoSize")));
			this.lblPort.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("lblPort.Dock")));
			this.lblPort.Enabled = ((bool)(resources.GetObject("lblPort.Enabled")));
			this.lblPort.Font = ((System.Drawing.Font)(resources.GetObject("lblPort.Font")));
			this.lblPort.ForeColor = System.Drawing.SystemColors.HighlightText;
			this.lblPort.Image = ((System.Drawing.Image)(resources.GetObject("lblPort.Image")));
			this.lblPort.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblPort.ImageAlign")));
			this.lblPort.ImageIndex = ((int)(resources.GetObject("lblPort.ImageIndex")));
			this.lblPort.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("lblPort.ImeMode")));
			this.lblPort.Location = ((System.Drawing.Point)(resources.GetObject("lblPort.Location")));
			this.lblPort.Name = "lblPort";
			this.lblPort.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("lblPort.RightToLeft")));
			this.lblPort.Size = ((System.Drawing.Size)(resources.GetObject("lblPort.Size")));
			this.lblPort.TabIndex = ((int)(resources.GetObject("lblPort.TabIndex")));
			this.lblPort.Text = resources.GetString("lblPort.Text");
			this.lblPort.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblPort.TextAlign")));
			this.lblPort.Visible = ((bool)(resources.GetObject("lblPort.Visible")));
			// 
			// lblIP
			// 
			this.lblIP.AccessibleDescription = resources.GetString("lblIP.AccessibleDescription");
			this.lblIP.AccessibleName = resources.GetString("lblIP.AccessibleName");
			this.lblIP.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("lblIP.Anchor")));
			this.lblIP.AutoSize = ((bool)(resources.GetObject("lblIP.AutoSize")));
			this.lblIP.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("lblIP.Dock")));
			this.lblIP.Enabled = ((bool)(resources.GetObject("lblIP.Enabled")));
			this.lblIP.Font = ((System.Drawing.Font)(resources.GetObject("lblIP.Font")));
			this.lblIP.ForeColor = System.Drawing.SystemColors.HighlightText;
			this.lblIP.Image = ((System.Drawing.Image)(resources.GetObject("lblIP.Image")));
			this.lblIP.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblIP.ImageAlign")));
			this.lblIP.ImageIndex = ((int)(resources.GetObject("lblIP.ImageIndex")));
			this.lblIP.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("lblIP.ImeMode")));
			this.lblIP.Location = ((System.Drawing.Point)(resources.GetObject("lblIP.Location")));
			this.lblIP.Name = "lblIP";
			this.lblIP.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("lblIP.RightToLeft")));
			this.lblIP.Size = ((System.Drawing.Size)(resources.GetObject("lblIP.Size")));
			this.lblIP.TabIndex = ((int)(resources.GetObject("lblIP.TabIndex")));
			this.lblIP.Text = resources.GetString("lblIP.Text");
			this.lblIP.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblIP.TextAlign")));
			this.lblIP.Visible = ((bool)(resources.GetObject("lblIP.Visible")));
			// 
			// txtPort
			// 
			this.txtPort.AccessibleDescription = resources.GetString("txtPort.AccessibleDescription");
			this.txtPort.AccessibleName = resources.GetString("txtPort.AccessibleName");
			this.txtPort.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("txtPort.Anchor")));
			this.txtPort.AutoScroll = ((bool)(resources.GetObject("txtPort.AutoScroll")));
			this.txtPort.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("txtPort.AutoScrollMargin")));
			this.txtPort.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("txtPort.AutoScrollMinSize")));
			this.txtPort.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("txtPort.BackgroundImage")));
			this.txtPort.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("txtPort.Dock")));
			this.txtPort.Enabled = ((bool)(resources.GetObject("txtPort.Enabled")));
			this.txtPort.Font = ((System.Drawing.Font)(resources.GetObject("txtPort.Font")));
			this.txtPort.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("txtPort.ImeMode")));
			this.txtPort.Location = ((System.Drawing.Point)(resources.GetObject("txtPort.Location")));
			this.txtPort.Name = "txtPort";
			this.txtPort.PasswortChar = ((char)(resources.GetObject("txtPort.PasswortChar")));
			this.txtPort.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("txtPort.RightToLeft")));
			this.txtPort.Size = ((System.Drawing.Size)(resources.GetObject("txtPort.Size")));
			this.txtPort.TabIndex = ((int)(resources.GetObject("txtPort.TabIndex")));
			this.txtPort.Text = resources.GetString("txtPort.Text");
			this.txtPort.Visible = ((bool)(resources.GetObject("txtPort.Visible")));
			// 
			// txtIP
			// 
			this.txtIP.AccessibleDescription = resources.GetString("txtIP.AccessibleDescription");
			this.txtIP.AccessibleName = resources.GetString("txtIP.AccessibleName");
			this.txtIP.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("txtIP.Anchor")));
			this.txtIP.AutoScroll = ((bool)(resources.GetObject("txtIP.AutoScroll")));
			this.txtIP.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("txtIP.AutoScrollMargin")));
			this.txtIP.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("txtIP.AutoScrollMinSize")));
			this.txtIP.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("txtIP.BackgroundImage")));
			this.txtIP.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("txtIP.Dock")));
			this.txtIP.Enabled = ((bool)(resources.GetObject("txtIP.Enabled")));
			this.txtIP.Font = ((System.Drawing.Font)(resources.GetObject("txtIP.Font")));
			this.txtIP.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("txtIP.ImeMode")));
			this.txtIP.Location = ((System.Drawing.Point)(resources.GetObject("txtIP.Location")));
			this.txtIP.Name = "txtIP";
			this.txtIP.PasswortChar = ((char)(resources.GetObject("txtIP.PasswortChar")));
			this.txtIP.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("txtIP.RightToLeft")));
			this.txtIP.Size = ((System.Drawing.Size)(resources.GetObject("txtIP.Size")));
			this.txtIP.TabIndex = ((int)(resources.GetObject("txtIP.TabIndex")));
			this.txtIP.Text = resources.GetString("txtIP.Text");
			this.txtIP.Visible = ((bool)(resources.GetObject("txtIP.Visible")));
			// 
			// xpTaskPanel1
			// 
			this.xpTaskPanel1.AccessibleDescription = resources.GetString("xpTaskPanel1.AccessibleDescription");
			this.xpTaskPanel1.AccessibleName = resources.GetString("xpTaskPanel1.AccessibleName");
			this.xpTaskPanel1.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("xpTaskPanel1.Anchor")));
			this.xpTaskPanel1.AutoScroll = ((bool)(resources.GetObject("xpTaskPanel1.AutoScroll")));
			this.xpTaskPanel1.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("xpTaskPanel1.AutoScrollMargin")));
			this.xpTaskPanel1.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("xpTaskPanel1.AutoScrollMinSize")));
			this.xpTaskPanel1.BackColor = System.Drawing.Color.Transparent;
			this.xpTaskPanel1.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("xpTaskPanel1.BackgroundImage")));
			this.xpTaskPanel1.Controls.Add(this.lblInfo2);
			this.xpTaskPanel1.Controls.Add(this.lblInfo);
			this.xpTaskPanel1.Controls.Add(this.lblEtape);
			this.xpTaskPanel1.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("xpTaskPanel1.Dock")));
			this.xpTaskPanel1.DockPadding.Bottom = 8;
			this.xpTaskPanel1.DockPadding.Left = 8;
			this.xpTaskPanel1.DockPadding.Right = 8;
			this.xpTaskPanel1.Enabled = ((bool)(resources.GetObject("xpTaskPanel1.Enabled")));
			this.xpTaskPanel1.Font = ((System.Drawing.Font)(resources.GetObject("xpTaskPanel1.Font")));
			this.xpTaskPanel1.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("xpTaskPanel1.ImeMode")));
			this.xpTaskPanel1.Location = ((System.Drawing.Point)(resources.GetObject("xpTaskPanel1.Location")));
			this.xpTaskPanel1.Name = "xpTaskPanel1";
			this.xpTaskPanel1.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("xpTaskPanel1.RightToLeft")));
			this.xpTaskPanel1.Size = ((System.Drawing.Size)(resources.GetObject("xpTaskPanel1.Size")));
			this.xpTaskPanel1.TabIndex = ((int)(resources.GetObject("xpTaskPanel1.TabIndex")));
			this.xpTaskPanel1.Text = resources.GetString("xpTaskPanel1.Text");
			this.xpTaskPanel1.ThemeFormat.BottomColor = System.Drawing.Color.FromArgb(((System.Byte)(40)), ((System.Byte)(91)), ((System.Byte)(197)));
			this.xpTaskPanel1.ThemeFormat.TopColor = System.Drawing.Color.FromArgb(((System.Byte)(82)), ((System.Byte)(130)), ((System.Byte)(210)));
			this.xpTaskPanel1.Visible = ((bool)(resources.GetObject("xpTaskPanel1.Visible")));
			// 
			// lblInfo2
			// 
			this.lblInfo2.AccessibleDescription = resources.GetString("lblInfo2.AccessibleDescription");
			this.lblInfo2.AccessibleName = resources.GetString("lblInfo2.AccessibleName");
			this.lblInfo2.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("lblInfo2.Anchor")));
			this.lblInfo2.AutoSize = ((bool)(resources.GetObject("lblInfo2.AutoSize")));
			this.lblInfo2.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("lblInfo2.Dock")));
			this.lblInfo2.Enabled = ((bool)(resources.GetObject("lblInfo2.Enabled")));
			this.lblInfo2.Font = ((System.Drawing.Font)(resources.GetObject("lblInfo2.Font")));
			this.lblInfo2.ForeColor = System.Drawing.SystemColors.HighlightText;
			this.lblInfo2.Image = ((System.Drawing.Image)(resources.GetObject("lblInfo2.Image")));
			this.lblInfo2.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblInfo2.ImageAlign")));
			this.lblInfo2.ImageIndex = ((int)(resources.GetObject("lblInfo2.ImageIndex")));
			this.lblInfo2.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("lblInfo2.ImeMode")));
			this.lblInfo2.Location = ((System.Drawing.Point)(resources.GetObject("lblInfo2.Location")));
			this.lblInfo2.Name = "lblInfo2";
			this.lblInfo2.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("lblInfo2.RightToLeft")));
			this.lblInfo2.Size = ((System.Drawing.Size)(resources.GetObject("lblInfo2.Size")));
			this.lblInfo2.TabIndex = ((int)(resources.GetObject("lblInfo2.TabIndex")));
			this.lblInfo2.Text = resources.GetString("lblInfo2.Text");
			this.lblInfo2.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblInfo2.TextAlign")));
			this.lblInfo2.Visible = ((bool)(resources.GetObject("lblInfo2.Visible")));
			// 
			// lblInfo
			// 
			this.lblInfo.AccessibleDescription = resources.GetString("lblInfo.AccessibleDescription");
			this.lblInfo.AccessibleName = resources.GetString("lblInfo.AccessibleName");
			this.lblInfo.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("lblInfo.Anchor")));
			this.lblInfo.AutoSize = ((bool)(resources.GetObject("lblInfo.AutoSize")));
			this.lblInfo.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("lblInfo.Dock")));
			this.lblInfo.Enabled = ((bool)(resources.GetObject("lblInfo.Enabled")));
			this.lblInfo.Font = ((System.Drawing.Font)(resources.GetObject("lblInfo.Font")));
			this.lblInfo.ForeColor = System.Drawing.SystemColors.HighlightText;
			this.lblInfo.Image = ((System.Drawing.Image)(resources.GetObject("lblInfo.Image")));
			this.lblInfo.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblInfo.ImageAlign")));
			this.lblInfo.ImageIndex = ((int)(resources.GetObject("lblInfo.ImageIndex")));
			this.lblInfo.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("lblInfo.ImeMode")));
			this.lblInfo.Location = ((System.Drawing.Point)(resources.GetObject("lblInfo.Location")));
			this.lblInfo.Name = "lblInfo";
			this.lblInfo.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("lblInfo.RightToLeft")));
			this.lblInfo.Size = ((System.Drawing.Size)(resources.GetObject("lblInfo.Size")));
			this.lblInfo.TabIndex = ((int)(resources.GetObject("lblInfo.TabIndex")));
			this.lblInfo.Text = resources.GetString("lblInfo.Text");
			this.lblInfo.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblInfo.TextAlign")));
			this.lblInfo.Visible = ((bool)(resources.GetObject("lblInfo.Visible")));
			// 
			// lblEtape
			// 
			this.lblEtape.AccessibleDescription = resources.GetString("lblEtape.AccessibleDescription");
			this.lblEtape.AccessibleName = resources.GetString("lblEtape.AccessibleName");
			this.lblEtape.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("lblEtape.Anchor")));
			this.lblEtape.AutoSize = ((bool)(resources.GetObject("lblEtape.AutoSize")));
			this.lblEtape.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("lblEtape.Dock")));
			this.lblEtape.Enabled = ((bool)(resources.GetObject("lblEtape.Enabled")));
			this.lblEtape.Font = ((System.Drawing.Font)(resources.GetObject("lblEtape.Font")));
			this.lblEtape.ForeColor = System.Drawing.SystemColors.HighlightText;
			this.lblEtape.Image = ((System.Drawing.Image)(resources.GetObject("lblEtape.Image")));
			this.lblEtape.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblEtape.ImageAlign")));
			this.lblEtape.ImageIndex = ((int)(resources.GetObject("lblEtape.ImageIndex")));
			this.lblEtape.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("lblEtape.ImeMode")));
			this.lblEtape.Location = ((System.Drawing.Point)(resources.GetObject("lblEtape.Location")));
			this.lblEtape.Name = "lblEtape";
			this.lblEtape.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("lblEtape.RightToLeft")));
			this.lblEtape.Size = ((System.Drawing.Size)(resources.GetObject("lblEtape.Size")));
			this.lblEtape.TabIndex = ((int)(resources.GetObject("lblEtape.TabIndex")));
			this.lblEtape.Text = resources.GetString("lblEtape.Text");
			this.lblEtape.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblEtape.TextAlign")));
			this.lblEtape.Visible = ((bool)(resources.GetObject("lblEtape.Visible")));
			// 
			// ucBot2
			// 
			this.AccessibleDescription = resources.GetString("$this.AccessibleDescription");
			this.AccessibleName = resources.GetString("$this.AccessibleName");
			this.AutoScroll = ((bool)(resources.GetObject("$this.AutoScroll")));
			this.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("$this.AutoScrollMargin")));
			this.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("$this.AutoScrollMinSize")));
			this.BackColor = System.Drawing.SystemColors.InactiveCaption;
			this.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("$this.BackgroundImage")));
			this.Controls.Add(this.xpTaskPanel1);
			this.Controls.Add(this.btnSuivant);
			this.Controls.Add(this.lblPort);
			this.Controls.Add(this.lblIP);
			this.Controls.Add(this.txtPort);
			this.Controls.Add(this.txtIP);
			this.Enabled = ((bool)(resources.GetObject("$this.Enabled")));
			this.Font = ((System.Drawing.Font)(resources.GetObject("$this.Font")));
			this.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("$this.ImeMode")));
			this.Location = ((System.Drawing.Point)(resources.GetObject("$this.Location")));
			this.Name = "ucBot2";
			this.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("$this.RightToLeft")));
			this.Size = ((System.Drawing.Size)(resources.GetObject("$this.Size")));
			this.xpTaskPanel1.ResumeLayout(false);
			this.ResumeLayout(false);

		}
		#endregion

		private void btnSuivant_Click(object sender, System.EventArgs e)
		{
			int port;
			// Emptiness is checked first, so a blank port shows the fields warning rather than the
			// port one. Whitespace-only text is not "" and passes this test.
			if(txtIP.Text=="" || txtPort.Text=="")
				MessageBox.Show(resources.GetString("msgBoxFields.Text"),resources.GetString("msgBoxFields.Title"),MessageBoxButtons.OK, MessageBoxIcon.Warning);
			else if(!int.TryParse(txtPort.Text,out port))
				MessageBox.Show(resources.GetString("msgBoxPort.Text"),resources.GetString("msgBoxPort.Title"),MessageBoxButtons.OK, MessageBoxIcon.Warning);
			else
			{
				msnbot.msnbotapp.msnbot.bot bot = appli.mb.getLastBot();
				bot.setConnection(txtIP.Text,port);
				Control parent = this.Parent;
				// Removes the control at index 0 on the assumption that it is this step; it only
				// works while this control is the parent's first child.
				parent.Controls.RemoveAt(0);
				// The same ucEtape3 instance is added each time, so a repeated Next shows the step
				// with its earlier state.
				parent.Controls.Add(ucEtape3);
			}
			
		}
	}
}
