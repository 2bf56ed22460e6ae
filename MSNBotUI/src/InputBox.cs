using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

namespace MSNBotUI
{
	/// <summary>
	/// Ce que rend InputBox.Show : OK si l'utilisateur a validé, et le texte saisi.
	/// </summary>
	public class InputBoxResult
	{
		public bool OK;
		public string Text;
	}

	/// <summary>
	/// Boîte de saisie d'une ligne de texte (envoi d'un message, ajout d'un contact).
	/// </summary>
	public class InputBox : System.Windows.Forms.Form
	{
		private System.Windows.Forms.Label lblPrompt;
		private System.Windows.Forms.TextBox txtInput;
		private System.Windows.Forms.Button btnOK;
		private System.Windows.Forms.Button btnAnnuler;

		/// <summary>
		/// Variable nécessaire au concepteur.
		/// </summary>
		private System.ComponentModel.Container components = null;

		private InputBox()
		{
			//
			// Requis pour la prise en charge du Concepteur Windows Form
			//
			InitializeComponent();
		}

		/// <summary>
		/// Shows the box modally. A validator, when given, checks the text before the box closes.
		/// </summary>
		public static InputBoxResult Show(string prompt, string title, Icon icon, string defaultResponse, CancelEventHandler validator)
		{
			using(InputBox box = new InputBox())
			{
				box.lblPrompt.Text = prompt;
				box.Text = title;
				box.Icon = icon;
				box.txtInput.Text = defaultResponse;
				if(validator != null)
				{
					box.txtInput.Validating += validator;
				}
				InputBoxResult res = new InputBoxResult();
				res.OK = box.ShowDialog() == DialogResult.OK;
				res.Text = box.txtInput.Text;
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
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(InputBox));
			this.lblPrompt = new System.Windows.Forms.Label();
			this.txtInput = new System.Windows.Forms.TextBox();
			this.btnOK = new System.Windows.Forms.Button();
			this.btnAnnuler = new System.Windows.Forms.Button();
			this.SuspendLayout();
			// 
			// lblPrompt
			// 
			this.lblPrompt.Location = ((System.Drawing.Point)(resources.GetObject("lblPrompt.Location")));
			this.lblPrompt.Name = "lblPrompt";
			this.lblPrompt.Size = ((System.Drawing.Size)(resources.GetObject("lblPrompt.Size")));
			this.lblPrompt.TabIndex = ((int)(resources.GetObject("lblPrompt.TabIndex")));
			// 
			// txtInput
			// 
			this.txtInput.Location = ((System.Drawing.Point)(resources.GetObject("txtInput.Location")));
			this.txtInput.Name = "txtInput";
			this.txtInput.Size = ((System.Drawing.Size)(resources.GetObject("txtInput.Size")));
			this.txtInput.TabIndex = ((int)(resources.GetObject("txtInput.TabIndex")));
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
			this.btnAnnuler.CausesValidation = false;
			this.btnAnnuler.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.btnAnnuler.Location = ((System.Drawing.Point)(resources.GetObject("btnAnnuler.Location")));
			this.btnAnnuler.Name = "btnAnnuler";
			this.btnAnnuler.Size = ((System.Drawing.Size)(resources.GetObject("btnAnnuler.Size")));
			this.btnAnnuler.TabIndex = ((int)(resources.GetObject("btnAnnuler.TabIndex")));
			this.btnAnnuler.Text = resources.GetString("btnAnnuler.Text");
			// 
			// InputBox
			// 
			this.AcceptButton = this.btnOK;
			this.CancelButton = this.btnAnnuler;
			this.ClientSize = ((System.Drawing.Size)(resources.GetObject("$this.ClientSize")));
			this.Controls.Add(this.btnAnnuler);
			this.Controls.Add(this.btnOK);
			this.Controls.Add(this.txtInput);
			this.Controls.Add(this.lblPrompt);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "InputBox";
			this.ShowInTaskbar = false;
			this.StartPosition = ((System.Windows.Forms.FormStartPosition)(resources.GetObject("$this.StartPosition")));
			this.ResumeLayout(false);

		}
		#endregion
	}
}
