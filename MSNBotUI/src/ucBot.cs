/*
 * A user control that shows and edits the bot held by the mediator as selectedBot: its name, its
 * owner's email, its connection state, its status and its display name. The display is rebuilt
 * from the mediator in ucBot_Enter, and ucBot_Paint re-runs it on each repaint while the control
 * does not hold focus. The save button writes the chosen status (only while the bot is connected)
 * and the display name back to the bot, then saves the configuration through the StartUp
 * singleton. The public modifyState and activate/desactivate methods let outside code update the
 * state label and enable or disable the inputs when the connection changes. Combo indexes 0 to 6
 * map to statuses in the same order in four places.
 */
#region Using

using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using System.Resources;
using msnbot;
using msnbotplugin.msnbotapp;
using Microsoft.Win32;

#endregion

namespace MSNBotUI
{
	/// <summary>
	/// Summary description for ucBot.
	/// </summary>
	public class ucBot : System.Windows.Forms.UserControl
	{
		private System.Windows.Forms.PictureBox pictureBuddy;
		private System.Windows.Forms.Label lblName;
		private System.Windows.Forms.Label lblMail;
		private System.Windows.Forms.Button btnValider;
		private System.Windows.Forms.Label lblStatut;
		private System.Windows.Forms.ComboBox comboStatut;
		private System.Windows.Forms.Label lblDisplayName;
		/// <summary>
		/// InitializeComponent declares its own local manager with this name, so this field stays
		/// null until the constructor assigns it after that call.
		/// </summary>
		private System.Resources.ResourceManager resources;
		/// <summary>
		/// Stays null until setMediator is called. The Enter, Paint and click handlers and the
		/// combo methods all dereference it.
		/// </summary>
		private Mediator med ;
		/// <summary>
		/// Used only by btnValider_Click, to reach the configuration save and the login passed to
		/// it.
		/// </summary>
		private StartUp appli ;
		private SteepValley.Windows.Forms.XPTextBox txtDisplayName;
		private System.Windows.Forms.Label lblState;

		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		public ucBot()
		{
		
			InitializeComponent();

			this.appli = StartUp.getInstance();
			// This manager supplies the lblState texts (lblStateDeco, lblStateCo, lblStateIsCo),
			// which are not set by InitializeComponent.
			resources = new ResourceManager(typeof(ucBot));
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Code généré par le Concepteur de composants

		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(ucBot));
			this.pictureBuddy = new System.Windows.Forms.PictureBox();
			this.lblName = new System.Windows.Forms.Label();
			this.lblMail = new System.Windows.Forms.Label();
			this.btnValider = new System.Windows.Forms.Button();
			this.lblStatut = new System.Windows.Forms.Label();
			this.comboStatut = new System.Windows.Forms.ComboBox();
			this.lblDisplayName = new System.Windows.Forms.Label();
			this.txtDisplayName = new SteepValley.Windows.Forms.XPTextBox();
			this.lblState = new System.Windows.Forms.Label();
			this.SuspendLayout();
			// 
			// pictureBuddy
			// 
			this.pictureBuddy.AccessibleDescription = resources.GetString("pictureBuddy.AccessibleDescription");
			this.pictureBuddy.AccessibleName = resources.GetString("pictureBuddy.AccessibleName");
			this.pictureBuddy.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("pictureBuddy.Anchor")));
			this.pictureBuddy.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("pictureBuddy.BackgroundImage")));
			this.pictureBuddy.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("pictureBuddy.Dock")));
			this.pictureBuddy.Enabled = ((bool)(resources.GetObject("pictureBuddy.Enabled")));
			this.pictureBuddy.Font = ((System.Drawing.Font)(resources.GetObject("pictureBuddy.Font")));
			this.pictureBuddy.Image = ((System.Drawing.Image)(resources.GetObject("pictureBuddy.Image")));
			this.pictureBuddy.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("pictureBuddy.ImeMode")));
			this.pictureBuddy.Location = ((System.Drawing.Point)(resources.GetObject("pictureBuddy.Location")));
			this.pictureBuddy.Name = "pictureBuddy";
			this.pictureBuddy.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("pictureBuddy.RightToLeft")));
			this.pictureBuddy.Size = ((System.Drawing.Size)(resources.GetObject("pictureBuddy.Size")));
			this.pictureBuddy.SizeMode = ((System.Windows.Forms.PictureBoxSizeMode)(resources.GetObject("pictureBuddy.SizeMode")));
			this.pictureBuddy.TabIndex = ((int)(resources.GetObject("pictureBuddy.TabIndex")));
			this.pictureBuddy.TabStop = false;
			this.pictureBuddy.Text = resources.GetString("pictureBuddy.Text");
			this.pictureBuddy.Visible = ((bool)(resources.GetObject("pictureBuddy.Visible")));
			// 
			// lblName
			// 
			this.lblName.AccessibleDescription = resources.GetString("lblName.AccessibleDescription");
			this.lblName.AccessibleName = resources.GetString("lblName.AccessibleName");
			this.lblName.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("lblName.Anchor")));
			this.lblName.AutoSize = ((bool)(resources.GetObject("lblName.AutoSize")));
			this.lblName.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("lblName.Dock")));
			this.lblName.Enabled = ((bool)(resources.GetObject("lblName.Enabled")));
			this.lblName.Font = ((System.Drawing.Font)(resources.GetObject("lblName.Font")));
			this.lblName.ForeColor = System.Drawing.SystemColors.Highlight;
			this.lblName.Image = ((System.Drawing.Image)(resources.GetObject("lblName.Image")));
			this.lblName.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblName.ImageAlign")));
			this.lblName.ImageIndex = ((int)(resources.GetObject("lblName.ImageIndex")));
			this.lblName.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("lblName.ImeMode")));
			this.lblName.Location = ((System.Drawing.Point)(resources.GetObject("lblName.Location")));
			this.lblName.Name = "lblName";
			this.lblName.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("lblName.RightToLeft")));
			this.lblName.Size = ((System.Drawing.Size)(resources.GetObject("lblName.Size")));
			this.lblName.TabIndex = ((int)(resources.GetObject("lblName.TabIndex")));
			this.lblName.Text = resources.GetString("lblName.Text");
			this.lblName.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblName.TextAlign")));
			this.lblName.Visible = ((bool)(resources.GetObject("lblName.Visible")));
			// 
			// lblMail
			// 
			this.lblMail.AccessibleDescription = resources.GetString("lblMail.AccessibleDescription");
			this.lblMail.AccessibleName = resources.GetString("lblMail.AccessibleName");
			this.lblMail.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("lblMail.Anchor")));
			this.lblMail.AutoSize = ((bool)(resources.GetObject("lblMail.AutoSize")));
			this.lblMail.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("lblMail.Dock")));
			this.lblMail.Enabled = ((bool)(resources.GetObject("lblMail.Enabled")));
			this.lblMail.Font = ((System.Drawing.Font)(resources.GetObject("lblMail.Font")));
			this.lblMail.ForeColor = System.Drawing.SystemColors.Highlight;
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
			// lblStatut
			// 
			this.lblStatut.AccessibleDescription = resources.GetString("lblStatut.AccessibleDescription");
			this.lblStatut.AccessibleName = resources.GetString("lblStatut.AccessibleName");
			this.lblStatut.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("lblStatut.Anchor")));
			this.lblStatut.AutoSize = ((bool)(resources.GetObject("lblStatut.AutoSize")));
			this.lblStatut.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("lblStatut.Dock")));
			this.lblStatut.Enabled = ((bool)(resources.GetObject("lblStatut.Enabled")));
			this.lblStatut.Font = ((System.Drawing.Font)(resources.GetObject("lblStatut.Font")));
			this.lblStatut.Image = ((System.Drawing.Image)(resources.GetObject("lblStatut.Image")));
			this.lblStatut.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblStatut.ImageAlign")));
			this.lblStatut.ImageIndex = ((int)(resources.GetObject("lblStatut.ImageIndex")));
			this.lblStatut.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("lblStatut.ImeMode")));
			this.lblStatut.Location = ((System.Drawing.Point)(resources.GetObject("lblStatut.Location")));
			this.lblStatut.Name = "lblStatut";
			this.lblStatut.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("lblStatut.RightToLeft")));
			this.lblStatut.Size = ((System.Drawing.Size)(resources.GetObject("lblStatut.Size")));
			this.lblStatut.TabIndex = ((int)(resources.GetObject("lblStatut.TabIndex")));
			this.lblStatut.Text = resources.GetString("lblStatut.Text");
			this.lblStatut.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblStatut.TextAlign")));
			this.lblStatut.Visible = ((bool)(resources.GetObject("lblStatut.Visible")));
			// 
			// comboStatut
			// 
			this.comboStatut.AccessibleDescription = resources.GetString("comboStatut.AccessibleDescription");
			this.comboStatut.AccessibleName = resources.GetString("comboStatut.AccessibleName");
			this.comboStatut.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("comboStatut.Anchor")));
			this.comboStatut.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("comboStatut.BackgroundImage")));
			this.comboStatut.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("comboStatut.Dock")));
			this.comboStatut.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboStatut.Enabled = ((bool)(resources.GetObject("comboStatut.Enabled")));
			this.comboStatut.Font = ((System.Drawing.Font)(resources.GetObject("comboStatut.Font")));
			this.comboStatut.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("comboStatut.ImeMode")));
			this.comboStatut.IntegralHeight = ((bool)(resources.GetObject("comboStatut.IntegralHeight")));
			this.comboStatut.ItemHeight = ((int)(resources.GetObject("comboStatut.ItemHeight")));
			this.comboStatut.Items.AddRange(new object[] {
															 resources.GetString("comboStatut.Items"),
															 resources.GetString("comboStatut.Items1"),
															 resources.GetString("comboStatut.Items2"),
															 resources.GetString("comboStatut.Items3"),
															 resources.GetString("comboStatut.Items4"),
															 resources.GetString("comboStatut.Items5"),
															 resources.GetString("comboStatut.Items6")});
			this.comboStatut.Location = ((System.Drawing.Point)(resources.GetObject("comboStatut.Location")));
			this.comboStatut.MaxDropDownItems = ((int)(resources.GetObject("comboStatut.MaxDropDownItems")));
			this.comboStatut.MaxLength = ((int)(resources.GetObject("comboStatut.MaxLength")));
			this.comboStatut.Name = "comboStatut";
			this.comboStatut.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("comboStatut.RightToLeft")));
			this.comboStatut.Size = ((System.Drawing.Size)(resources.GetObject("comboStatut.Size")));
			this.comboStatut.TabIndex = ((int)(resources.GetObject("comboStatut.TabIndex")));
			this.comboStatut.Text = resources.GetString("comboStatut.Text");
			this.comboStatut.Visible = ((bool)(resources.GetObject("comboStatut.Visible")));
			// 
			// lblDisplayName
			// 
			this.lblDisplayName.AccessibleDescription = resources.GetString("lblDisplayName.AccessibleDescription");
			this.lblDisplayName.AccessibleName = resources.GetString("lblDisplayName.AccessibleName");
			this.lblDisplayName.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("lblDisplayName.Anchor")));
			this.lblDisplayName.AutoSize = ((bool)(resources.GetObject("lblDisplayName.AutoSize")));
			this.lblDisplayName.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("lblDisplayName.Dock")));
			this.lblDisplayName.Enabled = ((bool)(resources.GetObject("lblDisplayName.Enabled")));
			this.lblDisplayName.Font = ((System.Drawing.Font)(resources.GetObject("lblDisplayName.Font")));
			this.lblDisplayName.Image = ((System.Drawing.Image)(resources.GetObject("lblDisplayName.Image")));
			this.lblDisplayName.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblDisplayName.ImageAlign")));
			this.lblDisplayName.ImageIndex = ((int)(resources.GetObject("lblDisplayName.ImageIndex")));
			this.lblDisplayName.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("lblDisplayName.ImeMode")));
			this.lblDisplayName.Location = ((System.Drawing.Point)(resources.GetObject("lblDisplayName.Location")));
			this.lblDisplayName.Name = "lblDisplayName";
			this.lblDisplayName.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("lblDisplayName.RightToLeft")));
			this.lblDisplayName.Size = ((System.Drawing.Size)(resources.GetObject("lblDisplayName.Size")));
			this.lblDisplayName.TabIndex = ((int)(resources.GetObject("lblDisplayName.TabIndex")));
			this.lblDisplayName.Text = resources.GetString("lblDisplayName.Text");
			this.lblDisplayName.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblDisplayName.TextAlign")));
			this.lblDisplayName.Visible = ((bool)(resources.GetObject("lblDisplayName.Visible")));
			// 
			// txtDisplayName
			// 
			this.txtDisplayName.AccessibleDescription = resources.GetString("txtDisplayName.AccessibleDescription");
			this.txtDisplayName.AccessibleName = resources.GetString("txtDisplayName.AccessibleName");
			this.txtDisplayName.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("txtDisplayName.Anchor")));
			this.txtDisplayName.AutoScroll = ((bool)(resources.GetObject("txtDisplayName.AutoScroll")));
			this.txtDisplayName.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("txtDisplayName.AutoScrollMargin")));
			this.txtDisplayName.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("txtDisplayName.AutoScrollMinSize")));
			this.txtDisplayName.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("txtDisplayName.BackgroundImage")));
			this.txtDisplayName.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("txtDisplayName.Dock")));
			this.txtDisplayName.Enabled = ((bool)(resources.GetObject("txtDisplayName.Enabled")));
			this.txtDisplayName.Font = ((System.Drawing.Font)(resources.GetObject("txtDisplayName.Font")));
			this.txtDisplayName.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("txtDisplayName.ImeMode")));
			this.txtDisplayName.Location = ((System.Drawing.Point)(resources.GetObject("txtDisplayName.Location")));
			this.txtDisplayName.Name = "txtDisplayName";
			this.txtDisplayName.PasswortChar = ((char)(resources.GetObject("txtDisplayName.PasswortChar")));
			this.txtDisplayName.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("txtDisplayName.RightToLeft")));
			this.txtDisplayName.Size = ((System.Drawing.Size)(resources.GetObject("txtDisplayName.Size")));
			this.txtDisplayName.TabIndex = ((int)(resources.GetObject("txtDisplayName.TabIndex")));
			this.txtDisplayName.Text = resources.GetString("txtDisplayName.Text");
			this.txtDisplayName.Visible = ((bool)(resources.GetObject("txtDisplayName.Visible")));
			// 
			// lblState
			// 
			this.lblState.AccessibleDescription = resources.GetString("lblState.AccessibleDescription");
			this.lblState.AccessibleName = resources.GetString("lblState.AccessibleName");
			this.lblState.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("lblState.Anchor")));
			this.lblState.AutoSize = ((bool)(resources.GetObject("lblState.AutoSize")));
			this.lblState.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("lblState.Dock")));
			this.lblState.Enabled = ((bool)(resources.GetObject("lblState.Enabled")));
			this.lblState.Font = ((System.Drawing.Font)(resources.GetObject("lblState.Font")));
			this.lblState.ForeColor = System.Drawing.SystemColors.Highlight;
			this.lblState.Image = ((System.Drawing.Image)(resources.GetObject("lblState.Image")));
			this.lblState.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblState.ImageAlign")));
			this.lblState.ImageIndex = ((int)(resources.GetObject("lblState.ImageIndex")));
			this.lblState.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("lblState.ImeMode")));
			this.lblState.Location = ((System.Drawing.Point)(resources.GetObject("lblState.Location")));
			this.lblState.Name = "lblState";
			this.lblState.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("lblState.RightToLeft")));
			this.lblState.Size = ((System.Drawing.Size)(resources.GetObject("lblState.Size")));
			this.lblState.TabIndex = ((int)(resources.GetObject("lblState.TabIndex")));
			this.lblState.Text = resources.GetString("lblState.Text");
			this.lblState.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblState.TextAlign")));
			this.lblState.Visible = ((bool)(resources.GetObject("lblState.Visible")));
			// 
			// ucBot
			// 
			this.AccessibleDescription = resources.GetString("$this.AccessibleDescription");
			this.AccessibleName = resources.GetString("$this.AccessibleName");
			this.AutoScroll = ((bool)(resources.GetObject("$this.AutoScroll")));
			this.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("$this.AutoScrollMargin")));
			this.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("$this.AutoScrollMinSize")));
			this.BackColor = System.Drawing.SystemColors.ControlLightLight;
			this.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("$this.BackgroundImage")));
			this.Controls.Add(this.lblState);
			this.Controls.Add(this.btnValider);
			this.Controls.Add(this.lblStatut);
			this.Controls.Add(this.comboStatut);
			this.Controls.Add(this.lblDisplayName);
			this.Controls.Add(this.txtDisplayName);
			this.Controls.Add(this.lblMail);
			this.Controls.Add(this.lblName);
			this.Controls.Add(this.pictureBuddy);
			this.Enabled = ((bool)(resources.GetObject("$this.Enabled")));
			this.Font = ((System.Drawing.Font)(resources.GetObject("$this.Font")));
			this.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("$this.ImeMode")));
			this.Location = ((System.Drawing.Point)(resources.GetObject("$this.Location")));
			this.Name = "ucBot";
			this.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("$this.RightToLeft")));
			this.Size = ((System.Drawing.Size)(resources.GetObject("$this.Size")));
			this.Enter += new System.EventHandler(this.ucBot_Enter);
			this.Paint += new System.Windows.Forms.PaintEventHandler(this.ucBot_Paint);
			this.ResumeLayout(false);

		}
		#endregion


		/// <summary>
		/// Only stores the reference and does not refresh anything. The new bot appears on the next
		/// Enter or unfocused repaint.
		/// </summary>
		public void setMediator(Mediator md)
		{
			this.med = md;
		}


		private void ucBot_Enter(object sender, System.EventArgs e)
		{
			// setMediator must be called before the control is entered or painted, since this
			// reads med.selectedBot without a null check.
			this.lblName.Text = med.selectedBot.Name;
			
			this.lblMail.Text = "(" + med.selectedBot.ownerEmail + ")";

			// The connecting flag is only consulted while the bot is not connected, so a connected
			// bot always shows the connected text.
			if(!this.med.selectedBot.IsConnected)
			{
				if(!this.med.selectedBot.IsBotConnecting)
				{
					this.lblState.Text = resources.GetString("lblStateDeco.Text");
				}
				else
				{
					this.lblState.Text = resources.GetString("lblStateIsCo.Text");
				}
			}
			else
			{
				this.lblState.Text = resources.GetString("lblStateCo.Text");
			}

			// The name is copied before the disconnected early return, so an offline bot still
			// shows its name in the disabled box.
			this.txtDisplayName.Text = med.selectedBot.displayName;

			if(med.selectedBot.IsConnected == false)
			{
				// Index 6 is the Offline entry. The order of comboStatut items must match the
				// index mapping here, in the status switches and in btnValider_Click.
				this.comboStatut.SelectedIndex = 6;
				// When the bot is disconnected, the status, name and save inputs are all disabled
				// and the method returns early, so the status switch below is skipped.
				this.comboStatut.Enabled = false;
				this.txtDisplayName.Enabled = false;
				this.btnValider.Enabled = false;
				return;
			}
			else
			{
				this.comboStatut.Enabled = true;
			}

			// The match is on the status name text. A name not listed leaves the previous
			// selection in place.
			switch(med.selectedBot.status.ToString())
			{
				case "Online":
					this.comboStatut.SelectedIndex = 0;
					break;
				case "Busy":
					this.comboStatut.SelectedIndex = 1;
					break;
				case "BRB":
					this.comboStatut.SelectedIndex = 2;
					break;
				case "Away":
					this.comboStatut.SelectedIndex = 3;
					break;
				case "Phone":
					this.comboStatut.SelectedIndex = 4;
					break;
				case "Lunch":
					this.comboStatut.SelectedIndex = 5;
					break;
				case "Offline":
					this.comboStatut.SelectedIndex = 6;
					break;
			}
			// This point is reached only for a connected bot. These lines re-enable the name box
			// and the save button that the disconnected branch turned off.
			this.txtDisplayName.Enabled = true;
			this.btnValider.Enabled = true;
		}


		private void ucBot_Paint(object sender, System.Windows.Forms.PaintEventArgs e)
		{
			// Every repaint re-runs the Enter logic, so the labels, combo and enabled flags are
			// rebuilt from the selected bot each time the control is painted; not while the user
			// works in the panel, so a status or display name not yet saved stays (under Mono the
			// closing drop-down repaints the panel too).
			if(!this.ContainsFocus)
				this.ucBot_Enter(sender,null);
		}

		private void btnValider_Click(object sender, System.EventArgs e)
		{
			//Si le bot est connecté on change son statut
			if(med.selectedBot.IsConnected == true)
			{
				//Changement du statut
				switch(this.comboStatut.SelectedIndex)
				{
					// Each combo index maps to one contactStatus; reordering the combo items
					// without updating these cases sends the wrong status.
					case 0:
						med.selectedBot.changeBotStatus(ImsnBotPlugin.contactStatus.Online);
						break;
					case 1:
						med.selectedBot.changeBotStatus(ImsnBotPlugin.contactStatus.Busy);
						break;
					case 2:
						med.selectedBot.changeBotStatus(ImsnBotPlugin.contactStatus.BRB);
						break;
					case 3:
						med.selectedBot.changeBotStatus(ImsnBotPlugin.contactStatus.Away);
						break;
					case 4:
						med.selectedBot.changeBotStatus(ImsnBotPlugin.contactStatus.Phone);
						break;
					case 5:
						med.selectedBot.changeBotStatus(ImsnBotPlugin.contactStatus.Lunch);
						break;
					case 6:
						med.selectedBot.changeBotStatus(ImsnBotPlugin.contactStatus.Offline);
						break;
				}
			} 

			//Pour le dernier pour qu'il soit pris en compte dans le fichier de conf
			med.selectedBot.modifyDisplayName(this.txtDisplayName.Text);
			// The save runs whether or not the bot is connected; only the status change is guarded
			// by IsConnected.
			appli.mb.saveConfiguration(appli.passLogin);
			
		}

		/// <summary>
		/// State codes: 0 disconnected, 1 connected, 2 connecting. Any other value leaves the label
		/// unchanged.
		/// </summary>
		public void modifyState(int state)
		{	
			// Uses the same three resource keys as ucBot_Enter, so the label reads the same
			// whichever path set it last.
			switch(state)
			{
				case 0:
					this.lblState.Text = resources.GetString("lblStateDeco.Text");
					break;
				case 1:
					this.lblState.Text = resources.GetString("lblStateCo.Text");
					break;
				case 2:
					this.lblState.Text = resources.GetString("lblStateIsCo.Text");
					break;
			}
		}
		/// <summary>
		/// Enables the combo first, then syncs its selection with the mapping used in ucBot_Enter.
		/// It leaves the name box and the save button alone, since those have their own toggles.
		/// </summary>
		public void activateComboState()
		{
			this.comboStatut.Enabled = true;
			switch(med.selectedBot.status.ToString())
			{
				case "Online":
					this.comboStatut.SelectedIndex = 0;
					break;
				case "Busy":
					this.comboStatut.SelectedIndex = 1;
					break;
				case "BRB":
					this.comboStatut.SelectedIndex = 2;
					break;
				case "Away":
					this.comboStatut.SelectedIndex = 3;
					break;
				case "Phone":
					this.comboStatut.SelectedIndex = 4;
					break;
				case "Lunch":
					this.comboStatut.SelectedIndex = 5;
					break;
				case "Offline":
					this.comboStatut.SelectedIndex = 6;
					break;
			}
		}

		public void desactivateComboState()
		{
			// The selection is synced to the current status before the combo is disabled, so the
			// greyed-out box still shows the bot's real status.
			switch(med.selectedBot.status.ToString())
			{
				case "Online":
					this.comboStatut.SelectedIndex = 0;
					break;
				case "Busy":
					this.comboStatut.SelectedIndex = 1;
					break;
				case "BRB":
					this.comboStatut.SelectedIndex = 2;
					break;
				case "Away":
					this.comboStatut.SelectedIndex = 3;
					break;
				case "Phone":
					this.comboStatut.SelectedIndex = 4;
					break;
				case "Lunch":
					this.comboStatut.SelectedIndex = 5;
					break;
				case "Offline":
					this.comboStatut.SelectedIndex = 6;
					break;
			}
			this.comboStatut.Enabled = false;
		}

		/// <summary>
		/// These toggles hold only until the next Enter or unfocused repaint, which resets the name
		/// box's enabled flag from IsConnected.
		/// </summary>
		public void activateDisplayName()
		{
			this.txtDisplayName.Enabled = true;
		}

		public void desactivateDisplayName()
		{
			this.txtDisplayName.Enabled = false;		
		}


		/// <summary>
		/// Like the name toggles, this flag is overwritten by ucBot_Enter, which disables the
		/// button for a disconnected bot and enables it for a connected one.
		/// </summary>
		public void activateSaveButton()
		{
			this.btnValider.Enabled = true;
		}


		public void desactivateSaveButton()
		{
			this.btnValider.Enabled = false;		
		}
	}
}
