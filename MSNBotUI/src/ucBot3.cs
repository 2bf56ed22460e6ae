/*
 * A wizard step that asks for a bot's name, its display name and an auto-reconnect flag, checks
 * them, writes them into the last bot in the application's bot list, and then replaces itself in
 * its parent with the next step. InitializeComponent takes layout and texts from this class's
 * resources, and the click handler reads its message box texts from the same resources. Checks run
 * in this order: empty fields, then allowed characters, then whether the name is already used.
 */
#pragma warning disable 1591

namespace MSNBotUI
{
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.Windows.Forms;
    using System.Resources;
    using static msnbot.msnbotapp.msnbot;
    using SteepValley.Windows.Forms;
    using SteepValley.Windows.Forms.ThemedControls;
    
    
    /// <summary>
    /// Wizard step where the new bot is named.
    /// </summary>
    public class ucBot3 : System.Windows.Forms.UserControl
    {
        private System.Windows.Forms.Label lblInfo;
        private System.Windows.Forms.Label lblEtape;
        private System.Windows.Forms.Label lblNom;
        private System.Windows.Forms.CheckBox cbAutoReconnect;
        private System.Windows.Forms.Button btnSuivant;
        private System.Windows.Forms.Label lblNomAff;
        
        private System.Resources.ResourceManager resources;
        
        /// <summary>
        /// The shared application instance; its mb member supplies both the bot enumerator used for
        /// the uniqueness check and the bot that gets filled in.
        /// </summary>
        private StartUp appli;
        
        private XPTextBox txtNom;
        
        private XPTaskPanel xpTaskPanel1;
        
        private XPTextBox txtNomAff;
        
        /// <summary>
        /// Built once in the constructor, so every successful click adds this same next-step
        /// instance.
        /// </summary>
        private ucBot4 ucEtape4;
        private System.Windows.Forms.Label lblInfo3;
        private System.Windows.Forms.Label lblInfo2;
     
        private System.ComponentModel.Container components = null;
        
        public ucBot3()
        {
            this.InitializeComponent();
            this.ucEtape4 = new ucBot4();
            this.appli = StartUp.getInstance();
            // InitializeComponent's ResourceManager is a local variable, so this field keeps one
            // for the message box strings read later.
            this.resources = new System.Resources.ResourceManager(typeof(ucBot3));
        }
        
        protected override void Dispose(bool disposing)
        {
            if (disposing && this.components != null)
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Almost every property is unboxed from a resource key, so layout changes belong in the
        /// resource file; a missing or wrongly typed value-type entry makes its cast throw here.
        /// </summary>
        private void InitializeComponent()
        {
            System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(ucBot3));
            this.btnSuivant = new System.Windows.Forms.Button();
            this.lblNom = new System.Windows.Forms.Label();
            this.txtNom = new SteepValley.Windows.Forms.XPTextBox();
            this.xpTaskPanel1 = new SteepValley.Windows.Forms.ThemedControls.XPTaskPanel();
            this.lblInfo2 = new System.Windows.Forms.Label();
            this.lblInfo3 = new System.Windows.Forms.Label();
            this.lblInfo = new System.Windows.Forms.Label();
            this.lblEtape = new System.Windows.Forms.Label();
            this.cbAutoReconnect = new System.Windows.Forms.CheckBox();
            this.lblNomAff = new System.Windows.Forms.Label();
            this.txtNomAff = new SteepValley.Windows.Forms.XPTextBox();
            this.xpTaskPanel1.SuspendLayout();
            this.SuspendLayout();
            // 
            // btnSuivant
            // 
            this.btnSuivant.AccessibleDescription = ((string)(resources.GetObject("btnSuivant.AccessibleDescription")));
            this.btnSuivant.AccessibleName = ((string)(resources.GetObject("btnSuivant.AccessibleName")));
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
            // lblNom
            // 
            this.lblNom.AccessibleDescription = ((string)(resources.GetObject("lblNom.AccessibleDescription")));
            this.lblNom.AccessibleName = ((string)(resources.GetObject("lblNom.AccessibleName")));
            this.lblNom.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("lblNom.Anchor")));
            this.lblNom.AutoSize = ((bool)(resources.GetObject("lblNom.AutoSize")));
            this.lblNom.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("lblNom.Dock")));
            this.lblNom.Enabled = ((bool)(resources.GetObject("lblNom.Enabled")));
            this.lblNom.Font = ((System.Drawing.Font)(resources.GetObject("lblNom.Font")));
            this.lblNom.ForeColor = System.Drawing.SystemColors.HighlightText;
            this.lblNom.Image = ((System.Drawing.Image)(resources.GetObject("lblNom.Image")));
            this.lblNom.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblNom.ImageAlign")));
            this.lblNom.ImageIndex = ((int)(resources.GetObject("lblNom.ImageIndex")));
            this.lblNom.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("lblNom.ImeMode")));
            this.lblNom.Location = ((System.Drawing.Point)(resources.GetObject("lblNom.Location")));
            this.lblNom.Name = "lblNom";
            this.lblNom.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("lblNom.RightToLeft")));
            this.lblNom.Size = ((System.Drawing.Size)(resources.GetObject("lblNom.Size")));
            this.lblNom.TabIndex = ((int)(resources.GetObject("lblNom.TabIndex")));
            this.lblNom.Text = resources.GetString("lblNom.Text");
            this.lblNom.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblNom.TextAlign")));
            this.lblNom.Visible = ((bool)(resources.GetObject("lblNom.Visible")));
            // 
            // txtNom
            // 
            this.txtNom.AccessibleDescription = ((string)(resources.GetObject("txtNom.AccessibleDescription")));
            this.txtNom.AccessibleName = ((string)(resources.GetObject("txtNom.AccessibleName")));
            this.txtNom.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("txtNom.Anchor")));
            this.txtNom.AutoScroll = ((bool)(resources.GetObject("txtNom.AutoScroll")));
            this.txtNom.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("txtNom.AutoScrollMargin")));
            this.txtNom.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("txtNom.AutoScrollMinSize")));
            this.txtNom.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("txtNom.BackgroundImage")));
            this.txtNom.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("txtNom.Dock")));
            this.txtNom.Enabled = ((bool)(resources.GetObject("txtNom.Enabled")));
            this.txtNom.Font = ((System.Drawing.Font)(resources.GetObject("txtNom.Font")));
            this.txtNom.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("txtNom.ImeMode")));
            this.txtNom.Location = ((System.Drawing.Point)(resources.GetObject("txtNom.Location")));
            this.txtNom.Name = "txtNom";
            this.txtNom.PasswortChar = ((char)(resources.GetObject("txtNom.PasswortChar")));
            this.txtNom.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("txtNom.RightToLeft")));
            this.txtNom.Size = ((System.Drawing.Size)(resources.GetObject("txtNom.Size")));
            this.txtNom.TabIndex = ((int)(resources.GetObject("txtNom.TabIndex")));
            this.txtNom.Text = resources.GetString("txtNom.Text");
            this.txtNom.Visible = ((bool)(resources.GetObject("txtNom.Visible")));
            // 
            // xpTaskPanel1
            // 
            this.xpTaskPanel1.AccessibleDescription = ((string)(resources.GetObject("xpTaskPanel1.AccessibleDescription")));
            this.xpTaskPanel1.AccessibleName = ((string)(resources.GetObject("xpTaskPanel1.AccessibleName")));
            this.xpTaskPanel1.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("xpTaskPanel1.Anchor")));
            this.xpTaskPanel1.AutoScroll = ((bool)(resources.GetObject("xpTaskPanel1.AutoScroll")));
            this.xpTaskPanel1.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("xpTaskPanel1.AutoScrollMargin")));
            this.xpTaskPanel1.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("xpTaskPanel1.AutoScrollMinSize")));
            this.xpTaskPanel1.BackColor = System.Drawing.Color.Transparent;
            this.xpTaskPanel1.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("xpTaskPanel1.BackgroundImage")));
            this.xpTaskPanel1.Controls.Add(this.lblInfo2);
            this.xpTaskPanel1.Controls.Add(this.lblInfo3);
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
            this.xpTaskPanel1.ThemeFormat.BottomColor = System.Drawing.Color.FromArgb(((int)(((byte)(40)))), ((int)(((byte)(91)))), ((int)(((byte)(197)))));
            this.xpTaskPanel1.ThemeFormat.TopColor = System.Drawing.Color.FromArgb(((int)(((byte)(82)))), ((int)(((byte)(130)))), ((int)(((byte)(210)))));
            this.xpTaskPanel1.Visible = ((bool)(resources.GetObject("xpTaskPanel1.Visible")));
            // 
            // lblInfo2
            // 
            this.lblInfo2.AccessibleDescription = ((string)(resources.GetObject("lblInfo2.AccessibleDescription")));
            this.lblInfo2.AccessibleName = ((string)(resources.GetObject("lblInfo2.AccessibleName")));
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
            // lblInfo3
            // 
            this.lblInfo3.AccessibleDescription = ((string)(resources.GetObject("lblInfo3.AccessibleDescription")));
            this.lblInfo3.AccessibleName = ((string)(resources.GetObject("lblInfo3.AccessibleName")));
            this.lblInfo3.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("lblInfo3.Anchor")));
            this.lblInfo3.AutoSize = ((bool)(resources.GetObject("lblInfo3.AutoSize")));
            this.lblInfo3.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("lblInfo3.Dock")));
            this.lblInfo3.Enabled = ((bool)(resources.GetObject("lblInfo3.Enabled")));
            this.lblInfo3.Font = ((System.Drawing.Font)(resources.GetObject("lblInfo3.Font")));
            this.lblInfo3.ForeColor = System.Drawing.SystemColors.HighlightText;
            this.lblInfo3.Image = ((System.Drawing.Image)(resources.GetObject("lblInfo3.Image")));
            this.lblInfo3.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblInfo3.ImageAlign")));
            this.lblInfo3.ImageIndex = ((int)(resources.GetObject("lblInfo3.ImageIndex")));
            this.lblInfo3.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("lblInfo3.ImeMode")));
            this.lblInfo3.Location = ((System.Drawing.Point)(resources.GetObject("lblInfo3.Location")));
            this.lblInfo3.Name = "lblInfo3";
            this.lblInfo3.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("lblInfo3.RightToLeft")));
            this.lblInfo3.Size = ((System.Drawing.Size)(resources.GetObject("lblInfo3.Size")));
            this.lblInfo3.TabIndex = ((int)(resources.GetObject("lblInfo3.TabIndex")));
            this.lblInfo3.Text = resources.GetString("lblInfo3.Text");
            this.lblInfo3.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblInfo3.TextAlign")));
            this.lblInfo3.Visible = ((bool)(resources.GetObject("lblInfo3.Visible")));
            // 
            // lblInfo
            // 
            this.lblInfo.AccessibleDescription = ((string)(resources.GetObject("lblInfo.AccessibleDescription")));
            this.lblInfo.AccessibleName = ((string)(resources.GetObject("lblInfo.AccessibleName")));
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
            this.lblEtape.AccessibleDescription = ((string)(resources.GetObject("lblEtape.AccessibleDescription")));
            this.lblEtape.AccessibleName = ((string)(resources.GetObject("lblEtape.AccessibleName")));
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
            // cbAutoReconnect
            // 
            this.cbAutoReconnect.AccessibleDescription = ((string)(resources.GetObject("cbAutoReconnect.AccessibleDescription")));
            this.cbAutoReconnect.AccessibleName = ((string)(resources.GetObject("cbAutoReconnect.AccessibleName")));
            this.cbAutoReconnect.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("cbAutoReconnect.Anchor")));
            this.cbAutoReconnect.Appearance = ((System.Windows.Forms.Appearance)(resources.GetObject("cbAutoReconnect.Appearance")));
            this.cbAutoReconnect.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("cbAutoReconnect.BackgroundImage")));
            this.cbAutoReconnect.CheckAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("cbAutoReconnect.CheckAlign")));
            this.cbAutoReconnect.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("cbAutoReconnect.Dock")));
            this.cbAutoReconnect.Enabled = ((bool)(resources.GetObject("cbAutoReconnect.Enabled")));
            this.cbAutoReconnect.FlatStyle = ((System.Windows.Forms.FlatStyle)(resources.GetObject("cbAutoReconnect.FlatStyle")));
            this.cbAutoReconnect.Font = ((System.Drawing.Font)(resources.GetObject("cbAutoReconnect.Font")));
            this.cbAutoReconnect.ForeColor = System.Drawing.SystemColors.HighlightText;
            this.cbAutoReconnect.Image = ((System.Drawing.Image)(resources.GetObject("cbAutoReconnect.Image")));
            this.cbAutoReconnect.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("cbAutoReconnect.ImageAlign")));
            this.cbAutoReconnect.ImageIndex = ((int)(resources.GetObject("cbAutoReconnect.ImageIndex")));
            this.cbAutoReconnect.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("cbAutoReconnect.ImeMode")));
            this.cbAutoReconnect.Location = ((System.Drawing.Point)(resources.GetObject("cbAutoReconnect.Location")));
            this.cbAutoReconnect.Name = "cbAutoReconnect";
            this.cbAutoReconnect.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("cbAutoReconnect.RightToLeft")));
            this.cbAutoReconnect.Size = ((System.Drawing.Size)(resources.GetObject("cbAutoReconnect.Size")));
            this.cbAutoReconnect.TabIndex = ((int)(resources.GetObject("cbAutoReconnect.TabIndex")));
            this.cbAutoReconnect.Text = resources.GetString("cbAutoReconnect.Text");
            this.cbAutoReconnect.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("cbAutoReconnect.TextAlign")));
            this.cbAutoReconnect.Visible = ((bool)(resources.GetObject("cbAutoReconnect.Visible")));
            // 
            // lblNomAff
            // 
            this.lblNomAff.AccessibleDescription = ((string)(resources.GetObject("lblNomAff.AccessibleDescription")));
            this.lblNomAff.AccessibleName = ((string)(resources.GetObject("lblNomAff.AccessibleName")));
            this.lblNomAff.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("lblNomAff.Anchor")));
            this.lblNomAff.AutoSize = ((bool)(resources.GetObject("lblNomAff.AutoSize")));
            this.lblNomAff.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("lblNomAff.Dock")));
            this.lblNomAff.Enabled = ((bool)(resources.GetObject("lblNomAff.Enabled")));
            this.lblNomAff.Font = ((System.Drawing.Font)(resources.GetObject("lblNomAff.Font")));
            this.lblNomAff.ForeColor = System.Drawing.SystemColors.HighlightText;
            this.lblNomAff.Image = ((System.Drawing.Image)(resources.GetObject("lblNomAff.Image")));
            this.lblNomAff.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblNomAff.ImageAlign")));
            this.lblNomAff.ImageIndex = ((int)(resources.GetObject("lblNomAff.ImageIndex")));
            this.lblNomAff.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("lblNomAff.ImeMode")));
            this.lblNomAff.Location = ((System.Drawing.Point)(resources.GetObject("lblNomAff.Location")));
            this.lblNomAff.Name = "lblNomAff";
            this.lblNomAff.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("lblNomAff.RightToLeft")));
            this.lblNomAff.Size = ((System.Drawing.Size)(resources.GetObject("lblNomAff.Size")));
            this.lblNomAff.TabIndex = ((int)(resources.GetObject("lblNomAff.TabIndex")));
            this.lblNomAff.Text = resources.GetString("lblNomAff.Text");
            this.lblNomAff.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblNomAff.TextAlign")));
            this.lblNomAff.Visible = ((bool)(resources.GetObject("lblNomAff.Visible")));
            // 
            // txtNomAff
            // 
            this.txtNomAff.AccessibleDescription = ((string)(resources.GetObject("txtNomAff.AccessibleDescription")));
            this.txtNomAff.AccessibleName = ((string)(resources.GetObject("txtNomAff.AccessibleName")));
            this.txtNomAff.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("txtNomAff.Anchor")));
            this.txtNomAff.AutoScroll = ((bool)(resources.GetObject("txtNomAff.AutoScroll")));
            this.txtNomAff.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("txtNomAff.AutoScrollMargin")));
            this.txtNomAff.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("txtNomAff.AutoScrollMinSize")));
            this.txtNomAff.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("txtNomAff.BackgroundImage")));
            this.txtNomAff.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("txtNomAff.Dock")));
            this.txtNomAff.Enabled = ((bool)(resources.GetObject("txtNomAff.Enabled")));
            this.txtNomAff.Font = ((System.Drawing.Font)(resources.GetObject("txtNomAff.Font")));
            this.txtNomAff.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("txtNomAff.ImeMode")));
            this.txtNomAff.Location = ((System.Drawing.Point)(resources.GetObject("txtNomAff.Location")));
            this.txtNomAff.Name = "txtNomAff";
            this.txtNomAff.PasswortChar = ((char)(resources.GetObject("txtNomAff.PasswortChar")));
            this.txtNomAff.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("txtNomAff.RightToLeft")));
            this.txtNomAff.Size = ((System.Drawing.Size)(resources.GetObject("txtNomAff.Size")));
            this.txtNomAff.TabIndex = ((int)(resources.GetObject("txtNomAff.TabIndex")));
            this.txtNomAff.Text = resources.GetString("txtNomAff.Text");
            this.txtNomAff.Visible = ((bool)(resources.GetObject("txtNomAff.Visible")));
            // 
            // ucBot3
            // 
            this.AccessibleDescription = ((string)(resources.GetObject("$this.AccessibleDescription")));
            this.AccessibleName = ((string)(resources.GetObject("$this.AccessibleName")));
            this.AutoScroll = ((bool)(resources.GetObject("$this.AutoScroll")));
            this.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("$this.AutoScrollMargin")));
            this.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("$this.AutoScrollMinSize")));
            this.BackColor = System.Drawing.SystemColors.InactiveCaption;
            this.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("$this.BackgroundImage")));
            this.Controls.Add(this.xpTaskPanel1);
            this.Controls.Add(this.lblNomAff);
            this.Controls.Add(this.txtNomAff);
            this.Controls.Add(this.cbAutoReconnect);
            this.Controls.Add(this.btnSuivant);
            this.Controls.Add(this.lblNom);
            this.Controls.Add(this.txtNom);
            this.Enabled = ((bool)(resources.GetObject("$this.Enabled")));
            this.Font = ((System.Drawing.Font)(resources.GetObject("$this.Font")));
            this.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("$this.ImeMode")));
            this.Location = ((System.Drawing.Point)(resources.GetObject("$this.Location")));
            this.Name = "ucBot3";
            this.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("$this.RightToLeft")));
            this.Size = ((System.Drawing.Size)(resources.GetObject("$this.Size")));
            this.xpTaskPanel1.ResumeLayout(false);
            this.ResumeLayout(false);

        }
        
        private void btnSuivant_Click(object sender, System.EventArgs e)
        {
            // Both fields are required. Whitespace alone counts as filled.
            if (this.txtNom.Text == "" || this.txtNomAff.Text == "")
            {
                MessageBox.Show(this.resources.GetString("msgBoxFields.Text"), this.resources.GetString("msgBoxFields.Title"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                return;
            }
            // Because && short-circuits, the bot list is scanned only for names that pass the
            // character check. For example, "Bot 1" reaches the scan, while "Bot-1" stops at '-'
            // (punctuation).
            if (this.checkName(this.txtNom.Text) && !this.nameAlreadyUsed(this.txtNom.Text))
            {
                // The bot was created by an earlier step; this fills in the last bot in the list
                // rather than making a new one.
                bot sb = appli.mb.getLastBot();
                sb.Name = this.txtNom.Text;
                sb.modifyDisplayName(this.txtNomAff.Text);
                sb.autoReconnect = this.cbAutoReconnect.Checked;
                Control c = this.Parent;
                // Assumes this step is the parent's first control: removing index 0 takes it off
                // the wizard before the next step is added. Running this step under a different
                // control order would remove the wrong child.
                c.Controls.RemoveAt(0);
                c.Controls.Add(this.ucEtape4);
                return;
            }
            // This is reached both when a character is refused and when the name is taken, so the
            // user sees one message for either cause.
            MessageBox.Show(this.resources.GetString("msgBoxName.Text"), this.resources.GetString("msgBoxName.Title"), MessageBoxButtons.OK, MessageBoxIcon.Stop);
        }


        /// <summary>
        /// Returns true at the first match, so duplicates later in the list don't change the
        /// result.
        /// </summary>
        private bool nameAlreadyUsed(string name)
        {
            System.Collections.IEnumerator bIter = this.appli.mb.botEnumerator;

            // The enumerator comes from the bot list and may have been used before, so it is reset
            // so the scan starts at the first bot.
            bIter.Reset();

            while (bIter.MoveNext())
            {
                // The comparison is case-insensitive, so names that differ only in case count as
                // taken. The new bot is probably in the enumeration too, but its name is only set
                // after this check.
                if (((bot)bIter.Current).Name.ToLower() == name.ToLower())
                {
                    return true;
                }
            }

            return false;
        }
        
        /// <summary>
        /// An empty string has no characters, so the loop never runs and true is returned; the
        /// click handler's empty-field test catches that case first.
        /// </summary>
        private bool checkName(string name)
        {
            char[] charArray = name.ToCharArray();

            foreach (Char c in charArray)
            {
                // This tests the whole name, not the current character, so a name made only of
                // spaces is refused. Spaces inside a longer name pass.
                if (name.Trim() == "")
                {
                    return false;
                }
                // Any control, punctuation or symbol character rejects the name. Letters, digits
                // and spaces pass.
                if (Char.IsControl(c) || Char.IsPunctuation(c) || Char.IsSymbol(c))
                {
                    return false;
                }
            }

            return true;
        }

       
    }
}
