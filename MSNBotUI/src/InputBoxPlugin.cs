using System;
using System.Drawing;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;

namespace MSNBotUI
{
	/// <summary>
	/// Ce que rend InputBoxPlugin.Show : OK si l'utilisateur a validé, et le plugin choisi.
	/// </summary>
	public class InputBoxPluginResult
	{
		public bool OK;
		public string Text;
	}

	/// <summary>
	/// Boîte de choix d'un plugin parmi ceux du dossier plugins.
	/// </summary>
	public class InputBoxPlugin : System.Windows.Forms.Form
	{
		private System.Windows.Forms.Label lblHeader;
		private System.Windows.Forms.Label lblPrompt;
		private System.Windows.Forms.ListBox lstPlugins;
		private System.Windows.Forms.Button btnOK;
		private System.Windows.Forms.Button btnAnnuler;
		private StartUp appli;

		/// <summary>
		/// Variable nécessaire au concepteur.
		/// </summary>
		private System.ComponentModel.Container components = null;

		private InputBoxPlugin()
		{
			//
			// Requis pour la prise en charge du Concepteur Windows Form
			//
			InitializeComponent();
			appli = StartUp.getInstance();
		}

		/// <summary>
		/// Shows the box modally; the result's Text is the picked plug-in as ucBot4 names it.
		/// </summary>
		public static InputBoxPluginResult Show(string header, string prompt, string title, Icon icon)
		{
			using(InputBoxPlugin box = new InputBoxPlugin())
			{
				box.lblHeader.Text = header;
				box.lblPrompt.Text = prompt;
				box.Text = title;
				box.Icon = icon;
				InputBoxPluginResult res = new InputBoxPluginResult();
				res.OK = box.ShowDialog() == DialogResult.OK && box.lstPlugins.SelectedItem != null;
				res.Text = res.OK ? box.lstPlugins.SelectedItem.ToString() : "";
				return res;
			}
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
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(InputBoxPlugin));
			this.lblHeader = new System.Windows.Forms.Label();
			this.lblPrompt = new System.Windows.Forms.Label();
			this.lstPlugins = new System.Windows.Forms.ListBox();
			this.btnOK = new System.Windows.Forms.Button();
			this.btnAnnuler = new System.Windows.Forms.Button();
			this.SuspendLayout();
			// 
			// lblHeader
			// 
			this.lblHeader.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Bold);
			this.lblHeader.Location = ((System.Drawing.Point)(resources.GetObject("lblHeader.Location")));
			this.lblHeader.Name = "lblHeader";
			this.lblHeader.Size = ((System.Drawing.Size)(resources.GetObject("lblHeader.Size")));
			this.lblHeader.TabIndex = ((int)(resources.GetObject("lblHeader.TabIndex")));
			// 
			// lblPrompt
			// 
			this.lblPrompt.Location = ((System.Drawing.Point)(resources.GetObject("lblPrompt.Location")));
			this.lblPrompt.Name = "lblPrompt";
			this.lblPrompt.Size = ((System.Drawing.Size)(resources.GetObject("lblPrompt.Size")));
			this.lblPrompt.TabIndex = ((int)(resources.GetObject("lblPrompt.TabIndex")));
			// 
			// lstPlugins
			// 
			this.lstPlugins.Location = ((System.Drawing.Point)(resources.GetObject("lstPlugins.Location")));
			this.lstPlugins.Name = "lstPlugins";
			this.lstPlugins.Size = ((System.Drawing.Size)(resources.GetObject("lstPlugins.Size")));
			this.lstPlugins.TabIndex = ((int)(resources.GetObject("lstPlugins.TabIndex")));
			// 
			// btnOK
			// 
			this.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK;
			this.btnOK.Location = ((System.Drawing.Point)(resources.GetObject("btnOK.Location")));
			this.btnOK.Name = "btnOK";
			this.btnOK.Size = ((System.Drawing.Size)(resources.GetObject("btnOK.Size")));
			this.btnOK.TabIndex = ((int)(resources.GetObject("btnOK.TabIndex")));
			this.btnOK.Text = resources.GetString("btnOK.Text");
			// 
			// btnAnnuler
			// 
			this.btnAnnuler.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.btnAnnuler.Location = ((System.Drawing.Point)(resources.GetObject("btnAnnuler.Location")));
			this.btnAnnuler.Name = "btnAnnuler";
			this.btnAnnuler.Size = ((System.Drawing.Size)(resources.GetObject("btnAnnuler.Size")));
			this.btnAnnuler.TabIndex = ((int)(resources.GetObject("btnAnnuler.TabIndex")));
			this.btnAnnuler.Text = resources.GetString("btnAnnuler.Text");
			// 
			// InputBoxPlugin
			// 
			this.AcceptButton = this.btnOK;
			this.CancelButton = this.btnAnnuler;
			this.ClientSize = ((System.Drawing.Size)(resources.GetObject("$this.ClientSize")));
			this.Controls.Add(this.btnAnnuler);
			this.Controls.Add(this.btnOK);
			this.Controls.Add(this.lstPlugins);
			this.Controls.Add(this.lblPrompt);
			this.Controls.Add(this.lblHeader);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "InputBoxPlugin";
			this.ShowInTaskbar = false;
			this.StartPosition = ((System.Windows.Forms.FormStartPosition)(resources.GetObject("$this.StartPosition")));
			this.Load += new System.EventHandler(this.InputBoxPlugin_Load);
			this.ResumeLayout(false);

		}
		#endregion

		private void InputBoxPlugin_Load(object sender, System.EventArgs e)
		{
			// Same list and names as ucBot4: the plugins folder's files, each up to its first dot.
			IEnumerator plugins = appli.mb.pluginEnumerator;
			while(plugins.MoveNext())
			{
				lstPlugins.Items.Add(plugins.Current.ToString().Split('.')[0]);
			}
			if(lstPlugins.Items.Count > 0)
			{
				lstPlugins.SelectedIndex = 0;
			}
		}
	}
}
