/*
 * Checks the administrator's name and password against the values held by the shared StartUp
 * instance's mb. On a match it loads the configuration with the typed password, hides itself and
 * opens the main window. On a mismatch it shows an error box and stays open for another try.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using System.Resources;

namespace MSNBotUI
{
	/// <summary>
	/// Fenêtre de connexion de l'administrateur, la première que lance StartUp.Main.
	/// </summary>
	public class frmLogin : System.Windows.Forms.Form
	{
		private System.Windows.Forms.Label lblNom;
		private System.Windows.Forms.Label lblPass;
		private SteepValley.Windows.Forms.XPTextBox txtNom;
		private SteepValley.Windows.Forms.XPTextBox txtPass;
		private System.Windows.Forms.Button btnValider;
		private ResourceManager resources;
		private StartUp appli;

		/// <summary>
		/// Variable nécessaire au concepteur.
		/// </summary>
		private System.ComponentModel.Container components = null;

		public frmLogin()
		{
			//
			// Requis pour la prise en charge du Concepteur Windows Form
			//
			InitializeComponent();
			appli = StartUp.getInstance();
			// Kept in a field so the click handler can read the error strings, because the manager
			// built in InitializeComponent is local to that method.
			resources = new ResourceManager(typeof(frmLogin));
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
			}
			base.Dispose( disposing );
		}

		#region Code généré par le Concepteur Windows Form
		/// <summary>
		/// Méthode requise pour la prise en charge du concepteur - ne modifiez pas
		/// le contenu de cette méthode avec l'éditeur de code.
		/// </summary>
		private void InitializeComponent()
		{
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(frmLogin));
			this.lblNom = new System.Windows.Forms.Label();
			this.lblPass = new System.Windows.Forms.Label();
			this.txtNom = new SteepValley.Windows.Forms.XPTextBox();
			this.txtPass = new SteepValley.Windows.Forms.XPTextBox();
			this.btnValider = new System.Windows.Forms.Button();
			this.SuspendLayout();
			// 
			// lblNom
			// 
			this.lblNom.Location = ((System.Drawing.Point)(resources.GetObject("lblNom.Location")));
			this.lblNom.Name = "lblNom";
			this.lblNom.Size = ((System.Drawing.Size)(resources.GetObject("lblNom.Size")));
			this.lblNom.TabIndex = ((int)(resources.GetObject("lblNom.TabIndex")));
			this.lblNom.Text = resources.GetString("lblNom.Text");
			// 
			// txtNom
			// 
			this.txtNom.Location = ((System.Drawing.Point)(resources.GetObject("txtNom.Location")));
			this.txtNom.Name = "txtNom";
			this.txtNom.Size = ((System.Drawing.Size)(resources.GetObject("txtNom.Size")));
			this.txtNom.TabIndex = ((int)(resources.GetObject("txtNom.TabIndex")));
			// 
			// lblPass
			// 
			this.lblPass.Location = ((System.Drawing.Point)(resources.GetObject("lblPass.Location")));
			this.lblPass.Name = "lblPass";
			this.lblPass.Size = ((System.Drawing.Size)(resources.GetObject("lblPass.Size")));
			this.lblPass.TabIndex = ((int)(resources.GetObject("lblPass.TabIndex")));
			this.lblPass.Text = resources.GetString("lblPass.Text");
			// 
			// txtPass
			// 
			this.txtPass.Location = ((System.Drawing.Point)(resources.GetObject("txtPass.Location")));
			this.txtPass.Name = "txtPass";
			this.txtPass.PasswortChar = ((char)(resources.GetObject("txtPass.PasswortChar")));
			this.txtPass.Size = ((System.Drawing.Size)(resources.GetObject("txtPass.Size")));
			this.txtPass.TabIndex = ((int)(resources.GetObject("txtPass.TabIndex")));
			// 
			// btnValider
			// 
			this.btnValider.Location = ((System.Drawing.Point)(resources.GetObject("btnValider.Location")));
			this.btnValider.Name = "btnValider";
			this.btnValider.Size = ((System.Drawing.Size)(resources.GetObject("btnValider.Size")));
			this.btnValider.TabIndex = ((int)(resources.GetObject("btnValider.TabIndex")));
			this.btnValider.Text = resources.GetString("btnValider.Text");
			this.btnValider.Click += new System.EventHandler(this.btnValider_Click);
			// 
			// frmLogin
			// 
			this.AcceptButton = this.btnValider;
			this.ClientSize = ((System.Drawing.Size)(resources.GetObject("$this.ClientSize")));
			this.Controls.Add(this.btnValider);
			this.Controls.Add(this.txtPass);
			this.Controls.Add(this.lblPass);
			this.Controls.Add(this.txtNom);
			this.Controls.Add(this.lblNom);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.Name = "frmLogin";
			this.StartPosition = ((System.Windows.Forms.FormStartPosition)(resources.GetObject("$this.StartPosition")));
			this.Text = resources.GetString("$this.Text");
			this.ResumeLayout(false);

		}
		#endregion

		/// <summary>
		/// The typed password is compared through the same hash as the stored one, then kept as
		/// the key of every bot password. The login only hides: Application.Run ends with it.
		/// </summary>
		private void btnValider_Click(object sender, System.EventArgs e)
		{
			// Both the name and the hashed password must match, and a wrong name gets the same
			// message as a wrong password.
			if(txtNom.Text == appli.mb.adminName
				&& msnbot.msnbotapp.msnbot.cryptAdminPassword(txtPass.Text) == appli.mb.adminPassword)
			{
				// Set before loadConfiguration, because frmPrincipale later passes the same value
				// to saveConfiguration.
				appli.passLogin = txtPass.Text;
				appli.mb.loadConfiguration(appli.passLogin);
				this.Hide();
				frmPrincipale frm = new frmPrincipale();
				frm.Show();
			}
			else
			{
				MessageBox.Show(resources.GetString("msgBoxLogin.Text"), resources.GetString("msgBoxLogin.Title"), MessageBoxButtons.OK, MessageBoxIcon.Error);
			}
		}
	}
}
