using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

namespace MSNBotUI
{
	/// <summary>
	/// Panel for changing the administrator's password.
	/// </summary>
	public class ucPass : System.Windows.Forms.UserControl
	{
		private System.Windows.Forms.Button btnValider;
		private System.Windows.Forms.Label lblNewPass;
		private System.Resources.ResourceManager resources;
		private StartUp appli;
		private SteepValley.Windows.Forms.XPTextBox txtNewPass;

		/// <summary> 
		/// Variable nécessaire au concepteur.
		/// </summary>
		private System.ComponentModel.Container components = null;

		public ucPass()
		{
			// Cet appel est requis par le Concepteur de formulaires Windows.
			InitializeComponent();

			appli = StartUp.getInstance();
			resources = new System.Resources.ResourceManager(typeof(ucPass));
		}

		/// <summary>
		/// Nettoyage des ressources utilisées.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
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
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(ucPass));
			this.btnValider = new System.Windows.Forms.Button();
			this.txtNewPass = new SteepValley.Windows.Forms.XPTextBox();
			this.lblNewPass = new System.Windows.Forms.Label();
			this.SuspendLayout();
			// 
			// btnValider
			// 
			this.btnValider.BackColor = System.Drawing.SystemColors.Control;
			this.btnValider.Location = ((System.Drawing.Point)(resources.GetObject("btnValider.Location")));
			this.btnValider.Name = "btnValider";
			this.btnValider.Size = ((System.Drawing.Size)(resources.GetObject("btnValider.Size")));
			this.btnValider.TabIndex = ((int)(resources.GetObject("btnValider.TabIndex")));
			this.btnValider.Text = resources.GetString("btnValider.Text");
			this.btnValider.Click += new System.EventHandler(this.btnValider_Click);
			// 
			// txtNewPass
			// 
			this.txtNewPass.Location = ((System.Drawing.Point)(resources.GetObject("txtNewPass.Location")));
			this.txtNewPass.Name = "txtNewPass";
			this.txtNewPass.PasswortChar = ((char)(resources.GetObject("txtNewPass.PasswortChar")));
			this.txtNewPass.Size = ((System.Drawing.Size)(resources.GetObject("txtNewPass.Size")));
			this.txtNewPass.TabIndex = ((int)(resources.GetObject("txtNewPass.TabIndex")));
			// 
			// lblNewPass
			// 
			this.lblNewPass.BackColor = System.Drawing.SystemColors.ControlLightLight;
			this.lblNewPass.Location = ((System.Drawing.Point)(resources.GetObject("lblNewPass.Location")));
			this.lblNewPass.Name = "lblNewPass";
			this.lblNewPass.Size = ((System.Drawing.Size)(resources.GetObject("lblNewPass.Size")));
			this.lblNewPass.TabIndex = ((int)(resources.GetObject("lblNewPass.TabIndex")));
			this.lblNewPass.Text = resources.GetString("lblNewPass.Text");
			// 
			// ucPass
			// 
			this.BackColor = System.Drawing.SystemColors.ControlLightLight;
			this.Controls.Add(this.btnValider);
			this.Controls.Add(this.txtNewPass);
			this.Controls.Add(this.lblNewPass);
			this.Location = ((System.Drawing.Point)(resources.GetObject("$this.Location")));
			this.Name = "ucPass";
			this.Size = ((System.Drawing.Size)(resources.GetObject("$this.Size")));
			this.ResumeLayout(false);

		}
		#endregion

		/// <summary>
		/// The new password becomes the login password too, so the save re-encrypts the bots'
		/// passwords with it, and the next login's key opens them.
		/// </summary>
		private void btnValider_Click(object sender, System.EventArgs e)
		{
			appli.mb.setAdminPassword(txtNewPass.Text);
			appli.passLogin = txtNewPass.Text;
			appli.mb.saveConfiguration(appli.passLogin);
			MessageBox.Show(resources.GetString("msgBoxSave.Text"), resources.GetString("msgBoxSave.Title"), MessageBoxButtons.OK, MessageBoxIcon.Information);
		}
	}
}
