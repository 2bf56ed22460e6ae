/*
 * Lets the administrator name be changed through a text box and a button. The constructor takes
 * the shared StartUp object; a click passes the typed text to its bot manager, saves the
 * configuration with the login password, then shows a localized confirmation. Most layout and text
 * come from resources.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

namespace MSNBotUI
{
	/// <summary>
	/// Panel for changing the administrator's name.
	/// </summary>
	public class ucNom : System.Windows.Forms.UserControl
	{
		private System.Windows.Forms.Button btnValider;
		private System.Windows.Forms.Label lblNewNom;
		private System.Resources.ResourceManager resources;
		/// <summary>
		/// Read by the click handler for the bot manager and the login password.
		/// </summary>
		private StartUp appli;
		private SteepValley.Windows.Forms.XPTextBox txtNewNom;

		/// <summary> 
		/// Variable nécessaire au concepteur.
		/// </summary>
		private System.ComponentModel.Container components = null;

		public ucNom()
		{
			// Cet appel est requis par le Concepteur de formulaires Windows.
			InitializeComponent();

			appli = StartUp.getInstance();
			// A separate manager kept for the confirmation message, since the one in
			// InitializeComponent is local to that method.
			resources = new System.Resources.ResourceManager(typeof(ucNom));
		}

		/// <summary>
		/// Nettoyage des ressources utilisées.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// Managed components are released only on an explicit Dispose, not from a finalizer.
			if(disposing)
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Code généré par le Concepteur de composants
		/// <summary>
		/// Méthode requise pour la prise en charge du concepteur - ne modifiez pas
		/// le contenu de cette méthode avec l'éditeur de code.
		/// </summary>
		private void InitializeComponent()
		{
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(ucNom));
			this.btnValider = new System.Windows.Forms.Button();
			this.txtNewNom = new SteepValley.Windows.Forms.XPTextBox();
			this.lblNewNom = new System.Windows.Forms.Label();
			this.SuspendLayout();
			// 
			// btnValider
			// 
			this.btnValider.AccessibleDescription = resources.GetString("btnValider.AccessibleDescription");
			this.btnValider.AccessibleName = resources.GetString("btnValider.AccessibleName");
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
			this.btnValider.Visible = ((bool)(resources.GetObject("btnValider.Visible")));
			this.btnValider.Click += new System.EventHandler(this.btnValider_Click);
			// 
			// txtNewNom
			// 
			this.txtNewNom.AccessibleDescription = resources.GetString("txtNewNom.AccessibleDescription");
			this.txtNewNom.AccessibleName = resources.GetString("txtNewNom.AccessibleName");
			this.txtNewNom.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("txtNewNom.Anchor")));
			this.txtNewNom.AutoScroll = ((bool)(resources.GetObject("txtNewNom.AutoScroll")));
			this.txtNewNom.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("txtNewNom.AutoScrollMargin")));
			this.txtNewNom.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("txtNewNom.AutoScrollMinSize")));
			this.txtNewNom.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("txtNewNom.BackgroundImage")));
			this.txtNewNom.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("txtNewNom.Dock")));
			this.txtNewNom.Enabled = ((bool)(resources.GetObject("txtNewNom.Enabled")));
			this.txtNewNom.Font = ((System.Drawing.Font)(resources.GetObject("txtNewNom.Font")));
			this.txtNewNom.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("txtNewNom.ImeMode")));
			this.txtNewNom.Location = ((System.Drawing.Point)(resources.GetObject("txtNewNom.Location")));
			this.txtNewNom.Name = "txtNewNom";
			this.txtNewNom.PasswortChar = ((char)(resources.GetObject("txtNewNom.PasswortChar")));
			this.txtNewNom.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("txtNewNom.RightToLeft")));
			this.txtNewNom.Size = ((System.Drawing.Size)(resources.GetObject("txtNewNom.Size")));
			this.txtNewNom.TabIndex = ((int)(resources.GetObject("txtNewNom.TabIndex")));
			this.txtNewNom.Text = resources.GetString("txtNewNom.Text");
			this.txtNewNom.Visible = ((bool)(resources.GetObject("txtNewNom.Visible")));
			// 
			// lblNewNom
			// 
			this.lblNewNom.AccessibleDescription = resources.GetString("lblNewNom.AccessibleDescription");
			this.lblNewNom.AccessibleName = resources.GetString("lblNewNom.AccessibleName");
			this.lblNewNom.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("lblNewNom.Anchor")));
			this.lblNewNom.AutoSize = ((bool)(resources.GetObject("lblNewNom.AutoSize")));
			this.lblNewNom.BackColor = System.Drawing.SystemColors.ControlLightLight;
			this.lblNewNom.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("lblNewNom.Dock")));
			this.lblNewNom.Enabled = ((bool)(resources.GetObject("lblNewNom.Enabled")));
			this.lblNewNom.Font = ((System.Drawing.Font)(resources.GetObject("lblNewNom.Font")));
			this.lblNewNom.Image = ((System.Drawing.Image)(resources.GetObject("lblNewNom.Image")));
			this.lblNewNom.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblNewNom.ImageAlign")));
			this.lblNewNom.ImageIndex = ((int)(resources.GetObject("lblNewNom.ImageIndex")));
			this.lblNewNom.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("lblNewNom.ImeMode")));
			this.lblNewNom.Location = ((System.Drawing.Point)(resources.GetObject("lblNewNom.Location")));
			this.lblNewNom.Name = "lblNewNom";
			this.lblNewNom.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("lblNewNom.RightToLeft")));
			this.lblNewNom.Size = ((System.Drawing.Size)(resources.GetObject("lblNewNom.Size")));
			this.lblNewNom.TabIndex = ((int)(resources.GetObject("lblNewNom.TabIndex")));
			this.lblNewNom.Text = resources.GetString("lblNewNom.Text");
			this.lblNewNom.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblNewNom.TextAlign")));
			this.lblNewNom.Visible = ((bool)(resources.GetObject("lblNewNom.Visible")));
			// 
			// ucNom
			// 
			this.AccessibleDescription = resources.GetString("$this.AccessibleDescription");
			this.AccessibleName = resources.GetString("$this.AccessibleName");
			this.AutoScroll = ((bool)(resources.GetObject("$this.AutoScroll")));
			this.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("$this.AutoScrollMargin")));
			this.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("$this.AutoScrollMinSize")));
			this.BackColor = System.Drawing.SystemColors.ControlLightLight;
			this.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("$this.BackgroundImage")));
			this.Controls.Add(this.btnValider);
			this.Controls.Add(this.txtNewNom);
			this.Controls.Add(this.lblNewNom);
			this.Enabled = ((bool)(resources.GetObject("$this.Enabled")));
			this.Font = ((System.Drawing.Font)(resources.GetObject("$this.Font")));
			this.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("$this.ImeMode")));
			this.Location = ((System.Drawing.Point)(resources.GetObject("$this.Location")));
			this.Name = "ucNom";
			this.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("$this.RightToLeft")));
			this.Size = ((System.Drawing.Size)(resources.GetObject("$this.Size")));
			this.ResumeLayout(false);

		}
		#endregion

		/// <summary>
		/// Order matters: the name is handed to the bot manager before the save, so the saved
		/// configuration carries the new name. The save is given the current login password.
		/// Nothing here checks the text, so an empty name is applied and saved as typed.
		/// </summary>
		private void btnValider_Click(object sender, System.EventArgs e)
		{
			appli.mb.setAdminName(txtNewNom.Text);
			appli.mb.saveConfiguration(appli.passLogin);
			// Message text and title are looked up by key in the resource file.
			MessageBox.Show(resources.GetString("msgBoxSave.Text"), resources.GetString("msgBoxSave.Title"), MessageBoxButtons.OK, MessageBoxIcon.Information);
		}
	}
}
