using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

namespace MSNBotUI
{
	/// <summary>
	/// Panel showing the administrator's name, the first one frmComptes shows.
	/// </summary>
	public class ucUtil : System.Windows.Forms.UserControl
	{
		private System.Windows.Forms.Label lblUtil;
		private System.Windows.Forms.Label lblNom;
		private StartUp appli;

		/// <summary> 
		/// Variable nécessaire au concepteur.
		/// </summary>
		private System.ComponentModel.Container components = null;

		public ucUtil()
		{
			// Cet appel est requis par le Concepteur de formulaires Windows.
			InitializeComponent();

			appli = StartUp.getInstance();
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
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(ucUtil));
			this.lblUtil = new System.Windows.Forms.Label();
			this.lblNom = new System.Windows.Forms.Label();
			this.SuspendLayout();
			// 
			// lblUtil
			// 
			this.lblUtil.BackColor = System.Drawing.SystemColors.ControlLightLight;
			this.lblUtil.Location = ((System.Drawing.Point)(resources.GetObject("lblUtil.Location")));
			this.lblUtil.Name = "lblUtil";
			this.lblUtil.Size = ((System.Drawing.Size)(resources.GetObject("lblUtil.Size")));
			this.lblUtil.TabIndex = ((int)(resources.GetObject("lblUtil.TabIndex")));
			this.lblUtil.Text = resources.GetString("lblUtil.Text");
			// 
			// lblNom
			// 
			this.lblNom.BackColor = System.Drawing.SystemColors.ControlLightLight;
			this.lblNom.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold);
			this.lblNom.Location = ((System.Drawing.Point)(resources.GetObject("lblNom.Location")));
			this.lblNom.Name = "lblNom";
			this.lblNom.Size = ((System.Drawing.Size)(resources.GetObject("lblNom.Size")));
			this.lblNom.TabIndex = ((int)(resources.GetObject("lblNom.TabIndex")));
			// 
			// ucUtil
			// 
			this.BackColor = System.Drawing.SystemColors.ControlLightLight;
			this.Controls.Add(this.lblNom);
			this.Controls.Add(this.lblUtil);
			this.Location = ((System.Drawing.Point)(resources.GetObject("$this.Location")));
			this.Name = "ucUtil";
			this.Size = ((System.Drawing.Size)(resources.GetObject("$this.Size")));
			this.Load += new System.EventHandler(this.ucUtil_Load);
			this.ResumeLayout(false);

		}
		#endregion

		private void ucUtil_Load(object sender, System.EventArgs e)
		{
			lblNom.Text = appli.mb.adminName;
		}
	}
}
