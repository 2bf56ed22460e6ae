/*
 * Lets the user choose French, English or Spanish. Each of the three image buttons stores its
 * language code in appli.mb, saves the configuration with appli.passLogin, and then shows a
 * confirmation. InitializeComponent reads the layout, texts and images from the form's resource
 * file, and the click handlers read the confirmation message from that same file.
 */
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

using SteepValley.Windows.Forms.ThemedControls;
using System.Resources;
using VbPowerPack;

namespace MSNBotUI
{
	/// <summary>
	/// Description résumée de frmLangue.
	/// </summary>
	public class frmLangue : System.Windows.Forms.Form
	{

		private ResourceManager resources;

		public frmLangue()
		{
			//
			// Requis pour la prise en charge du Concepteur Windows Forms
			//
			InitializeComponent();

			listener = new ThemeListener(this);
			appli = StartUp.getInstance();
			// This manager is kept as a field, unlike the local one in InitializeComponent, so the
			// click handlers can fetch the localized save message later.
			resources = new ResourceManager(typeof(frmLangue));
		}

		private StartUp appli;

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
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(frmLangue));
			this.xpSoftBarrier1 = new SteepValley.Windows.Forms.ThemedControls.XPSoftBarrier();
			this.lblEs = new System.Windows.Forms.Label();
			this.lblEn = new System.Windows.Forms.Label();
			this.lblFr = new System.Windows.Forms.Label();
			this.btnEs = new VbPowerPack.ImageButton();
			this.btnEn = new VbPowerPack.ImageButton();
			this.btnFr = new VbPowerPack.ImageButton();
			this.xpTaskPanel1 = new SteepValley.Windows.Forms.ThemedControls.XPTaskPanel();
			this.taskBoxInfo = new SteepValley.Windows.Forms.ThemedControls.XPTaskBoxSpecial();
			this.lblInfo = new System.Windows.Forms.Label();
			this.xpSoftBarrier1.SuspendLayout();
			this.xpTaskPanel1.SuspendLayout();
			this.taskBoxInfo.SuspendLayout();
			this.SuspendLayout();
			// 
			// xpSoftBarrier1
			// 
			this.xpSoftBarrier1.AccessibleDescription = resources.GetString("xpSoftBarrier1.AccessibleDescription");
			this.xpSoftBarrier1.AccessibleName = resources.GetString("xpSoftBarrier1.AccessibleName");
			this.xpSoftBarrier1.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("xpSoftBarrier1.Anchor")));
			this.xpSoftBarrier1.AutoScroll = ((bool)(resources.GetObject("xpSoftBarrier1.AutoScroll")));
			this.xpSoftBarrier1.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("xpSoftBarrier1.AutoScrollMargin")));
			this.xpSoftBarrier1.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("xpSoftBarrier1.AutoScrollMinSize")));
			this.xpSoftBarrier1.BackColor = System.Drawing.Color.Transparent;
			this.xpSoftBarrier1.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("xpSoftBarrier1.BackgroundImage")));
			this.xpSoftBarrier1.Controls.Add(this.lblEs);
			this.xpSoftBarrier1.Controls.Add(this.lblEn);
			this.xpSoftBarrier1.Controls.Add(this.lblFr);
			this.xpSoftBarrier1.Controls.Add(this.btnEs);
			this.xpSoftBarrier1.Controls.Add(this.btnEn);
			this.xpSoftBarrier1.Controls.Add(this.btnFr);
			this.xpSoftBarrier1.Controls.Add(this.xpTaskPanel1);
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
			this.xpSoftBarrier1.ThemeFormat.BottomBodyColor = System.Drawing.Color.FromArgb(90, 126, 220);
			this.xpSoftBarrier1.ThemeFormat.HeaderHeight = 48;
			this.xpSoftBarrier1.ThemeFormat.HeaderTextColor = System.Drawing.Color.FromArgb(214, 223, 245);
			this.xpSoftBarrier1.ThemeFormat.HeaderTextFont = new System.Drawing.Font("Franklin Gothic Medium", 14F, System.Drawing.FontStyle.Bold);
			this.xpSoftBarrier1.ThemeFormat.LeftHeaderColor = System.Drawing.Color.FromArgb(0, 51, 153);
			this.xpSoftBarrier1.ThemeFormat.RightHeaderColor = System.Drawing.Color.FromArgb(40, 91, 197);
			this.xpSoftBarrier1.ThemeFormat.TopBodyColor = System.Drawing.Color.FromArgb(85, 130, 210);
			this.xpSoftBarrier1.Visible = ((bool)(resources.GetObject("xpSoftBarrier1.Visible")));
			// 
			// lblEs
			// 
			this.lblEs.AccessibleDescription = resources.GetString("lblEs.AccessibleDescription");
			this.lblEs.AccessibleName = resources.GetString("lblEs.AccessibleName");
			this.lblEs.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("lblEs.Anchor")));
			this.lblEs.AutoSize = ((bool)(resources.GetObject("lblEs.AutoSize")));
			this.lblEs.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("lblEs.Dock")));
			this.lblEs.Enabled = ((bool)(resources.GetObject("lblEs.Enabled")));
			this.lblEs.Font = ((System.Drawing.Font)(resources.GetObject("lblEs.Font")));
			this.lblEs.ForeColor = System.Drawing.SystemColors.HighlightText;
			this.lblEs.Image = ((System.Drawing.Image)(resources.GetObject("lblEs.Image")));
			this.lblEs.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblEs.ImageAlign")));
			this.lblEs.ImageIndex = ((int)(resources.GetObject("lblEs.ImageIndex")));
			this.lblEs.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("lblEs.ImeMode")));
			this.lblEs.Location = ((System.Drawing.Point)(resources.GetObject("lblEs.Location")));
			this.lblEs.Name = "lblEs";
			this.lblEs.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("lblEs.RightToLeft")));
			this.lblEs.Size = ((System.Drawing.Size)(resources.GetObject("lblEs.Size")));
			this.lblEs.TabIndex = ((int)(resources.GetObject("lblEs.TabIndex")));
			this.lblEs.Text = resources.GetString("lblEs.Text");
			this.lblEs.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblEs.TextAlign")));
			this.lblEs.Visible = ((bool)(resources.GetObject("lblEs.Visible")));
			// 
			// lblEn
			// 
			this.lblEn.AccessibleDescription = resources.GetString("lblEn.AccessibleDescription");
			this.lblEn.AccessibleName = resources.GetString("lblEn.AccessibleName");
			this.lblEn.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("lblEn.Anchor")));
			this.lblEn.AutoSize = ((bool)(resources.GetObject("lblEn.AutoSize")));
			this.lblEn.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("lblEn.Dock")));
			this.lblEn.Enabled = ((bool)(resources.GetObject("lblEn.Enabled")));
			this.lblEn.Font = ((System.Drawing.Font)(resources.GetObject("lblEn.Font")));
			this.lblEn.ForeColor = System.Drawing.SystemColors.HighlightText;
			this.lblEn.Image = ((System.Drawing.Image)(resources.GetObject("lblEn.Image")));
			this.lblEn.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblEn.ImageAlign")));
			this.lblEn.ImageIndex = ((int)(resources.GetObject("lblEn.ImageIndex")));
			this.lblEn.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("lblEn.ImeMode")));
			this.lblEn.Location = ((System.Drawing.Point)(resources.GetObject("lblEn.Location")));
			this.lblEn.Name = "lblEn";
			this.lblEn.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("lblEn.RightToLeft")));
			this.lblEn.Size = ((System.Drawing.Size)(resources.GetObject("lblEn.Size")));
			this.lblEn.TabIndex = ((int)(resources.GetObject("lblEn.TabIndex")));
			this.lblEn.Text = resources.GetString("lblEn.Text");
			this.lblEn.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblEn.TextAlign")));
			this.lblEn.Visible = ((bool)(resources.GetObject("lblEn.Visible")));
			// 
			// lblFr
			// 
			this.lblFr.AccessibleDescription = resources.GetString("lblFr.AccessibleDescription");
			this.lblFr.AccessibleName = resources.GetString("lblFr.AccessibleName");
			this.lblFr.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("lblFr.Anchor")));
			this.lblFr.AutoSize = ((bool)(resources.GetObject("lblFr.AutoSize")));
			this.lblFr.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("lblFr.Dock")));
			this.lblFr.Enabled = ((bool)(resources.GetObject("lblFr.Enabled")));
			this.lblFr.Font = ((System.Drawing.Font)(resources.GetObject("lblFr.Font")));
			this.lblFr.ForeColor = System.Drawing.SystemColors.HighlightText;
			this.lblFr.Image = ((System.Drawing.Image)(resources.GetObject("lblFr.Image")));
			this.lblFr.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblFr.ImageAlign")));
			this.lblFr.ImageIndex = ((int)(resources.GetObject("lblFr.ImageIndex")));
			this.lblFr.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("lblFr.ImeMode")));
			this.lblFr.Location = ((System.Drawing.Point)(resources.GetObject("lblFr.Location")));
			this.lblFr.Name = "lblFr";
			this.lblFr.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("lblFr.RightToLeft")));
			this.lblFr.Size = ((System.Drawing.Size)(resources.GetObject("lblFr.Size")));
			this.lblFr.TabIndex = ((int)(resources.GetObject("lblFr.TabIndex")));
			this.lblFr.Text = resources.GetString("lblFr.Text");
			this.lblFr.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblFr.TextAlign")));
			this.lblFr.Visible = ((bool)(resources.GetObject("lblFr.Visible")));
			// 
			// btnEs
			// 
			this.btnEs.AccessibleDescription = resources.GetString("btnEs.AccessibleDescription");
			this.btnEs.AccessibleName = resources.GetString("btnEs.AccessibleName");
			this.btnEs.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("btnEs.Anchor")));
			this.btnEs.BackColor = System.Drawing.Color.Transparent;
			this.btnEs.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("btnEs.BackgroundImage")));
			this.btnEs.DialogResult = ((System.Windows.Forms.DialogResult)(resources.GetObject("btnEs.DialogResult")));
			this.btnEs.DisabledImage = ((System.Drawing.Image)(resources.GetObject("btnEs.DisabledImage")));
			this.btnEs.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("btnEs.Dock")));
			this.btnEs.Enabled = ((bool)(resources.GetObject("btnEs.Enabled")));
			this.btnEs.Font = ((System.Drawing.Font)(resources.GetObject("btnEs.Font")));
			this.btnEs.HoverImage = ((System.Drawing.Image)(resources.GetObject("btnEs.HoverImage")));
			this.btnEs.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("btnEs.ImeMode")));
			this.btnEs.Location = ((System.Drawing.Point)(resources.GetObject("btnEs.Location")));
			this.btnEs.Name = "btnEs";
			this.btnEs.NormalImage = ((System.Drawing.Image)(resources.GetObject("btnEs.NormalImage")));
			this.btnEs.PressedImage = ((System.Drawing.Image)(resources.GetObject("btnEs.PressedImage")));
			this.btnEs.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("btnEs.RightToLeft")));
			this.btnEs.ShowFocusRect = ((bool)(resources.GetObject("btnEs.ShowFocusRect")));
			this.btnEs.Size = ((System.Drawing.Size)(resources.GetObject("btnEs.Size")));
			this.btnEs.SizeMode = ((VbPowerPack.ImageButtonSizeMode)(resources.GetObject("btnEs.SizeMode")));
			this.btnEs.TabIndex = ((int)(resources.GetObject("btnEs.TabIndex")));
			this.btnEs.Text = resources.GetString("btnEs.Text");
			this.btnEs.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("btnEs.TextAlign")));
			this.btnEs.TransparentColor = ((System.Drawing.Color)(resources.GetObject("btnEs.TransparentColor")));
			this.btnEs.Visible = ((bool)(resources.GetObject("btnEs.Visible")));
			this.btnEs.Click += new VbPowerPack.ImageButton.ClickEventHandler(this.btnEs_Click);
			// 
			// btnEn
			// 
			this.btnEn.AccessibleDescription = resources.GetString("btnEn.AccessibleDescription");
			this.btnEn.AccessibleName = resources.GetString("btnEn.AccessibleName");
			this.btnEn.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("btnEn.Anchor")));
			this.btnEn.BackColor = System.Drawing.Color.Transparent;
			this.btnEn.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("btnEn.BackgroundImage")));
			this.btnEn.DialogResult = ((System.Windows.Forms.DialogResult)(resources.GetObject("btnEn.DialogResult")));
			this.btnEn.DisabledImage = ((System.Drawing.Image)(resources.GetObject("btnEn.DisabledImage")));
			this.btnEn.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("btnEn.Dock")));
			this.btnEn.Enabled = ((bool)(resources.GetObject("btnEn.Enabled")));
			this.btnEn.Font = ((System.Drawing.Font)(resources.GetObject("btnEn.Font")));
			this.btnEn.HoverImage = ((System.Drawing.Image)(resources.GetObject("btnEn.HoverImage")));
			this.btnEn.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("btnEn.ImeMode")));
			this.btnEn.Location = ((System.Drawing.Point)(resources.GetObject("btnEn.Location")));
			this.btnEn.Name = "btnEn";
			this.btnEn.NormalImage = ((System.Drawing.Image)(resources.GetObject("btnEn.NormalImage")));
			this.btnEn.PressedImage = ((System.Drawing.Image)(resources.GetObject("btnEn.PressedImage")));
			this.btnEn.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("btnEn.RightToLeft")));
			this.btnEn.ShowFocusRect = ((bool)(resources.GetObject("btnEn.ShowFocusRect")));
			this.btnEn.Size = ((System.Drawing.Size)(resources.GetObject("btnEn.Size")));
			this.btnEn.SizeMode = ((VbPowerPack.ImageButtonSizeMode)(resources.GetObject("btnEn.SizeMode")));
			this.btnEn.TabIndex = ((int)(resources.GetObject("btnEn.TabIndex")));
			this.btnEn.Text = resources.GetString("btnEn.Text");
			this.btnEn.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("btnEn.TextAlign")));
			this.btnEn.TransparentColor = ((System.Drawing.Color)(resources.GetObject("btnEn.TransparentColor")));
			this.btnEn.Visible = ((bool)(resources.GetObject("btnEn.Visible")));
			this.btnEn.Click += new VbPowerPack.ImageButton.ClickEventHandler(this.btnEn_Click);
			// 
			// btnFr
			// 
			this.btnFr.AccessibleDescription = resources.GetString("btnFr.AccessibleDescription");
			this.btnFr.AccessibleName = resources.GetString("btnFr.AccessibleName");
			this.btnFr.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("btnFr.Anchor")));
			this.btnFr.BackColor = System.Drawing.Color.Transparent;
			this.btnFr.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("btnFr.BackgroundImage")));
			this.btnFr.DialogResult = ((System.Windows.Forms.DialogResult)(resources.GetObject("btnFr.DialogResult")));
			this.btnFr.DisabledImage = ((System.Drawing.Image)(resources.GetObject("btnFr.DisabledImage")));
			this.btnFr.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("btnFr.Dock")));
			this.btnFr.Enabled = ((bool)(resources.GetObject("btnFr.Enabled")));
			this.btnFr.Font = ((System.Drawing.Font)(resources.GetObject("btnFr.Font")));
			this.btnFr.HoverImage = ((System.Drawing.Image)(resources.GetObject("btnFr.HoverImage")));
			this.btnFr.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("btnFr.ImeMode")));
			this.btnFr.Location = ((System.Drawing.Point)(resources.GetObject("btnFr.Location")));
			this.btnFr.Name = "btnFr";
			this.btnFr.NormalImage = ((System.Drawing.Image)(resources.GetObject("btnFr.NormalImage")));
			this.btnFr.PressedImage = ((System.Drawing.Image)(resources.GetObject("btnFr.PressedImage")));
			this.btnFr.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("btnFr.RightToLeft")));
			this.btnFr.ShowFocusRect = ((bool)(resources.GetObject("btnFr.ShowFocusRect")));
			this.btnFr.Size = ((System.Drawing.Size)(resources.GetObject("btnFr.Size")));
			this.btnFr.SizeMode = ((VbPowerPack.ImageButtonSizeMode)(resources.GetObject("btnFr.SizeMode")));
			this.btnFr.TabIndex = ((int)(resources.GetObject("btnFr.TabIndex")));
			this.btnFr.Text = resources.GetString("btnFr.Text");
			this.btnFr.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("btnFr.TextAlign")));
			this.btnFr.TransparentColor = ((System.Drawing.Color)(resources.GetObject("btnFr.TransparentColor")));
			this.btnFr.Visible = ((bool)(resources.GetObject("btnFr.Visible")));
			this.btnFr.Click += new VbPowerPack.ImageButton.ClickEventHandler(this.btnFr_Click);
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
			this.xpTaskPanel1.Controls.Add(this.taskBoxInfo);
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
			this.xpTaskPanel1.ThemeFormat.BottomColor = System.Drawing.Color.FromArgb(40, 91, 197);
			this.xpTaskPanel1.ThemeFormat.TopColor = System.Drawing.Color.FromArgb(82, 130, 210);
			this.xpTaskPanel1.Visible = ((bool)(resources.GetObject("xpTaskPanel1.Visible")));
			// 
			// taskBoxInfo
			// 
			this.taskBoxInfo.AccessibleDescription = resources.GetString("taskBoxInfo.AccessibleDescription");
			this.taskBoxInfo.AccessibleName = resources.GetString("taskBoxInfo.AccessibleName");
			this.taskBoxInfo.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("taskBoxInfo.Anchor")));
			this.taskBoxInfo.AutoScroll = ((bool)(resources.GetObject("taskBoxInfo.AutoScroll")));
			this.taskBoxInfo.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("taskBoxInfo.AutoScrollMargin")));
			this.taskBoxInfo.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("taskBoxInfo.AutoScrollMinSize")));
			this.taskBoxInfo.BackColor = System.Drawing.Color.Transparent;
			this.taskBoxInfo.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("taskBoxInfo.BackgroundImage")));
			this.taskBoxInfo.Controls.Add(this.lblInfo);
			this.taskBoxInfo.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("taskBoxInfo.Dock")));
			this.taskBoxInfo.DockPadding.Bottom = 4;
			this.taskBoxInfo.DockPadding.Left = 4;
			this.taskBoxInfo.DockPadding.Right = 4;
			this.taskBoxInfo.DockPadding.Top = 44;
			this.taskBoxInfo.Enabled = ((bool)(resources.GetObject("taskBoxInfo.Enabled")));
			this.taskBoxInfo.Font = ((System.Drawing.Font)(resources.GetObject("taskBoxInfo.Font")));
			this.taskBoxInfo.HeaderText = resources.GetString("taskBoxInfo.HeaderText");
			this.taskBoxInfo.Icon = ((System.Drawing.Icon)(resources.GetObject("taskBoxInfo.Icon")));
			this.taskBoxInfo.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("taskBoxInfo.ImeMode")));
			this.taskBoxInfo.Location = ((System.Drawing.Point)(resources.GetObject("taskBoxInfo.Location")));
			this.taskBoxInfo.Name = "taskBoxInfo";
			this.taskBoxInfo.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("taskBoxInfo.RightToLeft")));
			this.taskBoxInfo.Size = ((System.Drawing.Size)(resources.GetObject("taskBoxInfo.Size")));
			this.taskBoxInfo.TabIndex = ((int)(resources.GetObject("taskBoxInfo.TabIndex")));
			this.taskBoxInfo.ThemeFormat.BodyColor = System.Drawing.Color.FromArgb(239, 243, 255);
			this.taskBoxInfo.ThemeFormat.BodyFont = new System.Drawing.Font("Tahoma", 8F);
			this.taskBoxInfo.ThemeFormat.BodyTextColor = System.Drawing.Color.FromArgb(33, 93, 198);
			this.taskBoxInfo.ThemeFormat.BorderColor = System.Drawing.Color.White;
			this.taskBoxInfo.ThemeFormat.ChevronDown = ((System.Drawing.Bitmap)(resources.GetObject("resource.ChevronDown")));
			this.taskBoxInfo.ThemeFormat.ChevronDownHighlight = ((System.Drawing.Bitmap)(resources.GetObject("resource.ChevronDownHighlight")));
			this.taskBoxInfo.ThemeFormat.ChevronUp = ((System.Drawing.Bitmap)(resources.GetObject("resource.ChevronUp")));
			this.taskBoxInfo.ThemeFormat.ChevronUpHighlight = ((System.Drawing.Bitmap)(resources.GetObject("resource.ChevronUpHighlight")));
			this.taskBoxInfo.ThemeFormat.HeaderFont = new System.Drawing.Font("Tahoma", 8F, System.Drawing.FontStyle.Bold);
			this.taskBoxInfo.ThemeFormat.HeaderTextColor = System.Drawing.Color.White;
			this.taskBoxInfo.ThemeFormat.HeaderTextHighlightColor = System.Drawing.Color.FromArgb(66, 142, 255);
			this.taskBoxInfo.ThemeFormat.LeftHeaderColor = System.Drawing.Color.FromArgb(1, 72, 178);
			this.taskBoxInfo.ThemeFormat.RightHeaderColor = System.Drawing.Color.FromArgb(40, 91, 197);
			this.taskBoxInfo.Visible = ((bool)(resources.GetObject("taskBoxInfo.Visible")));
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
			this.lblInfo.ForeColor = System.Drawing.SystemColors.Highlight;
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
			// frmLangue
			// 
			this.AccessibleDescription = resources.GetString("$this.AccessibleDescription");
			this.AccessibleName = resources.GetString("$this.AccessibleName");
			this.AutoScaleBaseSize = ((System.Drawing.Size)(resources.GetObject("$this.AutoScaleBaseSize")));
			this.AutoScroll = ((bool)(resources.GetObject("$this.AutoScroll")));
			this.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("$this.AutoScrollMargin")));
			this.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("$this.AutoScrollMinSize")));
			this.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("$this.BackgroundImage")));
			this.ClientSize = ((System.Drawing.Size)(resources.GetObject("$this.ClientSize")));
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
			this.Name = "frmLangue";
			this.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("$this.RightToLeft")));
			this.StartPosition = ((System.Windows.Forms.FormStartPosition)(resources.GetObject("$this.StartPosition")));
			this.Text = resources.GetString("$this.Text");
			this.xpSoftBarrier1.ResumeLayout(false);
			this.xpTaskPanel1.ResumeLayout(false);
			this.taskBoxInfo.ResumeLayout(false);
			this.ResumeLayout(false);

		}
		#endregion
		
		#region windows controls

		private SteepValley.Windows.Forms.ThemedControls.ThemeListener listener;
		private SteepValley.Windows.Forms.ThemedControls.XPSoftBarrier xpSoftBarrier1;
		private SteepValley.Windows.Forms.ThemedControls.XPTaskPanel xpTaskPanel1;
		private SteepValley.Windows.Forms.ThemedControls.XPTaskBoxSpecial taskBoxInfo;
		private System.Windows.Forms.Label lblInfo;
		private System.Windows.Forms.Label lblEs;
		private System.Windows.Forms.Label lblEn;
		private System.Windows.Forms.Label lblFr;
		private VbPowerPack.ImageButton btnEs;
		private VbPowerPack.ImageButton btnEn;
		private VbPowerPack.ImageButton btnFr;
		#endregion

		/// <summary>
		/// Variable nécessaire au concepteur.
		/// </summary>
		private System.ComponentModel.Container components = null;

		/// <summary>
		/// The handler takes no arguments to match ImageButton.ClickEventHandler, as wired in
		/// InitializeComponent.
		/// </summary>
		private void btnFr_Click()
		{
			appli.mb.language = "FR";
			// The language is assigned on the line above, before this save, so the
			// saveConfiguration call already sees the new code.
			appli.mb.saveConfiguration(appli.passLogin);
			MessageBox.Show(resources.GetString("msgBoxSave.Text"), resources.GetString("msgBoxSave.Title"), MessageBoxButtons.OK, MessageBoxIcon.Information);
		}

		/// <summary>
		/// Same three steps as btnFr_Click, with the code "EN".
		/// </summary>
		private void btnEn_Click()
		{
			appli.mb.language = "EN";
			appli.mb.saveConfiguration(appli.passLogin);
			MessageBox.Show(resources.GetString("msgBoxSave.Text"), resources.GetString("msgBoxSave.Title"), MessageBoxButtons.OK, MessageBoxIcon.Information);
		}

		/// <summary>
		/// Same three steps as btnFr_Click, with the code "ES".
		/// </summary>
		private void btnEs_Click()
		{
			appli.mb.language = "ES";
			appli.mb.saveConfiguration(appli.passLogin);
			MessageBox.Show(resources.GetString("msgBoxSave.Text"), resources.GetString("msgBoxSave.Title"), MessageBoxButtons.OK, MessageBoxIcon.Information);
		}
	}
}
