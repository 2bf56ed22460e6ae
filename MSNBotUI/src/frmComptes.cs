/*
 * Runs an accounts window whose right-hand panel shows one of three user controls at a time,
 * chosen by two link labels on the left. The constructor builds all three controls, Load puts the
 * first one into panelDroit, and each link click swaps its own control in. The controls outlive
 * each swap, so Dispose releases them itself.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

namespace MSNBotUI
{
    public class frmComptes : System.Windows.Forms.Form
    {
        private System.Windows.Forms.Panel panelGauche;
        /// <summary>
        /// Holds the currently displayed user control; the swap logic below expects exactly one
        /// child here.
        /// </summary>
        private System.Windows.Forms.Panel panelDroit;
        private SteepValley.Windows.Forms.ThemedControls.ThemeListener listener;
		private SteepValley.Windows.Forms.XPLinkedLabelIcon llModifPass;
		private SteepValley.Windows.Forms.XPLinkedLabelIcon llModifNom;
		private SteepValley.Windows.Forms.ThemedControls.XPSoftBarrier xpSoftBarrier1;
		/// <summary>
		/// Shown first, from the Load handler; the two links never bring it back.
		/// </summary>
		private ucUtil ucU; 
		private ucPass ucPassword;
		private ucNom ucNomAdmin;

	
        /// <summary>
        /// Variable nécessaire au concepteur.
        /// </summary>
        private System.ComponentModel.Container components = null;

        /// <summary>
        /// The theme listener is created after InitializeComponent so the form's controls exist
        /// when it attaches.
        /// </summary>
        public frmComptes()
        {
            //
            // Requis pour la prise en charge du Concepteur Windows Form
            //
            InitializeComponent();
            // instanciation du thème XP
            this.listener = new SteepValley.Windows.Forms.ThemedControls.ThemeListener(this);
			// The three user controls are created once and reused, so switching back to a panel
			// shows the same instance with whatever it last held.
			ucU = new ucUtil();
			// These must exist before Load fires, because the handlers only add or remove them and
			// never create them.
			ucNomAdmin = new ucNom();
			ucPassword = new ucPass();
        }

        /// <summary>
        /// Nettoyage des ressources utilisées.
        /// </summary>
        protected override void Dispose( bool disposing )
        {
            if( disposing )
            {
                if (components != null) 
                {
                    components.Dispose();
                }
                // The panels not shown at the close are no longer children of the form.
                ucU.Dispose();
                ucNomAdmin.Dispose();
                ucPassword.Dispose();
            }
            // Runs after the three user controls are released, so the form's own child controls
            // are disposed last.
            base.Dispose( disposing );
        }
		#region Code généré par le Concepteur Windows Form
        /// <summary>
        /// Méthode requise pour la prise en charge du concepteur - ne modifiez pas
        /// le contenu de cette méthode avec l'éditeur de code.
        /// </summary>
        private void InitializeComponent() 
		{
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(frmComptes));
			this.llModifPass = new SteepValley.Windows.Forms.XPLinkedLabelIcon();
			this.xpSoftBarrier1 = new SteepValley.Windows.Forms.ThemedControls.XPSoftBarrier();
			this.panelDroit = new System.Windows.Forms.Panel();
			this.panelGauche = new System.Windows.Forms.Panel();
			this.llModifNom = new SteepValley.Windows.Forms.XPLinkedLabelIcon();
			this.xpSoftBarrier1.SuspendLayout();
			this.SuspendLayout();
			// 
			// llModifPass
			// 
			this.llModifPass.AccessibleDescription = ((string)(resources.GetObject("llModifPass.AccessibleDescription")));
			this.llModifPass.AccessibleName = ((string)(resources.GetObject("llModifPass.AccessibleName")));
			this.llModifPass.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("llModifPass.Anchor")));
			this.llModifPass.AutoScroll = ((bool)(resources.GetObject("llModifPass.AutoScroll")));
			this.llModifPass.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("llModifPass.AutoScrollMargin")));
			this.llModifPass.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("llModifPass.AutoScrollMinSize")));
			this.llModifPass.BackColor = System.Drawing.SystemColors.ControlLight;
			this.llModifPass.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("llModifPass.BackgroundImage")));
			this.llModifPass.DisabledLinkColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			this.llModifPass.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("llModifPass.Dock")));
			this.llModifPass.Enabled = ((bool)(resources.GetObject("llModifPass.Enabled")));
			this.llModifPass.Font = ((System.Drawing.Font)(resources.GetObject("llModifPass.Font")));
			this.llModifPass.Icon = ((System.Drawing.Icon)(resources.GetObject("llModifPass.Icon")));
			this.llModifPass.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("llModifPass.ImeMode")));
			this.llModifPass.LinkArea = new System.Windows.Forms.LinkArea(0, 24);
			this.llModifPass.LinkColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(255)));
			this.llModifPass.Location = ((System.Drawing.Point)(resources.GetObject("llModifPass.Location")));
			this.llModifPass.Name = "llModifPass";
			this.llModifPass.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("llModifPass.RightToLeft")));
			this.llModifPass.Size = ((System.Drawing.Size)(resources.GetObject("llModifPass.Size")));
			this.llModifPass.TabIndex = ((int)(resources.GetObject("llModifPass.TabIndex")));
			this.llModifPass.Text = resources.GetString("llModifPass.Text");
			this.llModifPass.Visible = ((bool)(resources.GetObject("llModifPass.Visible")));
			this.llModifPass.VisitedLinkColor = System.Drawing.Color.FromArgb(((System.Byte)(128)), ((System.Byte)(0)), ((System.Byte)(128)));
			this.llModifPass.LinkClicked += new System.EventHandler(this.llModifPass_LinkClicked);
			// 
			// xpSoftBarrier1
			// 
			this.xpSoftBarrier1.AccessibleDescription = ((string)(resources.GetObject("xpSoftBarrier1.AccessibleDescription")));
			this.xpSoftBarrier1.AccessibleName = ((string)(resources.GetObject("xpSoftBarrier1.AccessibleName")));
			this.xpSoftBarrier1.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("xpSoftBarrier1.Anchor")));
			this.xpSoftBarrier1.AutoScroll = ((bool)(resources.GetObject("xpSoftBarrier1.AutoScroll")));
			this.xpSoftBarrier1.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("xpSoftBarrier1.AutoScrollMargin")));
			this.xpSoftBarrier1.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("xpSoftBarrier1.AutoScrollMinSize")));
			this.xpSoftBarrier1.BackColor = System.Drawing.Color.Transparent;
			this.xpSoftBarrier1.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("xpSoftBarrier1.BackgroundImage")));
			this.xpSoftBarrier1.Controls.Add(this.panelDroit);
			this.xpSoftBarrier1.Controls.Add(this.panelGauche);
			this.xpSoftBarrier1.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("xpSoftBarrier1.Dock")));
			this.xpSoftBarrier1.DockPadding.Top = 48;
			this.xpSoftBarrier1.Enabled = ((bool)(resources.GetObject("xpSoftBarrier1.Enabled")));
			this.xpSoftBarrier1.Font = ((System.Drawing.Font)(resources.GetObject("xpSoftBarrier1.Font")));
			this.xpSoftBarrier1.HeaderText = resources.GetString("xpSoftBarrier1.HeaderText");
			this.xpSoftBarrier1.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("xpSoftBarrier1.ImeMode")));
			this.xpSoftBarrier1.Location = ((System.Drawing.Point)(resources.GetObject("xpSoftBarrier1.Location")));
			this.xpSoftBarrier1.Name = "xpSoftBarrier1";
			this.xpSoftBarrier1.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("xpSoftBarrier1.RightToLeft")));
			this.xpSoftBarrier1.ShowHeader = ((bool)(resources.GetObject("xpSoftBarrier1.ShowHeader")));
			this.xpSoftBarrier1.Size = ((System.Drawing.Size)(resources.GetObject("xpSoftBarrier1.Size")));
			this.xpSoftBarrier1.TabIndex = ((int)(resources.GetObject("xpSoftBarrier1.TabIndex")));
			this.xpSoftBarrier1.ThemeFormat.BottomBodyColor = System.Drawing.Color.FromArgb(((System.Byte)(90)), ((System.Byte)(126)), ((System.Byte)(220)));
			this.xpSoftBarrier1.ThemeFormat.HeaderHeight = 48;
			this.xpSoftBarrier1.ThemeFormat.HeaderTextColor = System.Drawing.Color.FromArgb(((System.Byte)(214)), ((System.Byte)(223)), ((System.Byte)(245)));
			this.xpSoftBarrier1.ThemeFormat.HeaderTextFont = new System.Drawing.Font("Franklin Gothic Medium", 14F, System.Drawing.FontStyle.Bold);
			this.xpSoftBarrier1.ThemeFormat.LeftHeaderColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(51)), ((System.Byte)(153)));
			this.xpSoftBarrier1.ThemeFormat.RightHeaderColor = System.Drawing.Color.FromArgb(((System.Byte)(40)), ((System.Byte)(91)), ((System.Byte)(197)));
			this.xpSoftBarrier1.ThemeFormat.TopBodyColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(130)), ((System.Byte)(210)));
			this.xpSoftBarrier1.Visible = ((bool)(resources.GetObject("xpSoftBarrier1.Visible")));
			// 
			// panelDroit
			// 
			this.panelDroit.AccessibleDescription = ((string)(resources.GetObject("panelDroit.AccessibleDescription")));
			this.panelDroit.AccessibleName = ((string)(resources.GetObject("panelDroit.AccessibleName")));
			this.panelDroit.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("panelDroit.Anchor")));
			this.panelDroit.AutoScroll = ((bool)(resources.GetObject("panelDroit.AutoScroll")));
			this.panelDroit.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("panelDroit.AutoScrollMargin")));
			this.panelDroit.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("panelDroit.AutoScrollMinSize")));
			this.panelDroit.BackColor = System.Drawing.SystemColors.ControlLightLight;
			this.panelDroit.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("panelDroit.BackgroundImage")));
			this.panelDroit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelDroit.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("panelDroit.Dock")));
			this.panelDroit.Enabled = ((bool)(resources.GetObject("panelDroit.Enabled")));
			this.panelDroit.Font = ((System.Drawing.Font)(resources.GetObject("panelDroit.Font")));
			this.panelDroit.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("panelDroit.ImeMode")));
			this.panelDroit.Location = ((System.Drawing.Point)(resources.GetObject("panelDroit.Location")));
			this.panelDroit.Name = "panelDroit";
			this.panelDroit.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("panelDroit.RightToLeft")));
			this.panelDroit.Size = ((System.Drawing.Size)(resources.GetObject("panelDroit.Size")));
			this.panelDroit.TabIndex = ((int)(resources.GetObject("panelDroit.TabIndex")));
			this.panelDroit.Text = resources.GetString("panelDroit.Text");
			this.panelDroit.Visible = ((bool)(resources.GetObject("panelDroit.Visible")));
			// 
			// panelGauche
			// 
			this.panelGauche.AccessibleDescription = ((string)(resources.GetObject("panelGauche.AccessibleDescription")));
			this.panelGauche.AccessibleName = ((string)(resources.GetObject("panelGauche.AccessibleName")));
			this.panelGauche.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("panelGauche.Anchor")));
			this.panelGauche.AutoScroll = ((bool)(resources.GetObject("panelGauche.AutoScroll")));
			this.panelGauche.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("panelGauche.AutoScrollMargin")));
			this.panelGauche.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("panelGauche.AutoScrollMinSize")));
			this.panelGauche.BackColor = System.Drawing.SystemColors.ControlLight;
			this.panelGauche.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("panelGauche.BackgroundImage")));
			this.panelGauche.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelGauche.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("panelGauche.Dock")));
			this.panelGauche.Enabled = ((bool)(resources.GetObject("panelGauche.Enabled")));
			this.panelGauche.Font = ((System.Drawing.Font)(resources.GetObject("panelGauche.Font")));
			this.panelGauche.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("panelGauche.ImeMode")));
			this.panelGauche.Location = ((System.Drawing.Point)(resources.GetObject("panelGauche.Location")));
			this.panelGauche.Name = "panelGauche";
			this.panelGauche.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("panelGauche.RightToLeft")));
			this.panelGauche.Size = ((System.Drawing.Size)(resources.GetObject("panelGauche.Size")));
			this.panelGauche.TabIndex = ((int)(resources.GetObject("panelGauche.TabIndex")));
			this.panelGauche.Text = resources.GetString("panelGauche.Text");
			this.panelGauche.Visible = ((bool)(resources.GetObject("panelGauche.Visible")));
			// 
			// llModifNom
			// 
			this.llModifNom.AccessibleDescription = ((string)(resources.GetObject("llModifNom.AccessibleDescription")));
			this.llModifNom.AccessibleName = ((string)(resources.GetObject("llModifNom.AccessibleName")));
			this.llModifNom.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("llModifNom.Anchor")));
			this.llModifNom.AutoScroll = ((bool)(resources.GetObject("llModifNom.AutoScroll")));
			this.llModifNom.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("llModifNom.AutoScrollMargin")));
			this.llModifNom.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("llModifNom.AutoScrollMinSize")));
			this.llModifNom.BackColor = System.Drawing.SystemColors.ControlLight;
			this.llModifNom.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("llModifNom.BackgroundImage")));
			this.llModifNom.DisabledLinkColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			this.llModifNom.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("llModifNom.Dock")));
			this.llModifNom.Enabled = ((bool)(resources.GetObject("llModifNom.Enabled")));
			this.llModifNom.Font = ((System.Drawing.Font)(resources.GetObject("llModifNom.Font")));
			this.llModifNom.Icon = ((System.Drawing.Icon)(resources.GetObject("llModifNom.Icon")));
			this.llModifNom.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("llModifNom.ImeMode")));
			this.llModifNom.LinkArea = new System.Windows.Forms.LinkArea(0, 24);
			this.llModifNom.LinkColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(255)));
			this.llModifNom.Location = ((System.Drawing.Point)(resources.GetObject("llModifNom.Location")));
			this.llModifNom.Name = "llModifNom";
			this.llModifNom.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("llModifNom.RightToLeft")));
			this.llModifNom.Size = ((System.Drawing.Size)(resources.GetObject("llModifNom.Size")));
			this.llModifNom.TabIndex = ((int)(resources.GetObject("llModifNom.TabIndex")));
			this.llModifNom.Text = resources.GetString("llModifNom.Text");
			this.llModifNom.Visible = ((bool)(resources.GetObject("llModifNom.Visible")));
			this.llModifNom.VisitedLinkColor = System.Drawing.Color.FromArgb(((System.Byte)(128)), ((System.Byte)(0)), ((System.Byte)(128)));
			this.llModifNom.LinkClicked += new System.EventHandler(this.llModifNom_LinkClicked);
			// 
			// frmComptes
			// 
			this.AccessibleDescription = ((string)(resources.GetObject("$this.AccessibleDescription")));
			this.AccessibleName = ((string)(resources.GetObject("$this.AccessibleName")));
			this.AutoScaleBaseSize = ((System.Drawing.Size)(resources.GetObject("$this.AutoScaleBaseSize")));
			this.AutoScroll = ((bool)(resources.GetObject("$this.AutoScroll")));
			this.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("$this.AutoScrollMargin")));
			this.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("$this.AutoScrollMinSize")));
			this.BackColor = System.Drawing.SystemColors.ControlLightLight;
			this.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("$this.BackgroundImage")));
			this.ClientSize = ((System.Drawing.Size)(resources.GetObject("$this.ClientSize")));
			this.Controls.Add(this.llModifNom);
			this.Controls.Add(this.llModifPass);
			this.Controls.Add(this.xpSoftBarrier1);
			this.Enabled = ((bool)(resources.GetObject("$this.Enabled")));
			this.Font = ((System.Drawing.Font)(resources.GetObject("$this.Font")));
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
			this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("$this.ImeMode")));
			this.Location = ((System.Drawing.Point)(resources.GetObject("$this.Location")));
			this.MaximizeBox = false;
			this.MaximumSize = ((System.Drawing.Size)(resources.GetObject("$this.MaximumSize")));
			this.MinimumSize = ((System.Drawing.Size)(resources.GetObject("$this.MinimumSize")));
			this.Name = "frmComptes";
			this.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("$this.RightToLeft")));
			this.StartPosition = ((System.Windows.Forms.FormStartPosition)(resources.GetObject("$this.StartPosition")));
			this.Text = resources.GetString("$this.Text");
			this.Load += new System.EventHandler(this.frmComptes_Load);
			this.xpSoftBarrier1.ResumeLayout(false);
			this.ResumeLayout(false);

		}
		#endregion

		private void frmComptes_Load(object sender, System.EventArgs e)
		{
			// The user panel is added on Load, after InitializeComponent has built panelDroit, so
			// it is the only child when a link is first clicked.
			panelDroit.Controls.Add(ucU);		
		}

		/// <summary>
		/// Example: with ucPassword shown, Count is 1, so ucPassword is removed and ucNomAdmin is
		/// added, leaving Count at 1. Clicking this link again removes ucNomAdmin and adds the same
		/// instance back.
		/// </summary>
		private void llModifNom_LinkClicked(object sender, System.EventArgs e)
		{
			// Count is 1 only when a panel is already shown: remove it so the new one replaces it
			// rather than being added alongside. With two or more children nothing is removed.
			if(panelDroit.Controls.Count == 1)
				panelDroit.Controls.RemoveAt(0);
			this.panelDroit.Controls.Add(ucNomAdmin);
		}

		private void llModifPass_LinkClicked(object sender, System.EventArgs e)
		{
			// Same swap rule as llModifNom: a clicked link replaces the single child.
			if(panelDroit.Controls.Count == 1)
				panelDroit.Controls.RemoveAt(0);
			// The previous child is only detached, not disposed, so it can be shown again later.
			this.panelDroit.Controls.Add(ucPassword);
		}
				
	}
}
