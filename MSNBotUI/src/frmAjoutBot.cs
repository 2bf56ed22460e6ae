using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

namespace MSNBotUI
{
	/// <summary>
	/// Fenêtre de l'assistant d'ajout d'un bot : ucBot1 puis chaque étape remplace la première.
	/// </summary>
	public class frmAjoutBot : System.Windows.Forms.Form
	{
		private ucBot1 ucEtape1;
		private StartUp appli;
		private bool _operationCanceled = true;

		/// <summary>
		/// Variable nécessaire au concepteur.
		/// </summary>
		private System.ComponentModel.Container components = null;

		public frmAjoutBot()
		{
			//
			// Requis pour la prise en charge du Concepteur Windows Form
			//
			InitializeComponent();
			appli = StartUp.getInstance();
		}

		/// <summary>
		/// Stays true until ucBot4 has saved the bot.
		/// </summary>
		public bool operationCanceled
		{
			get{return _operationCanceled;}
			set{_operationCanceled=value;}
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
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(frmAjoutBot));
			this.ucEtape1 = new ucBot1();
			this.SuspendLayout();
			// 
			// ucEtape1
			// 
			this.ucEtape1.Location = ((System.Drawing.Point)(resources.GetObject("ucEtape1.Location")));
			this.ucEtape1.Name = "ucEtape1";
			this.ucEtape1.TabIndex = ((int)(resources.GetObject("ucEtape1.TabIndex")));
			// 
			// frmAjoutBot
			// 
			this.ClientSize = ((System.Drawing.Size)(resources.GetObject("$this.ClientSize")));
			this.Controls.Add(this.ucEtape1);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "frmAjoutBot";
			this.ShowInTaskbar = false;
			this.StartPosition = ((System.Windows.Forms.FormStartPosition)(resources.GetObject("$this.StartPosition")));
			this.Text = resources.GetString("$this.Text");
			this.Closed += new System.EventHandler(this.frmAjoutBot_Closed);
			this.ResumeLayout(false);

		}
		#endregion

		/// <summary>
		/// A wizard closed before ucBot4 saved takes back the bot that ucBot1_Load added.
		/// </summary>
		private void frmAjoutBot_Closed(object sender, System.EventArgs e)
		{
			if(operationCanceled)
			{
				appli.mb.deleteBot(appli.mb.getLastBot().Name);
			}
		}
	}
}
