/*
 * A Windows Forms user control edits the connection settings of the bot reached through the
 * Mediator: the auto-reconnect flag and the SOCKS and HTTP proxy host, port, user name and
 * password. When the control is entered, it copies the selected bot's values into the boxes and
 * sets which proxy controls are visible. The proxy check box and the type combo then drive
 * modifyProxy and the hide/show helpers, which pick the visible field groups and the diagram. The
 * validate button checks the visible ports, copies the fields back to the bot by type, and saves
 * through the StartUp singleton.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using System.Reflection;
using System.Resources;

using msnbot;
using msnbot.msnbotapp;
using static msnbot.msnbotapp.msnbot;

namespace MSNBotUI
{
	/// <summary>
	/// Shares the selected bot with the rest of the UI through med; every handler after Load reads
	/// or writes med.selectedBot directly.
	/// </summary>
	public class ucConnexion : System.Windows.Forms.UserControl
	{
		private System.Windows.Forms.Label lblTitre;
		private System.Windows.Forms.CheckBox cbReco;
		/// <summary>
		/// Null until setMediator runs; the Enter and validate handlers dereference it with no
		/// check.
		/// </summary>
		private Mediator med;
		/// <summary>
		/// Singleton from StartUp.getInstance, used only to reach mb.saveConfiguration and
		/// passLogin when saving.
		/// </summary>
		private StartUp appli;
		private SteepValley.Windows.Forms.XPTextBox txtProxyIP;
		private SteepValley.Windows.Forms.XPTextBox txtProxyPort;
		private System.Windows.Forms.CheckBox cbProxyEnable;
		private System.Windows.Forms.Label lblType;
		private System.Windows.Forms.Label lblIP;
		private System.Windows.Forms.Label lblPort;
		private System.Windows.Forms.ComboBox comboProxyType;
		private SteepValley.Windows.Forms.XPTextBox txtUserName;
		private System.Windows.Forms.Label lblUserName;
		private SteepValley.Windows.Forms.XPTextBox txtPass;
		private System.Windows.Forms.Label lblPass;
		private System.Windows.Forms.Button btnValider;
		private System.Windows.Forms.PictureBox pictureBox1;
		private SteepValley.Windows.Forms.XPLine xpLine;
		private SteepValley.Windows.Forms.XPTextBox txtHTTPProxyIP;
		private SteepValley.Windows.Forms.XPTextBox txtHTTPProxyPort;
		private System.Windows.Forms.Label lblHTTPIp;
		private System.Windows.Forms.Label lblHTTPPort;
		private SteepValley.Windows.Forms.XPTextBox txtHTTPProxyUserName;
		private System.Windows.Forms.Label lblHTTPUserName;
		private System.Windows.Forms.PictureBox pictureBox;
		private SteepValley.Windows.Forms.XPTextBox txtHTTPProxyPassword;
		private System.Windows.Forms.Label lblHTTPPassword;
		private System.Windows.Forms.Label lblProxy;
		private System.Windows.Forms.Label lblHTTPProxy;
		private SteepValley.Windows.Forms.XPLine xpLine1;
		/// <summary>
		/// Set in the constructor; InitializeComponent uses its own local manager of the same name,
		/// so handlers use this field for message box texts and tooltips.
		/// </summary>
		private System.Resources.ResourceManager resources;
		/// <summary>
		/// Built on components, so Dispose releases it along with the container.
		/// </summary>
		private System.Windows.Forms.ToolTip toolTip;
		private System.ComponentModel.IContainer components;

        /// <summary>
        /// InitializeComponent must run first so every child control exists before any handler can
        /// fire.
        /// </summary>
        public ucConnexion()
        {
            InitializeComponent();
            // Kept for the validate handler, which saves through this instance.
            appli = StartUp.getInstance();
            resources = new ResourceManager(typeof(MSNBotUI.ucConnexion));
        }

        /// <summary>
        /// Must be called before the control first gets focus or the button is clicked, since both
        /// paths read med.selectedBot.
        /// </summary>
        public void setMediator(Mediator md) {
			med = md;
		}

		#region Component Designer generated code
		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// Managed components are released only on an explicit Dispose, not from a finalizer.
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}
		#endregion

		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(ucConnexion));
			this.lblTitre = new System.Windows.Forms.Label();
			this.cbReco = new System.Windows.Forms.CheckBox();
			this.comboProxyType = new System.Windows.Forms.ComboBox();
			this.txtProxyIP = new SteepValley.Windows.Forms.XPTextBox();
			this.txtProxyPort = new SteepValley.Windows.Forms.XPTextBox();
			this.cbProxyEnable = new System.Windows.Forms.CheckBox();
			this.lblType = new System.Windows.Forms.Label();
			this.lblIP = new System.Windows.Forms.Label();
			this.lblPort = new System.Windows.Forms.Label();
			this.txtUserName = new SteepValley.Windows.Forms.XPTextBox();
			this.lblUserName = new System.Windows.Forms.Label();
			this.txtPass = new SteepValley.Windows.Forms.XPTextBox();
			this.lblPass = new System.Windows.Forms.Label();
			this.btnValider = new System.Windows.Forms.Button();
			this.pictureBox1 = new System.Windows.Forms.PictureBox();
			this.xpLine = new SteepValley.Windows.Forms.XPLine();
			this.txtHTTPProxyIP = new SteepValley.Windows.Forms.XPTextBox();
			this.txtHTTPProxyPort = new SteepValley.Windows.Forms.XPTextBox();
			this.lblHTTPIp = new System.Windows.Forms.Label();
			this.lblHTTPPort = new System.Windows.Forms.Label();
			this.txtHTTPProxyUserName = new SteepValley.Windows.Forms.XPTextBox();
			this.lblHTTPUserName = new System.Windows.Forms.Label();
			this.pictureBox = new System.Windows.Forms.PictureBox();
			this.txtHTTPProxyPassword = new SteepValley.Windows.Forms.XPTextBox();
			this.lblHTTPPassword = new System.Windows.Forms.Label();
			this.lblProxy = new System.Windows.Forms.Label();
			this.lblHTTPProxy = new System.Windows.Forms.Label();
			this.xpLine1 = new SteepValley.Windows.Forms.XPLine();
			this.toolTip = new System.Windows.Forms.ToolTip(this.components);
			this.SuspendLayout();
			// 
			// lblTitre
			// 
			this.lblTitre.AccessibleDescription = ((string)(resources.GetObject("lblTitre.AccessibleDescription")));
			this.lblTitre.AccessibleName = ((string)(resources.GetObject("lblTitre.AccessibleName")));
			this.lblTitre.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("lblTitre.Anchor")));
			this.lblTitre.AutoSize = ((bool)(resources.GetObject("lblTitre.AutoSize")));
			this.lblTitre.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("lblTitre.Dock")));
			this.lblTitre.Enabled = ((bool)(resources.GetObject("lblTitre.Enabled")));
			this.lblTitre.Font = ((System.Drawing.Font)(resources.GetObject("lblTitre.Font")));
			this.lblTitre.ForeColor = System.Drawing.SystemColors.Highlight;
			this.lblTitre.Image = ((System.Drawing.Image)(resources.GetObject("lblTitre.Image")));
			this.lblTitre.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblTitre.ImageAlign")));
			this.lblTitre.ImageIndex = ((int)(resources.GetObject("lblTitre.ImageIndex")));
			this.lblTitre.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("lblTitre.ImeMode")));
			this.lblTitre.Location = ((System.Drawing.Point)(resources.GetObject("lblTitre.Location")));
			this.lblTitre.Name = "lblTitre";
			this.lblTitre.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("lblTitre.RightToLeft")));
			this.lblTitre.Size = ((System.Drawing.Size)(resources.GetObject("lblTitre.Size")));
			this.lblTitre.TabIndex = ((int)(resources.GetObject("lblTitre.TabIndex")));
			this.lblTitre.Text = resources.GetString("lblTitre.Text");
			this.lblTitre.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblTitre.TextAlign")));
			this.toolTip.SetToolTip(this.lblTitre, resources.GetString("lblTitre.ToolTip"));
			this.lblTitre.Visible = ((bool)(resources.GetObject("lblTitre.Visible")));
			// 
			// cbReco
			// 
			this.cbReco.AccessibleDescription = ((string)(resources.GetObject("cbReco.AccessibleDescription")));
			this.cbReco.AccessibleName = ((string)(resources.GetObject("cbReco.AccessibleName")));
			this.cbReco.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("cbReco.Anchor")));
			this.cbReco.Appearance = ((System.Windows.Forms.Appearance)(resources.GetObject("cbReco.Appearance")));
			this.cbReco.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("cbReco.BackgroundImage")));
			this.cbReco.CheckAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("cbReco.CheckAlign")));
			this.cbReco.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("cbReco.Dock")));
			this.cbReco.Enabled = ((bool)(resources.GetObject("cbReco.Enabled")));
			this.cbReco.FlatStyle = ((System.Windows.Forms.FlatStyle)(resources.GetObject("cbReco.FlatStyle")));
			this.cbReco.Font = ((System.Drawing.Font)(resources.GetObject("cbReco.Font")));
			this.cbReco.Image = ((System.Drawing.Image)(resources.GetObject("cbReco.Image")));
			this.cbReco.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("cbReco.ImageAlign")));
			this.cbReco.ImageIndex = ((int)(resources.GetObject("cbReco.ImageIndex")));
			this.cbReco.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("cbReco.ImeMode")));
			this.cbReco.Location = ((System.Drawing.Point)(resources.GetObject("cbReco.Location")));
			this.cbReco.Name = "cbReco";
			this.cbReco.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("cbReco.RightToLeft")));
			this.cbReco.Size = ((System.Drawing.Size)(resources.GetObject("cbReco.Size")));
			this.cbReco.TabIndex = ((int)(resources.GetObject("cbReco.TabIndex")));
			this.cbReco.Text = resources.GetString("cbReco.Text");
			this.cbReco.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("cbReco.TextAlign")));
			this.toolTip.SetToolTip(this.cbReco, resources.GetString("cbReco.ToolTip"));
			this.cbReco.Visible = ((bool)(resources.GetObject("cbReco.Visible")));
			// 
			// comboProxyType
			// 
			this.comboProxyType.AccessibleDescription = ((string)(resources.GetObject("comboProxyType.AccessibleDescription")));
			this.comboProxyType.AccessibleName = ((string)(resources.GetObject("comboProxyType.AccessibleName")));
			this.comboProxyType.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("comboProxyType.Anchor")));
			this.comboProxyType.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("comboProxyType.BackgroundImage")));
			this.comboProxyType.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("comboProxyType.Dock")));
			this.comboProxyType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboProxyType.Enabled = ((bool)(resources.GetObject("comboProxyType.Enabled")));
			this.comboProxyType.Font = ((System.Drawing.Font)(resources.GetObject("comboProxyType.Font")));
			this.comboProxyType.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("comboProxyType.ImeMode")));
			this.comboProxyType.IntegralHeight = ((bool)(resources.GetObject("comboProxyType.IntegralHeight")));
			this.comboProxyType.ItemHeight = ((int)(resources.GetObject("comboProxyType.ItemHeight")));
			this.comboProxyType.Location = ((System.Drawing.Point)(resources.GetObject("comboProxyType.Location")));
			this.comboProxyType.MaxDropDownItems = ((int)(resources.GetObject("comboProxyType.MaxDropDownItems")));
			this.comboProxyType.MaxLength = ((int)(resources.GetObject("comboProxyType.MaxLength")));
			this.comboProxyType.Name = "comboProxyType";
			this.comboProxyType.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("comboProxyType.RightToLeft")));
			this.comboProxyType.Size = ((System.Drawing.Size)(resources.GetObject("comboProxyType.Size")));
			this.comboProxyType.TabIndex = ((int)(resources.GetObject("comboProxyType.TabIndex")));
			this.comboProxyType.Text = resources.GetString("comboProxyType.Text");
			this.toolTip.SetToolTip(this.comboProxyType, resources.GetString("comboProxyType.ToolTip"));
			this.comboProxyType.Visible = ((bool)(resources.GetObject("comboProxyType.Visible")));
			this.comboProxyType.SelectedIndexChanged += new System.EventHandler(this.comboProxyType_SelectedIndexChanged);
			// 
			// txtProxyIP
			// 
			this.txtProxyIP.AccessibleDescription = ((string)(resources.GetObject("txtProxyIP.AccessibleDescription")));
			this.txtProxyIP.AccessibleName = ((string)(resources.GetObject("txtProxyIP.AccessibleName")));
			this.txtProxyIP.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("txtProxyIP.Anchor")));
			this.txtProxyIP.AutoScroll = ((bool)(resources.GetObject("txtProxyIP.AutoScroll")));
			this.txtProxyIP.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("txtProxyIP.AutoScrollMargin")));
			this.txtProxyIP.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("txtProxyIP.AutoScrollMinSize")));
			this.txtProxyIP.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("txtProxyIP.BackgroundImage")));
			this.txtProxyIP.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("txtProxyIP.Dock")));
			this.txtProxyIP.Enabled = ((bool)(resources.GetObject("txtProxyIP.Enabled")));
			this.txtProxyIP.Font = ((System.Drawing.Font)(resources.GetObject("txtProxyIP.Font")));
			this.txtProxyIP.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("txtProxyIP.ImeMode")));
			this.txtProxyIP.Location = ((System.Drawing.Point)(resources.GetObject("txtProxyIP.Location")));
			this.txtProxyIP.Name = "txtProxyIP";
			this.txtProxyIP.PasswortChar = ((char)(resources.GetObject("txtProxyIP.PasswortChar")));
			this.txtProxyIP.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("txtProxyIP.RightToLeft")));
			this.txtProxyIP.Size = ((System.Drawing.Size)(resources.GetObject("txtProxyIP.Size")));
			this.txtProxyIP.TabIndex = ((int)(resources.GetObject("txtProxyIP.TabIndex")));
			this.txtProxyIP.Text = resources.GetString("txtProxyIP.Text");
			this.toolTip.SetToolTip(this.txtProxyIP, resources.GetString("txtProxyIP.ToolTip"));
			this.txtProxyIP.Visible = ((bool)(resources.GetObject("txtProxyIP.Visible")));
			// 
			// txtProxyPort
			// 
			this.txtProxyPort.AccessibleDescription = ((string)(resources.GetObject("txtProxyPort.AccessibleDescription")));
			this.txtProxyPort.AccessibleName = ((string)(resources.GetObject("txtProxyPort.AccessibleName")));
			this.txtProxyPort.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("txtProxyPort.Anchor")));
			this.txtProxyPort.AutoScroll = ((bool)(resources.GetObject("txtProxyPort.AutoScroll")));
			this.txtProxyPort.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("txtProxyPort.AutoScrollMargin")));
			this.txtProxyPort.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("txtProxyPort.AutoScrollMinSize")));
			this.txtProxyPort.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("txtProxyPort.BackgroundImage")));
			this.txtProxyPort.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("txtProxyPort.Dock")));
			this.txtProxyPort.Enabled = ((bool)(resources.GetObject("txtProxyPort.Enabled")));
			this.txtProxyPort.Font = ((System.Drawing.Font)(resources.GetObject("txtProxyPort.Font")));
			this.txtProxyPort.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("txtProxyPort.ImeMode")));
			this.txtProxyPort.Location = ((System.Drawing.Point)(resources.GetObject("txtProxyPort.Location")));
			this.txtProxyPort.Name = "txtProxyPort";
			this.txtProxyPort.PasswortChar = ((char)(resources.GetObject("txtProxyPort.PasswortChar")));
			this.txtProxyPort.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("txtProxyPort.RightToLeft")));
			this.txtProxyPort.Size = ((System.Drawing.Size)(resources.GetObject("txtProxyPort.Size")));
			this.txtProxyPort.TabIndex = ((int)(resources.GetObject("txtProxyPort.TabIndex")));
			this.txtProxyPort.Text = resources.GetString("txtProxyPort.Text");
			this.toolTip.SetToolTip(this.txtProxyPort, resources.GetString("txtProxyPort.ToolTip"));
			this.txtProxyPort.Visible = ((bool)(resources.GetObject("txtProxyPort.Visible")));
			// 
			// cbProxyEnable
			// 
			this.cbProxyEnable.AccessibleDescription = ((string)(resources.GetObject("cbProxyEnable.AccessibleDescription")));
			this.cbProxyEnable.AccessibleName = ((string)(resources.GetObject("cbProxyEnable.AccessibleName")));
			this.cbProxyEnable.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("cbProxyEnable.Anchor")));
			this.cbProxyEnable.Appearance = ((System.Windows.Forms.Appearance)(resources.GetObject("cbProxyEnable.Appearance")));
			this.cbProxyEnable.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("cbProxyEnable.BackgroundImage")));
			this.cbProxyEnable.CheckAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("cbProxyEnable.CheckAlign")));
			this.cbProxyEnable.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("cbProxyEnable.Dock")));
			this.cbProxyEnable.Enabled = ((bool)(resources.GetObject("cbProxyEnable.Enabled")));
			this.cbProxyEnable.FlatStyle = ((System.Windows.Forms.FlatStyle)(resources.GetObject("cbProxyEnable.FlatStyle")));
			this.cbProxyEnable.Font = ((System.Drawing.Font)(resources.GetObject("cbProxyEnable.Font")));
			this.cbProxyEnable.Image = ((System.Drawing.Image)(resources.GetObject("cbProxyEnable.Image")));
			this.cbProxyEnable.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("cbProxyEnable.ImageAlign")));
			this.cbProxyEnable.ImageIndex = ((int)(resources.GetObject("cbProxyEnable.ImageIndex")));
			this.cbProxyEnable.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("cbProxyEnable.ImeMode")));
			this.cbProxyEnable.Location = ((System.Drawing.Point)(resources.GetObject("cbProxyEnable.Location")));
			this.cbProxyEnable.Name = "cbProxyEnable";
			this.cbProxyEnable.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("cbProxyEnable.RightToLeft")));
			this.cbProxyEnable.Size = ((System.Drawing.Size)(resources.GetObject("cbProxyEnable.Size")));
			this.cbProxyEnable.TabIndex = ((int)(resources.GetObject("cbProxyEnable.TabIndex")));
			this.cbProxyEnable.Text = resources.GetString("cbProxyEnable.Text");
			this.cbProxyEnable.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("cbProxyEnable.TextAlign")));
			this.toolTip.SetToolTip(this.cbProxyEnable, resources.GetString("cbProxyEnable.ToolTip"));
			this.cbProxyEnable.Visible = ((bool)(resources.GetObject("cbProxyEnable.Visible")));
			this.cbProxyEnable.CheckedChanged += new System.EventHandler(this.cbProxyEnable_CheckedChanged);
			// 
			// lblType
			// 
			this.lblType.AccessibleDescription = ((string)(resources.GetObject("lblType.AccessibleDescription")));
			this.lblType.AccessibleName = ((string)(resources.GetObject("lblType.AccessibleName")));
			this.lblType.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("lblType.Anchor")));
			this.lblType.AutoSize = ((bool)(resources.GetObject("lblType.AutoSize")));
			this.lblType.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("lblType.Dock")));
			this.lblType.Enabled = ((bool)(resources.GetObject("lblType.Enabled")));
			this.lblType.Font = ((System.Drawing.Font)(resources.GetObject("lblType.Font")));
			this.lblType.Image = ((System.Drawing.Image)(resources.GetObject("lblType.Image")));
			this.lblType.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblType.ImageAlign")));
			this.lblType.ImageIndex = ((int)(resources.GetObject("lblType.ImageIndex")));
			this.lblType.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("lblType.ImeMode")));
			this.lblType.Location = ((System.Drawing.Point)(resources.GetObject("lblType.Location")));
			this.lblType.Name = "lblType";
			this.lblType.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("lblType.RightToLeft")));
			this.lblType.Size = ((System.Drawing.Size)(resources.GetObject("lblType.Size")));
			this.lblType.TabIndex = ((int)(resources.GetObject("lblType.TabIndex")));
			this.lblType.Text = resources.GetString("lblType.Text");
			this.lblType.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblType.TextAlign")));
			this.toolTip.SetToolTip(this.lblType, resources.GetString("lblType.ToolTip"));
			this.lblType.Visible = ((bool)(resources.GetObject("lblType.Visible")));
			// 
			// lblIP
			// 
			this.lblIP.AccessibleDescription = ((string)(resources.GetObject("lblIP.AccessibleDescription")));
			this.lblIP.AccessibleName = ((string)(resources.GetObject("lblIP.AccessibleName")));
			this.lblIP.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("lblIP.Anchor")));
			this.lblIP.AutoSize = ((bool)(resources.GetObject("lblIP.AutoSize")));
			this.lblIP.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("lblIP.Dock")));
			this.lblIP.Enabled = ((bool)(resources.GetObject("lblIP.Enabled")));
			this.lblIP.Font = ((System.Drawing.Font)(resources.GetObject("lblIP.Font")));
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
			this.toolTip.SetToolTip(this.lblIP, resources.GetString("lblIP.ToolTip"));
			this.lblIP.Visible = ((bool)(resources.GetObject("lblIP.Visible")));
			// 
			// lblPort
			// 
			this.lblPort.AccessibleDescription = ((string)(resources.GetObject("lblPort.AccessibleDescription")));
			this.lblPort.AccessibleName = ((string)(resources.GetObject("lblPort.AccessibleName")));
			this.lblPort.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("lblPort.Anchor")));
			this.lblPort.AutoSize = ((bool)(resources.GetObject("lblPort.AutoSize")));
			this.lblPort.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("lblPort.Dock")));
			this.lblPort.Enabled = ((bool)(resources.GetObject("lblPort.Enabled")));
			this.lblPort.Font = ((System.Drawing.Font)(resources.GetObject("lblPort.Font")));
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
			this.toolTip.SetToolTip(this.lblPort, resources.GetString("lblPort.ToolTip"));
			this.lblPort.Visible = ((bool)(resources.GetObject("lblPort.Visible")));
			// 
			// txtUserName
			// 
			this.txtUserName.AccessibleDescription = ((string)(resources.GetObject("txtUserName.AccessibleDescription")));
			this.txtUserName.AccessibleName = ((string)(resources.GetObject("txtUserName.AccessibleName")));
			this.txtUserName.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("txtUserName.Anchor")));
			this.txtUserName.AutoScroll = ((bool)(resources.GetObject("txtUserName.AutoScroll")));
			this.txtUserName.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("txtUserName.AutoScrollMargin")));
			this.txtUserName.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("txtUserName.AutoScrollMinSize")));
			this.txtUserName.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("txtUserName.BackgroundImage")));
			this.txtUserName.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("txtUserName.Dock")));
			this.txtUserName.Enabled = ((bool)(resources.GetObject("txtUserName.Enabled")));
			this.txtUserName.Font = ((System.Drawing.Font)(resources.GetObject("txtUserName.Font")));
			this.txtUserName.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("txtUserName.ImeMode")));
			this.txtUserName.Location = ((System.Drawing.Point)(resources.GetObject("txtUserName.Location")));
			this.txtUserName.Name = "txtUserName";
			this.txtUserName.PasswortChar = ((char)(resources.GetObject("txtUserName.PasswortChar")));
			this.txtUserName.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("txtUserName.RightToLeft")));
			this.txtUserName.Size = ((System.Drawing.Size)(resources.GetObject("txtUserName.Size")));
			this.txtUserName.TabIndex = ((int)(resources.GetObject("txtUserName.TabIndex")));
			this.txtUserName.Text = resources.GetString("txtUserName.Text");
			this.toolTip.SetToolTip(this.txtUserName, resources.GetString("txtUserName.ToolTip"));
			this.txtUserName.Visible = ((bool)(resources.GetObject("txtUserName.Visible")));
			// 
			// lblUserName
			// 
			this.lblUserName.AccessibleDescription = ((string)(resources.GetObject("lblUserName.AccessibleDescription")));
			this.lblUserName.AccessibleName = ((string)(resources.GetObject("lblUserName.AccessibleName")));
			this.lblUserName.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("lblUserName.Anchor")));
			this.lblUserName.AutoSize = ((bool)(resources.GetObject("lblUserName.AutoSize")));
			this.lblUserName.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("lblUserName.Dock")));
			this.lblUserName.Enabled = ((bool)(resources.GetObject("lblUserName.Enabled")));
			this.lblUserName.Font = ((System.Drawing.Font)(resources.GetObject("lblUserName.Font")));
			this.lblUserName.Image = ((System.Drawing.Image)(resources.GetObject("lblUserName.Image")));
			this.lblUserName.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblUserName.ImageAlign")));
			this.lblUserName.ImageIndex = ((int)(resources.GetObject("lblUserName.ImageIndex")));
			this.lblUserName.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("lblUserName.ImeMode")));
			this.lblUserName.Location = ((System.Drawing.Point)(resources.GetObject("lblUserName.Location")));
			this.lblUserName.Name = "lblUserName";
			this.lblUserName.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("lblUserName.RightToLeft")));
			this.lblUserName.Size = ((System.Drawing.Size)(resources.GetObject("lblUserName.Size")));
			this.lblUserName.TabIndex = ((int)(resources.GetObject("lblUserName.TabIndex")));
			this.lblUserName.Text = resources.GetString("lblUserName.Text");
			this.lblUserName.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblUserName.TextAlign")));
			this.toolTip.SetToolTip(this.lblUserName, resources.GetString("lblUserName.ToolTip"));
			this.lblUserName.Visible = ((bool)(resources.GetObject("lblUserName.Visible")));
			// 
			// txtPass
			// 
			this.txtPass.AccessibleDescription = ((string)(resources.GetObject("txtPass.AccessibleDescription")));
			this.txtPass.AccessibleName = ((string)(resources.GetObject("txtPass.AccessibleName")));
			this.txtPass.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("txtPass.Anchor")));
			this.txtPass.AutoScroll = ((bool)(resources.GetObject("txtPass.AutoScroll")));
			this.txtPass.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("txtPass.AutoScrollMargin")));
			this.txtPass.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("txtPass.AutoScrollMinSize")));
			this.txtPass.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("txtPass.BackgroundImage")));
			this.txtPass.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("txtPass.Dock")));
			this.txtPass.Enabled = ((bool)(resources.GetObject("txtPass.Enabled")));
			this.txtPass.Font = ((System.Drawing.Font)(resources.GetObject("txtPass.Font")));
			this.txtPass.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("txtPass.ImeMode")));
			this.txtPass.Location = ((System.Drawing.Point)(resources.GetObject("txtPass.Location")));
			this.txtPass.Name = "txtPass";
			this.txtPass.PasswortChar = ((char)(resources.GetObject("txtPass.PasswortChar")));
			this.txtPass.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("txtPass.RightToLeft")));
			this.txtPass.Size = ((System.Drawing.Size)(resources.GetObject("txtPass.Size")));
			this.txtPass.TabIndex = ((int)(resources.GetObject("txtPass.TabIndex")));
			this.txtPass.Text = resources.GetString("txtPass.Text");
			this.toolTip.SetToolTip(this.txtPass, resources.GetString("txtPass.ToolTip"));
			this.txtPass.Visible = ((bool)(resources.GetObject("txtPass.Visible")));
			// 
			// lblPass
			// 
			this.lblPass.AccessibleDescription = ((string)(resources.GetObject("lblPass.AccessibleDescription")));
			this.lblPass.AccessibleName = ((string)(resources.GetObject("lblPass.AccessibleName")));
			this.lblPass.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("lblPass.Anchor")));
			this.lblPass.AutoSize = ((bool)(resources.GetObject("lblPass.AutoSize")));
			this.lblPass.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("lblPass.Dock")));
			this.lblPass.Enabled = ((bool)(resources.GetObject("lblPass.Enabled")));
			this.lblPass.Font = ((System.Drawing.Font)(resources.GetObject("lblPass.Font")));
			this.lblPass.Image = ((System.Drawing.Image)(resources.GetObject("lblPass.Image")));
			this.lblPass.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblPass.ImageAlign")));
			this.lblPass.ImageIndex = ((int)(resources.GetObject("lblPass.ImageIndex")));
			this.lblPass.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("lblPass.ImeMode")));
			this.lblPass.Location = ((System.Drawing.Point)(resources.GetObject("lblPass.Location")));
			this.lblPass.Name = "lblPass";
			this.lblPass.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("lblPass.RightToLeft")));
			this.lblPass.Size = ((System.Drawing.Size)(resources.GetObject("lblPass.Size")));
			this.lblPass.TabIndex = ((int)(resources.GetObject("lblPass.TabIndex")));
			this.lblPass.Text = resources.GetString("lblPass.Text");
			this.lblPass.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblPass.TextAlign")));
			this.toolTip.SetToolTip(this.lblPass, resources.GetString("lblPass.ToolTip"));
			this.lblPass.Visible = ((bool)(resources.GetObject("lblPass.Visible")));
			// 
			// btnValider
			// 
			this.btnValider.AccessibleDescription = ((string)(resources.GetObject("btnValider.AccessibleDescription")));
			this.btnValider.AccessibleName = ((string)(resources.GetObject("btnValider.AccessibleName")));
			this.btnValider.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("btnValider.Anchor")));
			this.btnValider.BackColor = System.Drawing.SystemColors.Control;
			this.btnValider.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("btnValider.BackgroundImage")));
			this.btnValider.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("btnValider.Dock")));
			this.btnValider.Enabled = ((bool)(resources.GetObject("btnValider.Enabled")));
			this.btnValider.FlatStyle = ((System.Windows.Forms.FlatStyle)(resources.GetObject("btnValider.FlatStyle")));
			this.btnValider.Font = ((System.Drawing.Font)(resources.GetObject("btnValider.Font")));
			this.btnValider.Image = ((System.Drawing.Image)(resources.GetObject("btnValider.Image")));
			this.btnValider.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("btnValider.ImageAlign")));
			this.btnValider.ImageIndex = ((int)(resources.GetObject("btnValider.ImageIndex")));
			this.btnValider.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("btnValider.ImeMode")));
			this.btnValider.Location = ((System.Drawing.Point)(resources.GetObject("btnValider.Location")));
			this.btnValider.Name = "btnValider";
			this.btnValider.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("btnValider.RightToLeft")));
			this.btnValider.Size = ((System.Drawing.Size)(resources.GetObject("btnValider.Size")));
			this.btnValider.TabIndex = ((int)(resources.GetObject("btnValider.TabIndex")));
			this.btnValider.Text = resources.GetString("btnValider.Text");
			this.btnValider.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("btnValider.TextAlign")));
			this.toolTip.SetToolTip(this.btnValider, resources.GetString("btnValider.ToolTip"));
			this.btnValider.Visible = ((bool)(resources.GetObject("btnValider.Visible")));
			this.btnValider.Click += new System.EventHandler(this.btnValider_Click);
			// 
			// pictureBox1
			// 
			this.pictureBox1.AccessibleDescription = ((string)(resources.GetObject("pictureBox1.AccessibleDescription")));
			this.pictureBox1.AccessibleName = ((string)(resources.GetObject("pictureBox1.AccessibleName")));
			this.pictureBox1.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("pictureBox1.Anchor")));
			this.pictureBox1.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("pictureBox1.BackgroundImage")));
			this.pictureBox1.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("pictureBox1.Dock")));
			this.pictureBox1.Enabled = ((bool)(resources.GetObject("pictureBox1.Enabled")));
			this.pictureBox1.Font = ((System.Drawing.Font)(resources.GetObject("pictureBox1.Font")));
			this.pictureBox1.Image = ((System.Drawing.Image)(resources.GetObject("pictureBox1.Image")));
			this.pictureBox1.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("pictureBox1.ImeMode")));
			this.pictureBox1.Location = ((System.Drawing.Point)(resources.GetObject("pictureBox1.Location")));
			this.pictureBox1.Name = "pictureBox1";
			this.pictureBox1.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("pictureBox1.RightToLeft")));
			this.pictureBox1.Size = ((System.Drawing.Size)(resources.GetObject("pictureBox1.Size")));
			this.pictureBox1.SizeMode = ((System.Windows.Forms.PictureBoxSizeMode)(resources.GetObject("pictureBox1.SizeMode")));
			this.pictureBox1.TabIndex = ((int)(resources.GetObject("pictureBox1.TabIndex")));
			this.pictureBox1.TabStop = false;
			this.pictureBox1.Text = resources.GetString("pictureBox1.Text");
			this.toolTip.SetToolTip(this.pictureBox1, resources.GetString("pictureBox1.ToolTip"));
			this.pictureBox1.Visible = ((bool)(resources.GetObject("pictureBox1.Visible")));
			// 
			// xpLine
			// 
			this.xpLine.AccessibleDescription = ((string)(resources.GetObject("xpLine.AccessibleDescription")));
			this.xpLine.AccessibleName = ((string)(resources.GetObject("xpLine.AccessibleName")));
			this.xpLine.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("xpLine.Anchor")));
			this.xpLine.AutoScroll = ((bool)(resources.GetObject("xpLine.AutoScroll")));
			this.xpLine.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("xpLine.AutoScrollMargin")));
			this.xpLine.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("xpLine.AutoScrollMinSize")));
			this.xpLine.BackColor = System.Drawing.SystemColors.ControlLightLight;
			this.xpLine.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("xpLine.BackgroundImage")));
			this.xpLine.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("xpLine.Dock")));
			this.xpLine.Enabled = ((bool)(resources.GetObject("xpLine.Enabled")));
			this.xpLine.Font = ((System.Drawing.Font)(resources.GetObject("xpLine.Font")));
			this.xpLine.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("xpLine.ImeMode")));
			this.xpLine.LineColor = System.Drawing.SystemColors.InactiveCaption;
			this.xpLine.Location = ((System.Drawing.Point)(resources.GetObject("xpLine.Location")));
			this.xpLine.Name = "xpLine";
			this.xpLine.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("xpLine.RightToLeft")));
			this.xpLine.Size = ((System.Drawing.Size)(resources.GetObject("xpLine.Size")));
			this.xpLine.TabIndex = ((int)(resources.GetObject("xpLine.TabIndex")));
			this.xpLine.TabStop = false;
			this.toolTip.SetToolTip(this.xpLine, resources.GetString("xpLine.ToolTip"));
			this.xpLine.Visible = ((bool)(resources.GetObject("xpLine.Visible")));
			// 
			// txtHTTPProxyIP
			// 
			this.txtHTTPProxyIP.AccessibleDescription = ((string)(resources.GetObject("txtHTTPProxyIP.AccessibleDescription")));
			this.txtHTTPProxyIP.AccessibleName = ((string)(resources.GetObject("txtHTTPProxyIP.AccessibleName")));
			this.txtHTTPProxyIP.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("txtHTTPProxyIP.Anchor")));
			this.txtHTTPProxyIP.AutoScroll = ((bool)(resources.GetObject("txtHTTPProxyIP.AutoScroll")));
			this.txtHTTPProxyIP.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("txtHTTPProxyIP.AutoScrollMargin")));
			this.txtHTTPProxyIP.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("txtHTTPProxyIP.AutoScrollMinSize")));
			this.txtHTTPProxyIP.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("txtHTTPProxyIP.BackgroundImage")));
			this.txtHTTPProxyIP.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("txtHTTPProxyIP.Dock")));
			this.txtHTTPProxyIP.Enabled = ((bool)(resources.GetObject("txtHTTPProxyIP.Enabled")));
			this.txtHTTPProxyIP.Font = ((System.Drawing.Font)(resources.GetObject("txtHTTPProxyIP.Font")));
			this.txtHTTPProxyIP.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("txtHTTPProxyIP.ImeMode")));
			this.txtHTTPProxyIP.Location = ((System.Drawing.Point)(resources.GetObject("txtHTTPProxyIP.Location")));
			this.txtHTTPProxyIP.Name = "txtHTTPProxyIP";
			this.txtHTTPProxyIP.PasswortChar = ((char)(resources.GetObject("txtHTTPProxyIP.PasswortChar")));
			this.txtHTTPProxyIP.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("txtHTTPProxyIP.RightToLeft")));
			this.txtHTTPProxyIP.Size = ((System.Drawing.Size)(resources.GetObject("txtHTTPProxyIP.Size")));
			this.txtHTTPProxyIP.TabIndex = ((int)(resources.GetObject("txtHTTPProxyIP.TabIndex")));
			this.txtHTTPProxyIP.Text = resources.GetString("txtHTTPProxyIP.Text");
			this.toolTip.SetToolTip(this.txtHTTPProxyIP, resources.GetString("txtHTTPProxyIP.ToolTip"));
			this.txtHTTPProxyIP.Visible = ((bool)(resources.GetObject("txtHTTPProxyIP.Visible")));
			// 
			// txtHTTPProxyPort
			// 
			this.txtHTTPProxyPort.AccessibleDescription = ((string)(resources.GetObject("txtHTTPProxyPort.AccessibleDescription")));
			this.txtHTTPProxyPort.AccessibleName = ((string)(resources.GetObject("txtHTTPProxyPort.AccessibleName")));
			this.txtHTTPProxyPort.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("txtHTTPProxyPort.Anchor")));
			this.txtHTTPProxyPort.AutoScroll = ((bool)(resources.GetObject("txtHTTPProxyPort.AutoScroll")));
			this.txtHTTPProxyPort.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("txtHTTPProxyPort.AutoScrollMargin")));
			this.txtHTTPProxyPort.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("txtHTTPProxyPort.AutoScrollMinSize")));
			this.txtHTTPProxyPort.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("txtHTTPProxyPort.BackgroundImage")));
			this.txtHTTPProxyPort.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("txtHTTPProxyPort.Dock")));
			this.txtHTTPProxyPort.Enabled = ((bool)(resources.GetObject("txtHTTPProxyPort.Enabled")));
			this.txtHTTPProxyPort.Font = ((System.Drawing.Font)(resources.GetObject("txtHTTPProxyPort.Font")));
			this.txtHTTPProxyPort.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("txtHTTPProxyPort.ImeMode")));
			this.txtHTTPProxyPort.Location = ((System.Drawing.Point)(resources.GetObject("txtHTTPProxyPort.Location")));
			this.txtHTTPProxyPort.Name = "txtHTTPProxyPort";
			this.txtHTTPProxyPort.PasswortChar = ((char)(resources.GetObject("txtHTTPProxyPort.PasswortChar")));
			this.txtHTTPProxyPort.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("txtHTTPProxyPort.RightToLeft")));
			this.txtHTTPProxyPort.Size = ((System.Drawing.Size)(resources.GetObject("txtHTTPProxyPort.Size")));
			this.txtHTTPProxyPort.TabIndex = ((int)(resources.GetObject("txtHTTPProxyPort.TabIndex")));
			this.txtHTTPProxyPort.Text = resources.GetString("txtHTTPProxyPort.Text");
			this.toolTip.SetToolTip(this.txtHTTPProxyPort, resources.GetString("txtHTTPProxyPort.ToolTip"));
			this.txtHTTPProxyPort.Visible = ((bool)(resources.GetObject("txtHTTPProxyPort.Visible")));
			// 
			// lblHTTPIp
			// 
			this.lblHTTPIp.AccessibleDescription = ((string)(resources.GetObject("lblHTTPIp.AccessibleDescription")));
			this.lblHTTPIp.AccessibleName = ((string)(resources.GetObject("lblHTTPIp.AccessibleName")));
			this.lblHTTPIp.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("lblHTTPIp.Anchor")));
			this.lblHTTPIp.AutoSize = ((bool)(resources.GetObject("lblHTTPIp.AutoSize")));
			this.lblHTTPIp.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("lblHTTPIp.Dock")));
			this.lblHTTPIp.Enabled = ((bool)(resources.GetObject("lblHTTPIp.Enabled")));
			this.lblHTTPIp.Font = ((System.Drawing.Font)(resources.GetObject("lblHTTPIp.Font")));
			this.lblHTTPIp.Image = ((System.Drawing.Image)(resources.GetObject("lblHTTPIp.Image")));
			this.lblHTTPIp.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblHTTPIp.ImageAlign")));
			this.lblHTTPIp.ImageIndex = ((int)(resources.GetObject("lblHTTPIp.ImageIndex")));
			this.lblHTTPIp.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("lblHTTPIp.ImeMode")));
			this.lblHTTPIp.Location = ((System.Drawing.Point)(resources.GetObject("lblHTTPIp.Location")));
			this.lblHTTPIp.Name = "lblHTTPIp";
			this.lblHTTPIp.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("lblHTTPIp.RightToLeft")));
			this.lblHTTPIp.Size = ((System.Drawing.Size)(resources.GetObject("lblHTTPIp.Size")));
			this.lblHTTPIp.TabIndex = ((int)(resources.GetObject("lblHTTPIp.TabIndex")));
			this.lblHTTPIp.Text = resources.GetString("lblHTTPIp.Text");
			this.lblHTTPIp.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblHTTPIp.TextAlign")));
			this.toolTip.SetToolTip(this.lblHTTPIp, resources.GetString("lblHTTPIp.ToolTip"));
			this.lblHTTPIp.Visible = ((bool)(resources.GetObject("lblHTTPIp.Visible")));
			// 
			// lblHTTPPort
			// 
			this.lblHTTPPort.AccessibleDescription = ((string)(resources.GetObject("lblHTTPPort.AccessibleDescription")));
			this.lblHTTPPort.AccessibleName = ((string)(resources.GetObject("lblHTTPPort.AccessibleName")));
			this.lblHTTPPort.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("lblHTTPPort.Anchor")));
			this.lblHTTPPort.AutoSize = ((bool)(resources.GetObject("lblHTTPPort.AutoSize")));
			this.lblHTTPPort.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("lblHTTPPort.Dock")));
			this.lblHTTPPort.Enabled = ((bool)(resources.GetObject("lblHTTPPort.Enabled")));
			this.lblHTTPPort.Font = ((System.Drawing.Font)(resources.GetObject("lblHTTPPort.Font")));
			this.lblHTTPPort.Image = ((System.Drawing.Image)(resources.GetObject("lblHTTPPort.Image")));
			this.lblHTTPPort.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblHTTPPort.ImageAlign")));
			this.lblHTTPPort.ImageIndex = ((int)(resources.GetObject("lblHTTPPort.ImageIndex")));
			this.lblHTTPPort.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("lblHTTPPort.ImeMode")));
			this.lblHTTPPort.Location = ((System.Drawing.Point)(resources.GetObject("lblHTTPPort.Location")));
			this.lblHTTPPort.Name = "lblHTTPPort";
			this.lblHTTPPort.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("lblHTTPPort.RightToLeft")));
			this.lblHTTPPort.Size = ((System.Drawing.Size)(resources.GetObject("lblHTTPPort.Size")));
			this.lblHTTPPort.TabIndex = ((int)(resources.GetObject("lblHTTPPort.TabIndex")));
			this.lblHTTPPort.Text = resources.GetString("lblHTTPPort.Text");
			this.lblHTTPPort.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblHTTPPort.TextAlign")));
			this.toolTip.SetToolTip(this.lblHTTPPort, resources.GetString("lblHTTPPort.ToolTip"));
			this.lblHTTPPort.Visible = ((bool)(resources.GetObject("lblHTTPPort.Visible")));
			// 
			// txtHTTPProxyUserName
			// 
			this.txtHTTPProxyUserName.AccessibleDescription = ((string)(resources.GetObject("txtHTTPProxyUserName.AccessibleDescription")));
			this.txtHTTPProxyUserName.AccessibleName = ((string)(resources.GetObject("txtHTTPProxyUserName.AccessibleName")));
			this.txtHTTPProxyUserName.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("txtHTTPProxyUserName.Anchor")));
			this.txtHTTPProxyUserName.AutoScroll = ((bool)(resources.GetObject("txtHTTPProxyUserName.AutoScroll")));
			this.txtHTTPProxyUserName.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("txtHTTPProxyUserName.AutoScrollMargin")));
			this.txtHTTPProxyUserName.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("txtHTTPProxyUserName.AutoScrollMinSize")));
			this.txtHTTPProxyUserName.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("txtHTTPProxyUserName.BackgroundImage")));
			this.txtHTTPProxyUserName.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("txtHTTPProxyUserName.Dock")));
			this.txtHTTPProxyUserName.Enabled = ((bool)(resources.GetObject("txtHTTPProxyUserName.Enabled")));
			this.txtHTTPProxyUserName.Font = ((System.Drawing.Font)(resources.GetObject("txtHTTPProxyUserName.Font")));
			this.txtHTTPProxyUserName.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("txtHTTPProxyUserName.ImeMode")));
			this.txtHTTPProxyUserName.Location = ((System.Drawing.Point)(resources.GetObject("txtHTTPProxyUserName.Location")));
			this.txtHTTPProxyUserName.Name = "txtHTTPProxyUserName";
			this.txtHTTPProxyUserName.PasswortChar = ((char)(resources.GetObject("txtHTTPProxyUserName.PasswortChar")));
			this.txtHTTPProxyUserName.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("txtHTTPProxyUserName.RightToLeft")));
			this.txtHTTPProxyUserName.Size = ((System.Drawing.Size)(resources.GetObject("txtHTTPProxyUserName.Size")));
			this.txtHTTPProxyUserName.TabIndex = ((int)(resources.GetObject("txtHTTPProxyUserName.TabIndex")));
			this.txtHTTPProxyUserName.Text = resources.GetString("txtHTTPProxyUserName.Text");
			this.toolTip.SetToolTip(this.txtHTTPProxyUserName, resources.GetString("txtHTTPProxyUserName.ToolTip"));
			this.txtHTTPProxyUserName.Visible = ((bool)(resources.GetObject("txtHTTPProxyUserName.Visible")));
			// 
			// lblHTTPUserName
			// 
			this.lblHTTPUserName.AccessibleDescription = ((string)(resources.GetObject("lblHTTPUserName.AccessibleDescription")));
			this.lblHTTPUserName.AccessibleName = ((string)(resources.GetObject("lblHTTPUserName.AccessibleName")));
			this.lblHTTPUserName.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("lblHTTPUserName.Anchor")));
			this.lblHTTPUserName.AutoSize = ((bool)(resources.GetObject("lblHTTPUserName.AutoSize")));
			this.lblHTTPUserName.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("lblHTTPUserName.Dock")));
			this.lblHTTPUserName.Enabled = ((bool)(resources.GetObject("lblHTTPUserName.Enabled")));
			this.lblHTTPUserName.Font = ((System.Drawing.Font)(resources.GetObject("lblHTTPUserName.Font")));
			this.lblHTTPUserName.Image = ((System.Drawing.Image)(resources.GetObject("lblHTTPUserName.Image")));
			this.lblHTTPUserName.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblHTTPUserName.ImageAlign")));
			this.lblHTTPUserName.ImageIndex = ((int)(resources.GetObject("lblHTTPUserName.ImageIndex")));
			this.lblHTTPUserName.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("lblHTTPUserName.ImeMode")));
			this.lblHTTPUserName.Location = ((System.Drawing.Point)(resources.GetObject("lblHTTPUserName.Location")));
			this.lblHTTPUserName.Name = "lblHTTPUserName";
			this.lblHTTPUserName.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("lblHTTPUserName.RightToLeft")));
			this.lblHTTPUserName.Size = ((System.Drawing.Size)(resources.GetObject("lblHTTPUserName.Size")));
			this.lblHTTPUserName.TabIndex = ((int)(resources.GetObject("lblHTTPUserName.TabIndex")));
			this.lblHTTPUserName.Text = resources.GetString("lblHTTPUserName.Text");
			this.lblHTTPUserName.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblHTTPUserName.TextAlign")));
			this.toolTip.SetToolTip(this.lblHTTPUserName, resources.GetString("lblHTTPUserName.ToolTip"));
			this.lblHTTPUserName.Visible = ((bool)(resources.GetObject("lblHTTPUserName.Visible")));
			// 
			// pictureBox
			// 
			this.pictureBox.AccessibleDescription = ((string)(resources.GetObject("pictureBox.AccessibleDescription")));
			this.pictureBox.AccessibleName = ((string)(resources.GetObject("pictureBox.AccessibleName")));
			this.pictureBox.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("pictureBox.Anchor")));
			this.pictureBox.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("pictureBox.BackgroundImage")));
			this.pictureBox.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("pictureBox.Dock")));
			this.pictureBox.Enabled = ((bool)(resources.GetObject("pictureBox.Enabled")));
			this.pictureBox.Font = ((System.Drawing.Font)(resources.GetObject("pictureBox.Font")));
			this.pictureBox.Image = ((System.Drawing.Image)(resources.GetObject("pictureBox.Image")));
			this.pictureBox.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("pictureBox.ImeMode")));
			this.pictureBox.Location = ((System.Drawing.Point)(resources.GetObject("pictureBox.Location")));
			this.pictureBox.Name = "pictureBox";
			this.pictureBox.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("pictureBox.RightToLeft")));
			this.pictureBox.Size = ((System.Drawing.Size)(resources.GetObject("pictureBox.Size")));
			this.pictureBox.SizeMode = ((System.Windows.Forms.PictureBoxSizeMode)(resources.GetObject("pictureBox.SizeMode")));
			this.pictureBox.TabIndex = ((int)(resources.GetObject("pictureBox.TabIndex")));
			this.pictureBox.TabStop = false;
			this.pictureBox.Text = resources.GetString("pictureBox.Text");
			this.toolTip.SetToolTip(this.pictureBox, resources.GetString("pictureBox.ToolTip"));
			this.pictureBox.Visible = ((bool)(resources.GetObject("pictureBox.Visible")));
			this.pictureBox.MouseHover += new System.EventHandler(this.pictureBox_MouseHover);
			// 
			// txtHTTPProxyPassword
			// 
			this.txtHTTPProxyPassword.AccessibleDescription = ((string)(resources.GetObject("txtHTTPProxyPassword.AccessibleDescription")));
			this.txtHTTPProxyPassword.AccessibleName = ((string)(resources.GetObject("txtHTTPProxyPassword.AccessibleName")));
			this.txtHTTPProxyPassword.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("txtHTTPProxyPassword.Anchor")));
			this.txtHTTPProxyPassword.AutoScroll = ((bool)(resources.GetObject("txtHTTPProxyPassword.AutoScroll")));
			this.txtHTTPProxyPassword.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("txtHTTPProxyPassword.AutoScrollMargin")));
			this.txtHTTPProxyPassword.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("txtHTTPProxyPassword.AutoScrollMinSize")));
			this.txtHTTPProxyPassword.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("txtHTTPProxyPassword.BackgroundImage")));
			this.txtHTTPProxyPassword.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("txtHTTPProxyPassword.Dock")));
			this.txtHTTPProxyPassword.Enabled = ((bool)(resources.GetObject("txtHTTPProxyPassword.Enabled")));
			this.txtHTTPProxyPassword.Font = ((System.Drawing.Font)(resources.GetObject("txtHTTPProxyPassword.Font")));
			this.txtHTTPProxyPassword.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("txtHTTPProxyPassword.ImeMode")));
			this.txtHTTPProxyPassword.Location = ((System.Drawing.Point)(resources.GetObject("txtHTTPProxyPassword.Location")));
			this.txtHTTPProxyPassword.Name = "txtHTTPProxyPassword";
			this.txtHTTPProxyPassword.PasswortChar = ((char)(resources.GetObject("txtHTTPProxyPassword.PasswortChar")));
			this.txtHTTPProxyPassword.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("txtHTTPProxyPassword.RightToLeft")));
			this.txtHTTPProxyPassword.Size = ((System.Drawing.Size)(resources.GetObject("txtHTTPProxyPassword.Size")));
			this.txtHTTPProxyPassword.TabIndex = ((int)(resources.GetObject("txtHTTPProxyPassword.TabIndex")));
			this.txtHTTPProxyPassword.Text = resources.GetString("txtHTTPProxyPassword.Text");
			this.toolTip.SetToolTip(this.txtHTTPProxyPassword, resources.GetString("txtHTTPProxyPassword.ToolTip"));
			this.txtHTTPProxyPassword.Visible = ((bool)(resources.GetObject("txtHTTPProxyPassword.Visible")));
			// 
			// lblHTTPPassword
			// 
			this.lblHTTPPassword.AccessibleDescription = ((string)(resources.GetObject("lblHTTPPassword.AccessibleDescription")));
			this.lblHTTPPassword.AccessibleName = ((string)(resources.GetObject("lblHTTPPassword.AccessibleName")));
			this.lblHTTPPassword.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("lblHTTPPassword.Anchor")));
			this.lblHTTPPassword.AutoSize = ((bool)(resources.GetObject("lblHTTPPassword.AutoSize")));
			this.lblHTTPPassword.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("lblHTTPPassword.Dock")));
			this.lblHTTPPassword.Enabled = ((bool)(resources.GetObject("lblHTTPPassword.Enabled")));
			this.lblHTTPPassword.Font = ((System.Drawing.Font)(resources.GetObject("lblHTTPPassword.Font")));
			this.lblHTTPPassword.Image = ((System.Drawing.Image)(resources.GetObject("lblHTTPPassword.Image")));
			this.lblHTTPPassword.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblHTTPPassword.ImageAlign")));
			this.lblHTTPPassword.ImageIndex = ((int)(resources.GetObject("lblHTTPPassword.ImageIndex")));
			this.lblHTTPPassword.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("lblHTTPPassword.ImeMode")));
			this.lblHTTPPassword.Location = ((System.Drawing.Point)(resources.GetObject("lblHTTPPassword.Location")));
			this.lblHTTPPassword.Name = "lblHTTPPassword";
			this.lblHTTPPassword.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("lblHTTPPassword.RightToLeft")));
			this.lblHTTPPassword.Size = ((System.Drawing.Size)(resources.GetObject("lblHTTPPassword.Size")));
			this.lblHTTPPassword.TabIndex = ((int)(resources.GetObject("lblHTTPPassword.TabIndex")));
			this.lblHTTPPassword.Text = resources.GetString("lblHTTPPassword.Text");
			this.lblHTTPPassword.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblHTTPPassword.TextAlign")));
			this.toolTip.SetToolTip(this.lblHTTPPassword, resources.GetString("lblHTTPPassword.ToolTip"));
			this.lblHTTPPassword.Visible = ((bool)(resources.GetObject("lblHTTPPassword.Visible")));
			// 
			// lblProxy
			// 
			this.lblProxy.AccessibleDescription = ((string)(resources.GetObject("lblProxy.AccessibleDescription")));
			this.lblProxy.AccessibleName = ((string)(resources.GetObject("lblProxy.AccessibleName")));
			this.lblProxy.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("lblProxy.Anchor")));
			this.lblProxy.AutoSize = ((bool)(resources.GetObject("lblProxy.AutoSize")));
			this.lblProxy.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("lblProxy.Dock")));
			this.lblProxy.Enabled = ((bool)(resources.GetObject("lblProxy.Enabled")));
			this.lblProxy.Font = ((System.Drawing.Font)(resources.GetObject("lblProxy.Font")));
			this.lblProxy.ForeColor = System.Drawing.SystemColors.Highlight;
			this.lblProxy.Image = ((System.Drawing.Image)(resources.GetObject("lblProxy.Image")));
			this.lblProxy.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblProxy.ImageAlign")));
			this.lblProxy.ImageIndex = ((int)(resources.GetObject("lblProxy.ImageIndex")));
			this.lblProxy.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("lblProxy.ImeMode")));
			this.lblProxy.Location = ((System.Drawing.Point)(resources.GetObject("lblProxy.Location")));
			this.lblProxy.Name = "lblProxy";
			this.lblProxy.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("lblProxy.RightToLeft")));
			this.lblProxy.Size = ((System.Drawing.Size)(resources.GetObject("lblProxy.Size")));
			this.lblProxy.TabIndex = ((int)(resources.GetObject("lblProxy.TabIndex")));
			this.lblProxy.Text = resources.GetString("lblProxy.Text");
			this.lblProxy.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblProxy.TextAlign")));
			this.toolTip.SetToolTip(this.lblProxy, resources.GetString("lblProxy.ToolTip"));
			this.lblProxy.Visible = ((bool)(resources.GetObject("lblProxy.Visible")));
			// 
			// lblHTTPProxy
			// 
			this.lblHTTPProxy.AccessibleDescription = ((string)(resources.GetObject("lblHTTPProxy.AccessibleDescription")));
			this.lblHTTPProxy.AccessibleName = ((string)(resources.GetObject("lblHTTPProxy.AccessibleName")));
			this.lblHTTPProxy.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("lblHTTPProxy.Anchor")));
			this.lblHTTPProxy.AutoSize = ((bool)(resources.GetObject("lblHTTPProxy.AutoSize")));
			this.lblHTTPProxy.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("lblHTTPProxy.Dock")));
			this.lblHTTPProxy.Enabled = ((bool)(resources.GetObject("lblHTTPProxy.Enabled")));
			this.lblHTTPProxy.Font = ((System.Drawing.Font)(resources.GetObject("lblHTTPProxy.Font")));
			this.lblHTTPProxy.ForeColor = System.Drawing.SystemColors.Highlight;
			this.lblHTTPProxy.Image = ((System.Drawing.Image)(resources.GetObject("lblHTTPProxy.Image")));
			this.lblHTTPProxy.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblHTTPProxy.ImageAlign")));
			this.lblHTTPProxy.ImageIndex = ((int)(resources.GetObject("lblHTTPProxy.ImageIndex")));
			this.lblHTTPProxy.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("lblHTTPProxy.ImeMode")));
			this.lblHTTPProxy.Location = ((System.Drawing.Point)(resources.GetObject("lblHTTPProxy.Location")));
			this.lblHTTPProxy.Name = "lblHTTPProxy";
			this.lblHTTPProxy.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("lblHTTPProxy.RightToLeft")));
			this.lblHTTPProxy.Size = ((System.Drawing.Size)(resources.GetObject("lblHTTPProxy.Size")));
			this.lblHTTPProxy.TabIndex = ((int)(resources.GetObject("lblHTTPProxy.TabIndex")));
			this.lblHTTPProxy.Text = resources.GetString("lblHTTPProxy.Text");
			this.lblHTTPProxy.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblHTTPProxy.TextAlign")));
			this.toolTip.SetToolTip(this.lblHTTPProxy, resources.GetString("lblHTTPProxy.ToolTip"));
			this.lblHTTPProxy.Visible = ((bool)(resources.GetObject("lblHTTPProxy.Visible")));
			// 
			// xpLine1
			// 
			this.xpLine1.AccessibleDescription = ((string)(resources.GetObject("xpLine1.AccessibleDescription")));
			this.xpLine1.AccessibleName = ((string)(resources.GetObject("xpLine1.AccessibleName")));
			this.xpLine1.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("xpLine1.Anchor")));
			this.xpLine1.AutoScroll = ((bool)(resources.GetObject("xpLine1.AutoScroll")));
			this.xpLine1.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("xpLine1.AutoScrollMargin")));
			this.xpLine1.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("xpLine1.AutoScrollMinSize")));
			this.xpLine1.BackColor = System.Drawing.SystemColors.ControlLightLight;
			this.xpLine1.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("xpLine1.BackgroundImage")));
			this.xpLine1.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("xpLine1.Dock")));
			this.xpLine1.Enabled = ((bool)(resources.GetObject("xpLine1.Enabled")));
			this.xpLine1.Font = ((System.Drawing.Font)(resources.GetObject("xpLine1.Font")));
			this.xpLine1.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("xpLine1.ImeMode")));
			this.xpLine1.LineColor = System.Drawing.SystemColors.InactiveCaption;
			this.xpLine1.Location = ((System.Drawing.Point)(resources.GetObject("xpLine1.Location")));
			this.xpLine1.Name = "xpLine1";
			this.xpLine1.Orientation = System.Drawing.Drawing2D.LinearGradientMode.Vertical;
			this.xpLine1.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("xpLine1.RightToLeft")));
			this.xpLine1.Size = ((System.Drawing.Size)(resources.GetObject("xpLine1.Size")));
			this.xpLine1.TabIndex = ((int)(resources.GetObject("xpLine1.TabIndex")));
			this.toolTip.SetToolTip(this.xpLine1, resources.GetString("xpLine1.ToolTip"));
			this.xpLine1.Visible = ((bool)(resources.GetObject("xpLine1.Visible")));
			// 
			// ucConnexion
			// 
			this.AccessibleDescription = ((string)(resources.GetObject("$this.AccessibleDescription")));
			this.AccessibleName = ((string)(resources.GetObject("$this.AccessibleName")));
			this.AutoScroll = ((bool)(resources.GetObject("$this.AutoScroll")));
			this.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("$this.AutoScrollMargin")));
			this.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("$this.AutoScrollMinSize")));
			this.BackColor = System.Drawing.SystemColors.ControlLightLight;
			this.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("$this.BackgroundImage")));
			this.Controls.Add(this.xpLine1);
			this.Controls.Add(this.lblHTTPProxy);
			this.Controls.Add(this.lblProxy);
			this.Controls.Add(this.lblHTTPPassword);
			this.Controls.Add(this.txtHTTPProxyPassword);
			this.Controls.Add(this.pictureBox);
			this.Controls.Add(this.lblHTTPUserName);
			this.Controls.Add(this.txtHTTPProxyUserName);
			this.Controls.Add(this.lblHTTPPort);
			this.Controls.Add(this.lblHTTPIp);
			this.Controls.Add(this.txtHTTPProxyPort);
			this.Controls.Add(this.txtHTTPProxyIP);
			this.Controls.Add(this.xpLine);
			this.Controls.Add(this.pictureBox1);
			this.Controls.Add(this.btnValider);
			this.Controls.Add(this.lblPass);
			this.Controls.Add(this.txtPass);
			this.Controls.Add(this.lblUserName);
			this.Controls.Add(this.txtUserName);
			this.Controls.Add(this.lblPort);
			this.Controls.Add(this.lblIP);
			this.Controls.Add(this.lblType);
			this.Controls.Add(this.cbProxyEnable);
			this.Controls.Add(this.txtProxyPort);
			this.Controls.Add(this.txtProxyIP);
			this.Controls.Add(this.comboProxyType);
			this.Controls.Add(this.cbReco);
			this.Controls.Add(this.lblTitre);
			this.Enabled = ((bool)(resources.GetObject("$this.Enabled")));
			this.Font = ((System.Drawing.Font)(resources.GetObject("$this.Font")));
			this.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("$this.ImeMode")));
			this.Location = ((System.Drawing.Point)(resources.GetObject("$this.Location")));
			this.Name = "ucConnexion";
			this.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("$this.RightToLeft")));
			this.Size = ((System.Drawing.Size)(resources.GetObject("$this.Size")));
			this.toolTip.SetToolTip(this, resources.GetString("$this.ToolTip"));
			this.Load += new System.EventHandler(this.ucConnexion_Load);
			this.Enter += new System.EventHandler(this.ucConnexion_Enter);
			this.Paint += new System.Windows.Forms.PaintEventHandler(this.ucConnexion_Paint);
			this.ResumeLayout(false);

		}
		#endregion

		/// <summary>
		/// Items are the enum values themselves, so SelectedItem can be compared with and assigned
		/// from med.selectedBot.proxyType.
		/// </summary>
		private void ucConnexion_Load(object sender, System.EventArgs e) {
			// Clears first so the combo ends up with exactly these five types, in this order, even
			// if Load runs again.
			comboProxyType.Items.Clear();
			comboProxyType.Items.Add(bot.proxyTypes.HTTPOnly);
			comboProxyType.Items.Add(bot.proxyTypes.Socks4Only);
			comboProxyType.Items.Add(bot.proxyTypes.Socks5Only);
			comboProxyType.Items.Add(bot.proxyTypes.Socks4andHTTP);
			comboProxyType.Items.Add(bot.proxyTypes.Socks5andHTTP);
			
			// Picks a default so later handlers that read SelectedItem do not get null.
			comboProxyType.SelectedIndex = 0;

			// Takes focus when loaded, which also raises Enter and fills the fields from the
			// selected bot.
			Focus();
		}

		private void cbProxyEnable_CheckedChanged(object sender, System.EventArgs e) {
			// Checking the box shows the combo before modifyProxy runs, because modifyProxy does
			// nothing while the combo is hidden.
			if (cbProxyEnable.Checked) {
				comboProxyType.Visible = true;

				// None means no proxy type has been chosen yet, so the current combo selection is
				// kept. Assigning SelectedItem raises SelectedIndexChanged only when the index
				// changes, so modifyProxy is called below either way to show the fields and picture.
				if (med.selectedBot.proxyType != bot.proxyTypes.None) {
					comboProxyType.SelectedItem = med.selectedBot.proxyType;
				}
				modifyProxy();

				// 312+288 equals the 600 used on Enter, and 312+72 equals 384; both handlers must
				// keep these positions in step.
				btnValider.Location = new Point(168, 312+288);
			}
			else {
				// The combo is hidden first, so later selection changes cannot switch the field
				// groups back on.
				comboProxyType.Visible = false;
				hideAllProxyFields();

				// Shows the direct-connection diagram from the embedded resources; the resource
				// name must match the file's default namespace and name. The picture it replaces
				// is released.
				if (pictureBox.Image != null) pictureBox.Image.Dispose();
				pictureBox.Image = new Bitmap(Assembly.GetExecutingAssembly().GetManifestResourceStream("MSNBotUI.direct.png"));

				btnValider.Location = new Point(168, 312+72);
			}
		}

		private void btnValider_Click(object sender, System.EventArgs e)
		{
			// The ports shown for the chosen type must be whole numbers, or nothing is saved.
			int port;
			// Only ports whose boxes are visible are checked; for example, with Socks4Only chosen,
			// HTTP port text such as "abc" is ignored because that box is hidden. With the proxy
			// unchecked, no port is checked at all.
			if (cbProxyEnable.Checked && ((txtProxyPort.Visible && !int.TryParse(txtProxyPort.Text, out port)) || (txtHTTPProxyPort.Visible && !int.TryParse(txtHTTPProxyPort.Text, out port)))) {
				MessageBox.Show(resources.GetString("msgBoxPort.Text"), resources.GetString("msgBoxPort.Title"), MessageBoxButtons.OK, MessageBoxIcon.Warning);
				return;
			}
			// The reconnect flag is saved whatever the proxy state.
			med.selectedBot.autoReconnect = cbReco.Checked;
			if (cbProxyEnable.Checked) {
				// Matches on the enum name via ToString(), so each case label must equal a
				// bot.proxyTypes member name exactly; an unmatched name leaves proxyType unchanged
				// but still sets proxyEnabled to true.
				switch (comboProxyType.SelectedItem.ToString()) {
					case "HTTPOnly":
						// HTTPOnly writes only the web proxy fields, so any SOCKS values stored on
						// the bot stay as they were.
						med.selectedBot.proxyType = bot.proxyTypes.HTTPOnly;
						saveHTTPProxy();
						break;
					case "Socks4Only":
						med.selectedBot.proxyType = bot.proxyTypes.Socks4Only;
						saveSOCKSProxy();
						break;
					case "Socks5Only":
						med.selectedBot.proxyType = bot.proxyTypes.Socks5Only;
						saveSOCKSProxy();
						break;
					// Combined types write both groups, SOCKS first, then HTTP.
					case "Socks4andHTTP":
						med.selectedBot.proxyType = bot.proxyTypes.Socks4andHTTP;
						saveSOCKSProxy();
						saveHTTPProxy();
						break;
					case "Socks5andHTTP":
						med.selectedBot.proxyType = bot.proxyTypes.Socks5andHTTP;
						saveSOCKSProxy();
						saveHTTPProxy();
						break;
				}
				// Set after the type and fields so the bot never has the proxy on with a stale
				// type from this click.
				med.selectedBot.proxyEnabled = true;
			}
			else {
				// Disabling keeps the stored hosts, ports and credentials, so re-enabling later
				// shows them again.
				med.selectedBot.proxyEnabled = false;
			}

			// Saves the whole configuration with the stored login pass after every field has been
			// copied to the selected bot.
			appli.mb.saveConfiguration(appli.passLogin);
            // Shown only after saveConfiguration returns; if it throws, the exception leaves this
            // handler before the message.
            MessageBox.Show( resources.GetString("msgBoxSave.Text"), resources.GetString("msgBoxSave.Title"), MessageBoxButtons.OK, MessageBoxIcon.Information );
		}

		/// <summary>
		/// Copies the four HTTP proxy boxes to the bot's web proxy fields; called for HTTPOnly and
		/// both combined types.
		/// </summary>
		private void saveHTTPProxy() {
			med.selectedBot.webProxyHost = txtHTTPProxyIP.Text;
			// btnValider_Click has checked that the port is a whole number.
			med.selectedBot.webProxyPort = Convert.ToInt32(txtHTTPProxyPort.Text);
			med.selectedBot.webProxyUsername = txtHTTPProxyUserName.Text;
			med.selectedBot.webProxyPassword = txtHTTPProxyPassword.Text;
		}

		/// <summary>
		/// Copies the four SOCKS boxes to the bot's proxy fields; called for both SOCKS-only types
		/// and both combined types.
		/// </summary>
		private void saveSOCKSProxy() {
			med.selectedBot.proxyHost = txtProxyIP.Text;
			// Same rule as the HTTP port: btnValider_Click has checked it.
			med.selectedBot.proxyPort = Convert.ToInt32(txtProxyPort.Text);
			med.selectedBot.proxyUsername = txtUserName.Text;
			med.selectedBot.proxyPassword = txtPass.Text;
		}

		private void ucConnexion_Enter(object sender, System.EventArgs e)
		{
			// Relies on setMediator having been called and on selectedBot being set before the
			// control first gets focus; med is dereferenced with no check.
			cbReco.Checked = med.selectedBot.autoReconnect;

			// Proxy SOCKS
			txtProxyIP.Text = med.selectedBot.proxyHost.ToString();
			// Port is shown as decimal text; saveSOCKSProxy parses it back with Convert.ToInt32.
			txtProxyPort.Text = med.selectedBot.proxyPort.ToString();
			txtUserName.Text = med.selectedBot.proxyUsername;
			txtPass.Text = med.selectedBot.proxyPassword;

			// Proxy HTTP
			txtHTTPProxyIP.Text = med.selectedBot.webProxyHost.ToString();
			// Same round trip as the SOCKS port, through saveHTTPProxy.
			txtHTTPProxyPort.Text = med.selectedBot.webProxyPort.ToString();
			txtHTTPProxyUserName.Text = med.selectedBot.webProxyUsername;
			txtHTTPProxyPassword.Text = med.selectedBot.webProxyPassword;

			// Setting Checked here can raise cbProxyEnable_CheckedChanged, which runs the same
			// layout steps; this branch then repeats them so the result is the same either way.
			if (med.selectedBot.proxyEnabled) {
				// Restores the check box first, then the combo visibility that modifyProxy depends
				// on.
				cbProxyEnable.Checked = true;
				comboProxyType.Visible = true;

				// Assigning SelectedItem raises SelectedIndexChanged only when the index changes,
				// so modifyProxy is called directly below to refresh the fields and picture even
				// when the type is unchanged.
				comboProxyType.SelectedItem = med.selectedBot.proxyType;

				modifyProxy();
				// Same position as 312+288 in cbProxyEnable_CheckedChanged; it leaves room for the
				// proxy fields above the button.
				btnValider.Location = new Point(168, 600);
			}
			else {
				cbProxyEnable.Checked = false;
				comboProxyType.Visible = false;
				hideAllProxyFields();

				if (pictureBox.Image != null) pictureBox.Image.Dispose();
				pictureBox.Image = new Bitmap(Assembly.GetExecutingAssembly().GetManifestResourceStream("MSNBotUI.direct.png"));

				// Same position as 312+72 in cbProxyEnable_CheckedChanged, for the shorter layout
				// with no proxy fields.
				btnValider.Location = new Point(168, 384);
			}
		}

		/// <summary>
		/// Any change of proxy type in the combo redraws the picture and visible fields at once.
		/// </summary>
		private void comboProxyType_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			modifyProxy();
		}

		/// <summary>
		/// Picks the diagram and field groups from the name of the selected type. Any exception in
		/// that step, such as from an embedded image that cannot be loaded, is shown in a message
		/// box instead of propagating.
		/// </summary>
		private void modifyProxy() {
			try {
				// Skips all updates while the combo is hidden, so selection changes made with the
				// proxy off leave the fields and picture untouched.
				if (comboProxyType.Visible) {
					// The picture replaced below is released.
					if (pictureBox.Image != null) pictureBox.Image.Dispose();
					// Case labels are compared against the enum's name text, so renaming a
					// bot.proxyTypes member silently stops the picture and fields from switching.
					switch (comboProxyType.SelectedItem.ToString()) {
						case "HTTPOnly":
							// HTTP only: the SOCKS group is hidden before the HTTP group is shown.
							pictureBox.Image = new Bitmap(Assembly.GetExecutingAssembly().GetManifestResourceStream("MSNBotUI.http.png"));
							
							hideSocksProxyFields();
							showHTTPProxyFields();

							break;
						case "Socks4Only":
							pictureBox.Image = new Bitmap(Assembly.GetExecutingAssembly().GetManifestResourceStream("MSNBotUI.socks4.png"));

							hideHTTPProxyFields();
							showSocksProxyFields();

							break;
						case "Socks5Only":
							pictureBox.Image = new Bitmap(Assembly.GetExecutingAssembly().GetManifestResourceStream("MSNBotUI.socks5.png"));
							
							hideHTTPProxyFields();
							showSocksProxyFields();

							break;
						// Combined types show both groups plus the divider and type label.
						case "Socks4andHTTP":
							pictureBox.Image = new Bitmap(Assembly.GetExecutingAssembly().GetManifestResourceStream("MSNBotUI.httpandsocks4.png"));

							showAllProxyFields();

							break;
						case "Socks5andHTTP":
							pictureBox.Image = new Bitmap(Assembly.GetExecutingAssembly().GetManifestResourceStream("MSNBotUI.httpandsocks5.png"));

							showAllProxyFields();

							break;
					}
				}
			}
			catch (Exception ex) {
				MessageBox.Show(ex.Message);
			}
		}

		/// <summary>
		/// Used when the proxy is off, so every proxy field, the divider and the type label
		/// disappear together.
		/// </summary>
		private void hideAllProxyFields() {
			hideHTTPProxyFields();
			hideSocksProxyFields();
			// hideHTTPProxyFields and hideSocksProxyFields already hide xpLine1; this keeps the
			// divider hidden even if either of them changes.
			xpLine1.Visible = false;
			lblType.Visible = false;
		}

		private void showAllProxyFields() {
			showHTTPProxyFields();
			showSocksProxyFields();
			// The divider and type label are shown only when both groups are visible; the
			// single-type cases leave them as they were.
			xpLine1.Visible = true;
			lblType.Visible = true;
		}

		/// <summary>
		/// Also hides the divider, which only belongs between the two groups in the combined
		/// layout.
		/// </summary>
		private void hideSocksProxyFields() {
			xpLine1.Visible = false;
			lblProxy.Visible = false;
			txtProxyIP.Visible = false;
			txtProxyPort.Visible = false;
			txtUserName.Visible = false;
			txtPass.Visible = false;
			
			lblIP.Visible = false;
			lblPort.Visible = false;
			lblUserName.Visible = false;
			lblPass.Visible = false;
		}

		/// <summary>
		/// Leaves xpLine1 and lblType alone; showAllProxyFields turns those on for the combined
		/// types.
		/// </summary>
		private void showSocksProxyFields() {
			lblProxy.Visible = true;
			txtProxyIP.Visible = true;
			txtProxyPort.Visible = true;
			txtUserName.Visible = true;
			txtPass.Visible = true;
			
			lblIP.Visible = true;
			lblPort.Visible = true;
			lblUserName.Visible = true;
			lblPass.Visible = true;
		}

		/// <summary>
		/// Mirrors hideSocksProxyFields for the HTTP group, including the divider.
		/// </summary>
		private void hideHTTPProxyFields() {
			xpLine1.Visible = false;
			lblHTTPProxy.Visible = false;
			txtHTTPProxyIP.Visible = false;
			txtHTTPProxyPort.Visible = false;
			txtHTTPProxyUserName.Visible = false;
			txtHTTPProxyPassword.Visible = false;
			
			lblHTTPIp.Visible = false;
			lblHTTPPort.Visible = false;
			lblHTTPUserName.Visible = false;
			lblHTTPPassword.Visible = false;
		}

		/// <summary>
		/// Like showSocksProxyFields, it does not touch the divider or the type label.
		/// </summary>
		private void showHTTPProxyFields() 
		{
			lblHTTPProxy.Visible = true;
			txtHTTPProxyIP.Visible = true;
			txtHTTPProxyPort.Visible = true;
			txtHTTPProxyUserName.Visible = true;
			txtHTTPProxyPassword.Visible = true;
			
			lblHTTPIp.Visible = true;
			lblHTTPPort.Visible = true;
			lblHTTPUserName.Visible = true;
			lblHTTPPassword.Visible = true;
		}

		private void ucConnexion_Paint(object sender, System.Windows.Forms.PaintEventArgs e)
		{
			// Runs on every repaint, so focus keeps returning to this control.
			Focus();
		}

		/// <summary>
		/// Sets the tooltip text at hover time from the current state, so it always matches the
		/// type shown rather than a value fixed at load.
		/// </summary>
		private void pictureBox_MouseHover(object sender, System.EventArgs arg) {
			if (cbProxyEnable.Checked) {
				// Needs a selected item while the proxy box is checked; the combo is filled with
				// SelectedIndex 0 on load, so SelectedItem is set once Load has run.
				switch (comboProxyType.SelectedItem.ToString()) {
					case "HTTPOnly":
						toolTip.SetToolTip(pictureBox, resources.GetString("toolTipHTTP"));
						break;
					case "Socks4Only":
						toolTip.SetToolTip(pictureBox, resources.GetString("toolTipSocks"));
						break;
					// SOCKS4 and SOCKS5 share one tooltip text, and the two combined types share
					// another.
					case "Socks5Only":
						toolTip.SetToolTip(pictureBox, resources.GetString("toolTipSocks"));
						break;
					case "Socks4andHTTP":
						toolTip.SetToolTip(pictureBox, resources.GetString("toolTipBoth"));
						break;
					case "Socks5andHTTP":
						toolTip.SetToolTip(pictureBox, resources.GetString("toolTipBoth"));
						break;
				}
			}
			else {
				// With the proxy off, the tooltip matches the direct-connection diagram set by the
				// unchecked branch.
				toolTip.SetToolTip(pictureBox, resources.GetString("toolTipDirect"));
			}
		}
	}
}
