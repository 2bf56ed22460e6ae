/*
 * Runs the first step of a bot-creation wizard. When the control loads, it adds a new bot to the
 * shared bot collection and gives it a marker name. The next button then checks that both fields
 * are filled and that no other bot already has the entered e-mail as owner. If both checks pass,
 * it stores the e-mail and password on that new bot and replaces this control in its parent with
 * step two. Load must therefore run before the button is clicked.
 */
namespace MSNBotUI
{
    using System;
    using System.Collections;
    using System.ComponentModel;
    using System.Drawing;
    using System.Resources;
    using System.Windows.Forms;

    /// <summary>
    /// First wizard step: collects the bot account's e-mail and password.
    /// </summary>
    public class ucBot1 : UserControl
    {
        private Container components = null;
        private Label lblPass;
        private Label lblMail;
        private LinkLabel llPassport;
        private Label lblEtape;
        private Label lblInfo;
        private Button btnSuivant;
        private Label lblInfo2;
        /// <summary>
        /// Supplies the message box strings; InitializeComponent reads layout values through its
        /// own local ResourceManager instead.
        /// </summary>
        private ResourceManager resources;
        /// <summary>
        /// Shared singleton whose bot collection mb is where Load adds the bot, the duplicate check
        /// reads, and the owner is stored.
        /// </summary>
        private StartUp appli;
        private ucBot2 ucEtape2 = null;
        private SteepValley.Windows.Forms.XPTextBox txtPass;
        private SteepValley.Windows.Forms.XPTextBox txtMail;
        private SteepValley.Windows.Forms.ThemedControls.XPTaskPanel xpTaskPanel1;

        public ucBot1()
        {
            this.InitializeComponent();

            // Step two is created once here and reused each time the next button succeeds.
            ucEtape2 = new ucBot2();
            appli = StartUp.getInstance();
            resources = new ResourceManager(typeof(ucBot1));
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (this.components != null))
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(ucBot1));

            this.lblPass = new Label();
            this.lblMail = new Label();
            this.txtPass = new SteepValley.Windows.Forms.XPTextBox();
            this.txtMail = new SteepValley.Windows.Forms.XPTextBox();
            this.xpTaskPanel1 = new SteepValley.Windows.Forms.ThemedControls.XPTaskPanel();
            this.lblInfo = new Label();
            this.lblEtape = new Label();
            this.llPassport = new LinkLabel();
            this.lblInfo2 = new Label();
            this.btnSuivant = new System.Windows.Forms.Button();
            this.xpTaskPanel1.SuspendLayout();
            this.SuspendLayout();

            // lblPass
            //
            this.lblPass.AccessibleDescription = resources.GetString("lblPass.AccessibleDescription");
            this.lblPass.AccessibleName = resources.GetString("lblPass.AccessibleName");
            this.lblPass.Anchor = (System.Windows.Forms.AnchorStyles)(resources.GetObject("lblPass.Anchor"));
            this.lblPass.AutoSize = ((bool)(resources.GetObject("lblPass.AutoSize")));
            this.lblPass.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("lblPass.Dock")));
            this.lblPass.Enabled = ((bool)(resources.GetObject("lblPass.Enabled")));
            this.lblPass.Font = ((System.Drawing.Font)(resources.GetObject("lblPass.Font")));
            this.lblPass.ForeColor = System.Drawing.SystemColors.HighlightText;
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
            this.lblPass.Visible = ((bool)(resources.GetObject("lblPass.Visible")));

            // lblMail
            //
            this.lblMail.AccessibleDescription = resources.GetString("lblMail.AccessibleDescription");
            this.lblMail.AccessibleName = resources.GetString("lblMail.AccessibleName");
            this.lblMail.Anchor = (System.Windows.Forms.AnchorStyles)(resources.GetObject("lblMail.Anchor"));
            this.lblMail.AutoSize = ((bool)(resources.GetObject("lblMail.AutoSize")));
            this.lblMail.BackColor = SystemColors.InactiveCaption;
            this.lblMail.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("lblMail.Dock")));
            this.lblMail.Enabled = ((bool)(resources.GetObject("lblMail.Enabled")));
            this.lblMail.Font = ((System.Drawing.Font)(resources.GetObject("lblMail.Font")));
            this.lblMail.ForeColor = System.Drawing.SystemColors.HighlightText;
            this.lblMail.Image = ((System.Drawing.Image)(resources.GetObject("lblMail.Image")));
            this.lblMail.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblMail.ImageAlign")));
            this.lblMail.ImageIndex = ((int)(resources.GetObject("lblMail.ImageIndex")));
            this.lblMail.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("lblMail.ImeMode")));
            this.lblMail.Location = ((System.Drawing.Point)(resources.GetObject("lblMail.Location")));
            this.lblMail.Name = "lblMail";
            this.lblMail.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("lblMail.RightToLeft")));
            this.lblMail.Size = ((System.Drawing.Size)(resources.GetObject("lblMail.Size")));
            this.lblMail.TabIndex = ((int)(resources.GetObject("lblMail.TabIndex")));
            this.lblMail.Text = resources.GetString("lblMail.Text");
            this.lblMail.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblMail.TextAlign")));
            this.lblMail.Visible = ((bool)(resources.GetObject("lblMail.Visible")));

            // txtPass
            //
            this.txtPass.AccessibleDescription = resources.GetString("txtPass.AccessibleDescription");
            this.txtPass.AccessibleName = resources.GetString("txtPass.AccessibleName");
            this.txtPass.Anchor = (System.Windows.Forms.AnchorStyles)(resources.GetObject("txtPass.Anchor"));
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
            this.txtPass.Visible = ((bool)(resources.GetObject("txtPass.Visible")));

            // txtMail
            //
            this.txtMail.AccessibleDescription = resources.GetString("txtMail.AccessibleDescription");
            this.txtMail.AccessibleName = resources.GetString("txtMail.AccessibleName");
            this.txtMail.Anchor = (System.Windows.Forms.AnchorStyles)(resources.GetObject("txtMail.Anchor"));
            this.txtMail.AutoScroll = ((bool)(resources.GetObject("txtMail.AutoScroll")));
            this.txtMail.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("txtMail.AutoScrollMargin")));
            this.txtMail.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("txtMail.AutoScrollMinSize")));
            this.txtMail.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("txtMail.BackgroundImage")));
            this.txtMail.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("txtMail.Dock")));
            this.txtMail.Enabled = ((bool)(resources.GetObject("txtMail.Enabled")));
            this.txtMail.Font = ((System.Drawing.Font)(resources.GetObject("txtMail.Font")));
            this.txtMail.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("txtMail.ImeMode")));
            this.txtMail.Location = ((System.Drawing.Point)(resources.GetObject("txtMail.Location")));
            this.txtMail.Name = "txtMail";
            this.txtMail.PasswortChar = ((char)(resources.GetObject("txtMail.PasswortChar")));
            this.txtMail.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("txtMail.RightToLeft")));
            this.txtMail.Size = ((System.Drawing.Size)(resources.GetObject("txtMail.Size")));
            this.txtMail.TabIndex = ((int)(resources.GetObject("txtMail.TabIndex")));
            this.txtMail.Text = resources.GetString("txtMail.Text");
            this.txtMail.Visible = ((bool)(resources.GetObject("txtMail.Visible")));

            // xpTaskPanel1
            //
            this.xpTaskPanel1.AccessibleDescription = resources.GetString("xpTaskPanel1.AccessibleDescription");
            this.xpTaskPanel1.AccessibleName = resources.GetString("xpTaskPanel1.AccessibleName");
            this.xpTaskPanel1.Anchor = (System.Windows.Forms.AnchorStyles)(resources.GetObject("xpTaskPanel1.Anchor"));
            this.xpTaskPanel1.AutoScroll = ((bool)(resources.GetObject("xpTaskPanel1.AutoScroll")));
            this.xpTaskPanel1.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("xpTaskPanel1.AutoScrollMargin")));
            this.xpTaskPanel1.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("xpTaskPanel1.AutoScrollMinSize")));
            this.xpTaskPanel1.BackColor = System.Drawing.Color.Transparent;
            this.xpTaskPanel1.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("xpTaskPanel1.BackgroundImage")));
            this.xpTaskPanel1.Controls.Add(this.lblInfo);
            this.xpTaskPanel1.Controls.Add(this.lblEtape);
            this.xpTaskPanel1.Controls.Add(this.llPassport);
            this.xpTaskPanel1.Controls.Add(this.lblInfo2);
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

            // lblInfo
            //
            this.lblInfo.AccessibleDescription = resources.GetString("lblInfo.AccessibleDescription");
            this.lblInfo.AccessibleName = resources.GetString("lblInfo.AccessibleName");
            this.lblInfo.Anchor = (System.Windows.Forms.AnchorStyles)(resources.GetObject("lblInfo.Anchor"));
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

            // lblEtape
            //
            this.lblEtape.AccessibleDescription = resources.GetString("lblEtape.AccessibleDescription");
            this.lblEtape.AccessibleName = resources.GetString("lblEtape.AccessibleName");
            this.lblEtape.Anchor = (System.Windows.Forms.AnchorStyles)(resources.GetObject("lblEtape.Anchor"));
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

            // llPassport
            //
            this.llPassport.AccessibleDescription = resources.GetString("llPassport.AccessibleDescription");
            this.llPassport.AccessibleName = resources.GetString("llPassport.AccessibleName");
            this.llPassport.Anchor = (System.Windows.Forms.AnchorStyles)(resources.GetObject("llPassport.Anchor"));
            this.llPassport.AutoSize = ((bool)(resources.GetObject("llPassport.AutoSize")));
            this.llPassport.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("llPassport.Dock")));
            this.llPassport.Enabled = ((bool)(resources.GetObject("llPassport.Enabled")));
            this.llPassport.Font = ((System.Drawing.Font)(resources.GetObject("llPassport.Font")));
            this.llPassport.Image = ((System.Drawing.Image)(resources.GetObject("llPassport.Image")));
            this.llPassport.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("llPassport.ImageAlign")));
            this.llPassport.ImageIndex = ((int)(resources.GetObject("llPassport.ImageIndex")));
            this.llPassport.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("llPassport.ImeMode")));
            this.llPassport.LinkArea = ((System.Windows.Forms.LinkArea)(resources.GetObject("llPassport.LinkArea")));
            this.llPassport.Location = ((System.Drawing.Point)(resources.GetObject("llPassport.Location")));
            this.llPassport.Name = "llPassport";
            this.llPassport.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("llPassport.RightToLeft")));
            this.llPassport.Size = ((System.Drawing.Size)(resources.GetObject("llPassport.Size")));
            this.llPassport.TabIndex = ((int)(resources.GetObject("llPassport.TabIndex")));
            this.llPassport.TabStop = true;
            this.llPassport.Text = resources.GetString("llPassport.Text");
            this.llPassport.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("llPassport.TextAlign")));
            this.llPassport.Visible = ((bool)(resources.GetObject("llPassport.Visible")));
            this.llPassport.LinkClicked += new LinkLabelLinkClickedEventHandler(this.llPassport_LinkClicked);

            // lblInfo2
            //
            this.lblInfo2.AccessibleDescription = resources.GetString("lblInfo2.AccessibleDescription");
            this.lblInfo2.AccessibleName = resources.GetString("lblInfo2.AccessibleName");
            this.lblInfo2.Anchor = (System.Windows.Forms.AnchorStyles)(resources.GetObject("lblInfo2.Anchor"));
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

            // btnSuivant
            //
            this.btnSuivant.AccessibleDescription = resources.GetString("btnSuivant.AccessibleDescription");
            this.btnSuivant.AccessibleName = resources.GetString("btnSuivant.AccessibleName");
            this.btnSuivant.Anchor = (System.Windows.Forms.AnchorStyles)(resources.GetObject("btnSuivant.Anchor"));
            this.btnSuivant.BackColor = SystemColors.Control;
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

            // ucBot1
            //
            this.AccessibleDescription = resources.GetString("$this.AccessibleDescription");
            this.AccessibleName = resources.GetString("$this.AccessibleName");
            this.AutoScroll = ((bool)(resources.GetObject("$this.AutoScroll")));
            this.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("$this.AutoScrollMargin")));
            this.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("$this.AutoScrollMinSize")));
            this.BackColor = SystemColors.InactiveCaption;
            this.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("$this.BackgroundImage")));
            this.Controls.Add(this.xpTaskPanel1);
            this.Controls.Add(this.btnSuivant);
            this.Controls.Add(this.lblPass);
            this.Controls.Add(this.lblMail);
            this.Controls.Add(this.txtPass);
            this.Controls.Add(this.txtMail);
            this.Enabled = ((bool)(resources.GetObject("$this.Enabled")));
            this.Font = ((System.Drawing.Font)(resources.GetObject("$this.Font")));
            this.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("$this.ImeMode")));
            this.Location = ((System.Drawing.Point)(resources.GetObject("$this.Location")));
            this.Name = "ucBot1";
            this.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("$this.RightToLeft")));
            this.Size = ((System.Drawing.Size)(resources.GetObject("$this.Size")));
            this.Load += new System.EventHandler(this.ucBot1_Load);
            this.xpTaskPanel1.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        private void btnSuivant_Click(object sender, EventArgs e)
        {
            // Only exactly empty strings are refused, so a field holding just spaces passes this
            // check.
            if (this.txtMail.Text == "" || this.txtPass.Text == "")
            {
                MessageBox.Show(this.resources.GetString("msgBoxFields.Text"), this.resources.GetString("msgBoxFields.Title"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
            }
            else
            {
                // A match means another bot is already owned by this e-mail. For example, an
                // existing owner "ABC" blocks the input "abc", and the error box is shown instead.
                if (!this.passportAlreadyUsed(txtMail.Text))
                {
                    // Relies on ucBot1_Load having added the bot under construction as the last
                    // bot; the owner is set on that bot.
                    msnbot.msnbotapp.msnbot.bot lastBot = appli.mb.getLastBot();
                    lastBot.setOwner(txtMail.Text, txtPass.Text);

                    Control parent = this.Parent;
                    // Assumes this control sits at index 0 of the parent's controls, so removing
                    // it there swaps this step out for step two.
                    parent.Controls.RemoveAt(0);
                    // The same ucEtape2 instance is added on every successful click.
                    parent.Controls.Add(ucEtape2);
                }
                else
                {
                    MessageBox.Show(this.resources.GetString("msgBoxMail.Text"), this.resources.GetString("msgBoxMail.Title"), MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
            }
        }

        private void llPassport_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            System.Diagnostics.Process.Start("http://www.passport.net");
        }

        /// <summary>
        /// Returns true at the first other bot whose owner e-mail matches, and false if the
        /// collection is empty or nothing matches.
        /// </summary>
        private bool passportAlreadyUsed(string passport)
        {
            System.Collections.IEnumerator e = appli.mb.botEnumerator;

            // Reset is needed because the enumerator is shared state taken from appli.mb and may
            // already be advanced.
            e.Reset();
            while (e.MoveNext())
            {
                msnbot.msnbotapp.msnbot.bot b = (msnbot.msnbotapp.msnbot.bot)e.Current;
                // Comparison ignores case only through ToLower; the bot being built is excluded by
                // its marker name.
                if ((b.Name != "#BotUnderConstruction#")
                    && (b.ownerEmail.ToLower() == passport.ToLower()))
                {
                    return true;
                }
            }
            return false;
        }

        /// <summary>
        /// Creates the bot that btnSuivant_Click later reads back through getLastBot.
        /// </summary>
        private void ucBot1_Load(object sender, EventArgs e)
        {
            // Crée un nouveau bot.
            this.appli.mb.addBot ();
            msnbot.msnbotapp.msnbot.bot lastBot = this.appli.mb.getLastBot();

            // The marker name lets passportAlreadyUsed skip this in-progress bot, so re-entering
            // the same address on this step is not refused as a duplicate.
            lastBot.Name = "#BotUnderConstruction#";
        }
    }
}
