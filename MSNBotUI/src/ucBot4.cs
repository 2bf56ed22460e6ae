/*
 * Final step of adding a bot, where the user picks a plugin for it. On load, the list is filled
 * with plugin names from the bot manager of the shared StartUp instance. On finish, the selected
 * plugin is given to the last added bot, every proxy setting is cleared, and the configuration is
 * saved with the stored login password. The control then marks the hosting form as not cancelled,
 * sets the application's botAdded flag and closes the form.
 */
using System;
using System.Drawing;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;
namespace MSNBotUI{
    /// <summary>
    /// Description résumée de ucBot4.
    /// </summary>
    public class ucBot4 : System.Windows.Forms.UserControl{
        private System.Windows.Forms.Label lblInfo;
        private System.Windows.Forms.Label lblEtape;
        private System.Windows.Forms.Button btnTerminer;
        private System.Windows.Forms.ListBox lstPlugins;
        private System.Windows.Forms.Label lblPlugin;
        /// <summary>
        /// Shared application object from StartUp.getInstance; gives access to the bot manager mb,
        /// passLogin and the botAdded flag.
        /// </summary>
        StartUp appli;
        /// <summary>
        /// Kept separately from the local manager in InitializeComponent so the click handler can
        /// read the warning message text.
        /// </summary>
        private System.Resources.ResourceManager resources;
        private SteepValley.Windows.Forms.ThemedControls.XPTaskPanel xpTaskPanel1;
        /// <summary>
        /// Variable nécessaire au concepteur.
        /// </summary>
        private System.ComponentModel.Container components = null;

        public ucBot4()
        {
            // Cet appel est requis par le Concepteur Windows Form.
            InitializeComponent();
            appli=StartUp.getInstance();            
            resources=new System.Resources.ResourceManager(typeof(ucBot4));
        }
        /// <summary>
        /// Nettoyage des ressources utilisées.
        /// </summary>
        protected override void Dispose(System.Boolean disposing)
        {
            // components stays null unless the designer adds container-owned components, so the
            // check avoids calling Dispose on null.
            if(disposing && components !=null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
        #region Code généré par le Concepteur de composants
        /// <summary>
        /// Méthode requise pour la prise en charge du concepteur - ne modifiez pas
        /// le contenu de cette méthode avec l'éditeur de code.
        /// </summary>
        private void InitializeComponent()
        {
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(ucBot4));
			this.xpTaskPanel1 = new SteepValley.Windows.Forms.ThemedControls.XPTaskPanel();
			this.lblEtape = new System.Windows.Forms.Label();
			this.lblInfo = new System.Windows.Forms.Label();
			this.btnTerminer = new System.Windows.Forms.Button();
			this.lstPlugins = new System.Windows.Forms.ListBox();
			this.lblPlugin = new System.Windows.Forms.Label();
			this.xpTaskPanel1.SuspendLayout();
			this.SuspendLayout();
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
			this.xpTaskPanel1.Controls.Add(this.lblEtape);
			this.xpTaskPanel1.Controls.Add(this.lblInfo);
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
			// btnTerminer
			// 
			this.btnTerminer.AccessibleDescription = resources.GetString("btnTerminer.AccessibleDescription");
			this.btnTerminer.AccessibleName = resources.GetString("btnTerminer.AccessibleName");
			this.btnTerminer.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("btnTerminer.Anchor")));
			this.btnTerminer.BackColor = System.Drawing.SystemColors.Control;
			this.btnTerminer.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("btnTerminer.BackgroundImage")));
			this.btnTerminer.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("btnTerminer.Dock")));
			this.btnTerminer.Enabled = ((bool)(resources.GetObject("btnTerminer.Enabled")));
			this.btnTerminer.FlatStyle = ((System.Windows.Forms.FlatStyle)(resources.GetObject("btnTerminer.FlatStyle")));
			this.btnTerminer.Font = ((System.Drawing.Font)(resources.GetObject("btnTerminer.Font")));
			this.btnTerminer.Image = ((System.Drawing.Image)(resources.GetObject("btnTerminer.Image")));
			this.btnTerminer.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("btnTerminer.ImageAlign")));
			this.btnTerminer.ImageIndex = ((int)(resources.GetObject("btnTerminer.ImageIndex")));
			this.btnTerminer.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("btnTerminer.ImeMode")));
			this.btnTerminer.Location = ((System.Drawing.Point)(resources.GetObject("btnTerminer.Location")));
			this.btnTerminer.Name = "btnTerminer";
			this.btnTerminer.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("btnTerminer.RightToLeft")));
			this.btnTerminer.Size = ((System.Drawing.Size)(resources.GetObject("btnTerminer.Size")));
			this.btnTerminer.TabIndex = ((int)(resources.GetObject("btnTerminer.TabIndex")));
			this.btnTerminer.Text = resources.GetString("btnTerminer.Text");
			this.btnTerminer.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("btnTerminer.TextAlign")));
			this.btnTerminer.Visible = ((bool)(resources.GetObject("btnTerminer.Visible")));
			this.btnTerminer.Click += new System.EventHandler(this.btnTerminer_Click);
			// 
			// lstPlugins
			// 
			this.lstPlugins.AccessibleDescription = resources.GetString("lstPlugins.AccessibleDescription");
			this.lstPlugins.AccessibleName = resources.GetString("lstPlugins.AccessibleName");
			this.lstPlugins.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("lstPlugins.Anchor")));
			this.lstPlugins.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("lstPlugins.BackgroundImage")));
			this.lstPlugins.ColumnWidth = ((int)(resources.GetObject("lstPlugins.ColumnWidth")));
			this.lstPlugins.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("lstPlugins.Dock")));
			this.lstPlugins.Enabled = ((bool)(resources.GetObject("lstPlugins.Enabled")));
			this.lstPlugins.Font = ((System.Drawing.Font)(resources.GetObject("lstPlugins.Font")));
			this.lstPlugins.HorizontalExtent = ((int)(resources.GetObject("lstPlugins.HorizontalExtent")));
			this.lstPlugins.HorizontalScrollbar = ((bool)(resources.GetObject("lstPlugins.HorizontalScrollbar")));
			this.lstPlugins.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("lstPlugins.ImeMode")));
			this.lstPlugins.IntegralHeight = ((bool)(resources.GetObject("lstPlugins.IntegralHeight")));
			this.lstPlugins.ItemHeight = ((int)(resources.GetObject("lstPlugins.ItemHeight")));
			this.lstPlugins.Location = ((System.Drawing.Point)(resources.GetObject("lstPlugins.Location")));
			this.lstPlugins.Name = "lstPlugins";
			this.lstPlugins.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("lstPlugins.RightToLeft")));
			this.lstPlugins.ScrollAlwaysVisible = ((bool)(resources.GetObject("lstPlugins.ScrollAlwaysVisible")));
			this.lstPlugins.Size = ((System.Drawing.Size)(resources.GetObject("lstPlugins.Size")));
			this.lstPlugins.TabIndex = ((int)(resources.GetObject("lstPlugins.TabIndex")));
			this.lstPlugins.Visible = ((bool)(resources.GetObject("lstPlugins.Visible")));
			// 
			// lblPlugin
			// 
			this.lblPlugin.AccessibleDescription = resources.GetString("lblPlugin.AccessibleDescription");
			this.lblPlugin.AccessibleName = resources.GetString("lblPlugin.AccessibleName");
			this.lblPlugin.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("lblPlugin.Anchor")));
			this.lblPlugin.AutoSize = ((bool)(resources.GetObject("lblPlugin.AutoSize")));
			this.lblPlugin.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("lblPlugin.Dock")));
			this.lblPlugin.Enabled = ((bool)(resources.GetObject("lblPlugin.Enabled")));
			this.lblPlugin.Font = ((System.Drawing.Font)(resources.GetObject("lblPlugin.Font")));
			this.lblPlugin.ForeColor = System.Drawing.SystemColors.HighlightText;
			this.lblPlugin.Image = ((System.Drawing.Image)(resources.GetObject("lblPlugin.Image")));
			this.lblPlugin.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblPlugin.ImageAlign")));
			this.lblPlugin.ImageIndex = ((int)(resources.GetObject("lblPlugin.ImageIndex")));
			this.lblPlugin.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("lblPlugin.ImeMode")));
			this.lblPlugin.Location = ((System.Drawing.Point)(resources.GetObject("lblPlugin.Location")));
			this.lblPlugin.Name = "lblPlugin";
			this.lblPlugin.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("lblPlugin.RightToLeft")));
			this.lblPlugin.Size = ((System.Drawing.Size)(resources.GetObject("lblPlugin.Size")));
			this.lblPlugin.TabIndex = ((int)(resources.GetObject("lblPlugin.TabIndex")));
			this.lblPlugin.Text = resources.GetString("lblPlugin.Text");
			this.lblPlugin.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblPlugin.TextAlign")));
			this.lblPlugin.Visible = ((bool)(resources.GetObject("lblPlugin.Visible")));
			// 
			// ucBot4
			// 
			this.AccessibleDescription = resources.GetString("$this.AccessibleDescription");
			this.AccessibleName = resources.GetString("$this.AccessibleName");
			this.AutoScroll = ((bool)(resources.GetObject("$this.AutoScroll")));
			this.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("$this.AutoScrollMargin")));
			this.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("$this.AutoScrollMinSize")));
			this.BackColor = System.Drawing.SystemColors.InactiveCaption;
			this.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("$this.BackgroundImage")));
			this.Controls.Add(this.lblPlugin);
			this.Controls.Add(this.lstPlugins);
			this.Controls.Add(this.btnTerminer);
			this.Controls.Add(this.xpTaskPanel1);
			this.Enabled = ((bool)(resources.GetObject("$this.Enabled")));
			this.Font = ((System.Drawing.Font)(resources.GetObject("$this.Font")));
			this.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("$this.ImeMode")));
			this.Location = ((System.Drawing.Point)(resources.GetObject("$this.Location")));
			this.Name = "ucBot4";
			this.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("$this.RightToLeft")));
			this.Size = ((System.Drawing.Size)(resources.GetObject("$this.Size")));
			this.Load += new System.EventHandler(this.ucBot4_Load);
			this.xpTaskPanel1.ResumeLayout(false);
			this.ResumeLayout(false);

		}
        #endregion
        private void btnTerminer_Click(object sender, System.EventArgs e)
        {
            

            // The plugin and proxy reset are applied to the most recently added bot, so the
            // earlier wizard pages must already have created it.
            msnbot.msnbotapp.msnbot.bot b=appli.mb.getLastBot();

            // Checked before the bot is changed, so a missing selection leaves the bot, the saved
            // configuration and the open form as they were.
            if(lstPlugins.SelectedItem==null)
            {
                // Both the text and the title come from this control's resources, under the
                // msgBoxPlugin.Text and msgBoxPlugin.Title keys.
                MessageBox.Show(resources.GetString("msgBoxPlugin.Text"),resources.GetString("msgBoxPlugin.Title"),MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return;
            }
            //on assigne le plugin au bot
            b.setPlugin(lstPlugins.SelectedItem.ToString());
            //on met a jour les parametre du bot
            b.webProxyHost  ="";
            // Zero port and empty strings together with None and proxyEnabled false leave the
            // bot connecting without any proxy.
            b.webProxyPort =0 ;
            b.webProxyUsername="" ;
            b.webProxyPassword = "" ;
		    b.proxyHost = "";
		    // A second proxy group, separate from the webProxy fields, which is cleared the same
		    // way.
		    b.proxyPort =	0;
		    b.proxyUsername = "";
		    b.proxyPassword = "";
		    b.proxyType = msnbot.msnbotapp.msnbot.bot.proxyTypes.None;
		    b.proxyEnabled = false;

            //on le sauvegarde
            appli.mb.saveConfiguration(appli.passLogin); 

            
         
            // Assumes this control is hosted in a frmAjoutBot; any other parent form makes this
            // cast throw.
            frmAjoutBot frm=(frmAjoutBot)this.ParentForm;
            // Flags are set before closing so the caller reads a completed, not cancelled,
            // addition.
            frm.operationCanceled=false;

            // Reached only if saveConfiguration returns without throwing, so the flag is set only
            // after a save attempt that did not fail.
            appli.botAdded=true;

            this.ParentForm.Close();
        }

        /// <summary>
        /// Items are appended without clearing the list first.
        /// </summary>
        private void ucBot4_Load(object sender, System.EventArgs e)
        {
            //on recupere la liste des plugins
            IEnumerator plugins=appli.mb.pluginEnumerator;
            while(plugins.MoveNext())
            {
                string pName=plugins.Current.ToString();
                String[] t=pName.Split('.');
                // Keeps only the text before the first dot, so "Echo.dll" is listed as "Echo" and
                // "a.b.c" as "a"; Split always returns at least one element, so t[0] exists even
                // without a dot.
                pName=t[0];
                // Names are not deduplicated, so "Echo.dll" and "Echo.cfg" would both be listed as
                // "Echo".
                lstPlugins.Items.Add( pName );
            }

            // Preselecting the first plugin only when the list is non-empty; with no plugins
            // nothing is selected, and finishing asks for one.
            if(lstPlugins.Items.Count>0)
            {
                lstPlugins.SelectedIndex=0;
            }
            lstPlugins.Refresh();
        }
  }
}
