namespace MSNBotUI
{
    using System;
    using System.Drawing;
    using SteepValley.Windows.Forms;
    using SteepValley.Windows.Forms.ThemedControls;
    using msnbot;

    public partial class frmPrincipale : System.Windows.Forms.Form
    {
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(frmPrincipale));
            this.menu = new System.Windows.Forms.MainMenu();
            this.menuFichier = new System.Windows.Forms.MenuItem();
            this.menuQuitter = new System.Windows.Forms.MenuItem();
            this.menuAffichage = new System.Windows.Forms.MenuItem();
            this.menuLangue = new System.Windows.Forms.MenuItem();
            this.menuAdministration = new System.Windows.Forms.MenuItem();
            this.menuCompte = new System.Windows.Forms.MenuItem();
            this.menuAide = new System.Windows.Forms.MenuItem();
            this.menuSDK = new System.Windows.Forms.MenuItem();
            this.menuSplitter = new System.Windows.Forms.MenuItem();
            this.menuAPropos = new System.Windows.Forms.MenuItem();
            this.notifyIcon = new System.Windows.Forms.NotifyIcon(this.components);
            this.cmNotify = new System.Windows.Forms.ContextMenu();
            this.menuOpen = new System.Windows.Forms.MenuItem();
            this.menuMinimize = new System.Windows.Forms.MenuItem();
            this.menuItem1 = new System.Windows.Forms.MenuItem();
            this.menuQuit = new System.Windows.Forms.MenuItem();
            this.panelDroit = new System.Windows.Forms.Panel();
            this.splitter = new System.Windows.Forms.Splitter();
            this.panelGauche = new System.Windows.Forms.Panel();
            this.xpSoftBarrier = new SteepValley.Windows.Forms.ThemedControls.XPSoftBarrier();
            this.tvBots = new System.Windows.Forms.TreeView();
            this.tvImg = new System.Windows.Forms.ImageList(this.components);
            this.cmListView = new System.Windows.Forms.ContextMenu();
            this.miView = new System.Windows.Forms.MenuItem();
            this.miLargeIcons = new System.Windows.Forms.MenuItem();
            this.miSmallIcons = new System.Windows.Forms.MenuItem();
            this.miList = new System.Windows.Forms.MenuItem();
            this.miDetails = new System.Windows.Forms.MenuItem();
            this.miTiled = new System.Windows.Forms.MenuItem();
            this.miReorganize = new System.Windows.Forms.MenuItem();
            this.miName = new System.Windows.Forms.MenuItem();
            this.menuItem11 = new System.Windows.Forms.MenuItem();
            this.miGroup = new System.Windows.Forms.MenuItem();
            this.miStatus = new System.Windows.Forms.MenuItem();
            this.lrgImg = new System.Windows.Forms.ImageList(this.components);
            this.smImg = new System.Windows.Forms.ImageList(this.components);
            this.taskBoxComptes2 = new SteepValley.Windows.Forms.ThemedControls.XPTaskBox();
            this.llDeconnecterBots = new SteepValley.Windows.Forms.XPLinkedLabelIcon();
            this.llConnecterBots = new SteepValley.Windows.Forms.XPLinkedLabelIcon();
            this.llAjouterBot = new SteepValley.Windows.Forms.XPLinkedLabelIcon();
            this.llConnecterBot = new SteepValley.Windows.Forms.XPLinkedLabelIcon();
            this.llSupprimerBot = new SteepValley.Windows.Forms.XPLinkedLabelIcon();
            this.taskBoxContactsF2 = new SteepValley.Windows.Forms.ThemedControls.XPTaskBox();
            this.llBloquerContactF = new SteepValley.Windows.Forms.XPLinkedLabelIcon();
            this.llAjouterContactF = new SteepValley.Windows.Forms.XPLinkedLabelIcon();
            this.llEnvoyerMessageF = new SteepValley.Windows.Forms.XPLinkedLabelIcon();
            this.llSupprimerContactF = new SteepValley.Windows.Forms.XPLinkedLabelIcon();
            this.taskBoxBot = new SteepValley.Windows.Forms.ThemedControls.XPTaskBox();
            this.llDeconnecterBot = new SteepValley.Windows.Forms.XPLinkedLabelIcon();
            this.xpTaskPanel = new MyTaskPanel();
            this.taskBoxComptes1 = new SteepValley.Windows.Forms.ThemedControls.XPTaskBox();
            this.llAjouterCompte = new SteepValley.Windows.Forms.XPLinkedLabelIcon();
            this.taskBoxContactsF1 = new SteepValley.Windows.Forms.ThemedControls.XPTaskBox();
            this.llAjouterContact = new SteepValley.Windows.Forms.XPLinkedLabelIcon();
            this.taskBoxPlugin2 = new SteepValley.Windows.Forms.ThemedControls.XPTaskBox();
            this.lblTitle = new System.Windows.Forms.Label();
            this.lblVersion = new System.Windows.Forms.Label();
            this.lblAuteur = new System.Windows.Forms.Label();
            this.lblNom = new System.Windows.Forms.Label();
            this.lblTitreVersion = new System.Windows.Forms.Label();
            this.lblTitreAuteur = new System.Windows.Forms.Label();
            this.lblTitreNom = new System.Windows.Forms.Label();
            this.taskBoxPlugin1 = new SteepValley.Windows.Forms.ThemedControls.XPTaskBox();
            this.llChangerPlugin = new SteepValley.Windows.Forms.XPLinkedLabelIcon();
            this.taskBoxContactsB = new SteepValley.Windows.Forms.ThemedControls.XPTaskBox();
            this.llDebloquerContact = new SteepValley.Windows.Forms.XPLinkedLabelIcon();
            this.taskBoxContactsA = new SteepValley.Windows.Forms.ThemedControls.XPTaskBox();
            this.llBloquerContactA = new SteepValley.Windows.Forms.XPLinkedLabelIcon();
            this.llEnvoyerMessageA = new SteepValley.Windows.Forms.XPLinkedLabelIcon();
            this.taskBoxLogs = new SteepValley.Windows.Forms.ThemedControls.XPTaskBox();
            this.llEffacerLogs = new SteepValley.Windows.Forms.XPLinkedLabelIcon();
            this.lvLogsImg = new System.Windows.Forms.ImageList(this.components);
            this.balloonTip = new XPBalloonTip(this.components);
            this.panelDroit.SuspendLayout();
            this.panelGauche.SuspendLayout();
            this.xpSoftBarrier.SuspendLayout();
            this.taskBoxComptes2.SuspendLayout();
            this.taskBoxContactsF2.SuspendLayout();
            this.taskBoxBot.SuspendLayout();
            this.xpTaskPanel.SuspendLayout();
            this.taskBoxComptes1.SuspendLayout();
            this.taskBoxContactsF1.SuspendLayout();
            this.taskBoxPlugin2.SuspendLayout();
            this.taskBoxPlugin1.SuspendLayout();
            this.taskBoxContactsB.SuspendLayout();
            this.taskBoxContactsA.SuspendLayout();
            this.taskBoxLogs.SuspendLayout();
            this.SuspendLayout();
            // 
            // menu
            // 
            this.menu.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuFichier,
            this.menuAffichage,
            this.menuAdministration,
            this.menuAide});
            this.menu.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("menu.RightToLeft")));
            // 
            // menuFichier
            // 
            this.menuFichier.Enabled = ((bool)(resources.GetObject("menuFichier.Enabled")));
            this.menuFichier.Index = 0;
            this.menuFichier.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuQuitter});
            this.menuFichier.Shortcut = ((System.Windows.Forms.Shortcut)(resources.GetObject("menuFichier.Shortcut")));
            this.menuFichier.ShowShortcut = ((bool)(resources.GetObject("menuFichier.ShowShortcut")));
            this.menuFichier.Text = resources.GetString("menuFichier.Text");
            this.menuFichier.Visible = ((bool)(resources.GetObject("menuFichier.Visible")));
            // 
            // menuQuitter
            // 
            this.menuQuitter.Enabled = ((bool)(resources.GetObject("menuQuitter.Enabled")));
            this.menuQuitter.Index = 0;
            this.menuQuitter.Shortcut = ((System.Windows.Forms.Shortcut)(resources.GetObject("menuQuitter.Shortcut")));
            this.menuQuitter.ShowShortcut = ((bool)(resources.GetObject("menuQuitter.ShowShortcut")));
            this.menuQuitter.Text = resources.GetString("menuQuitter.Text");
            this.menuQuitter.Visible = ((bool)(resources.GetObject("menuQuitter.Visible")));
            this.menuQuitter.Click += new System.EventHandler(this.menuQuitter_Click);
            // 
            // menuAffichage
            // 
            this.menuAffichage.Enabled = ((bool)(resources.GetObject("menuAffichage.Enabled")));
            this.menuAffichage.Index = 1;
            this.menuAffichage.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuLangue});
            this.menuAffichage.Shortcut = ((System.Windows.Forms.Shortcut)(resources.GetObject("menuAffichage.Shortcut")));
            this.menuAffichage.ShowShortcut = ((bool)(resources.GetObject("menuAffichage.ShowShortcut")));
            this.menuAffichage.Text = resources.GetString("menuAffichage.Text");
            this.menuAffichage.Visible = ((bool)(resources.GetObject("menuAffichage.Visible")));
            // 
            // menuLangue
            // 
            this.menuLangue.Enabled = ((bool)(resources.GetObject("menuLangue.Enabled")));
            this.menuLangue.Index = 0;
            this.menuLangue.Shortcut = ((System.Windows.Forms.Shortcut)(resources.GetObject("menuLangue.Shortcut")));
            this.menuLangue.ShowShortcut = ((bool)(resources.GetObject("menuLangue.ShowShortcut")));
            this.menuLangue.Text = resources.GetString("menuLangue.Text");
            this.menuLangue.Visible = ((bool)(resources.GetObject("menuLangue.Visible")));
            this.menuLangue.Click += new System.EventHandler(this.menuLangue_Click);
            // 
            // menuAdministration
            // 
            this.menuAdministration.Enabled = ((bool)(resources.GetObject("menuAdministration.Enabled")));
            this.menuAdministration.Index = 2;
            this.menuAdministration.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuCompte});
            this.menuAdministration.Shortcut = ((System.Windows.Forms.Shortcut)(resources.GetObject("menuAdministration.Shortcut")));
            this.menuAdministration.ShowShortcut = ((bool)(resources.GetObject("menuAdministration.ShowShortcut")));
            this.menuAdministration.Text = resources.GetString("menuAdministration.Text");
            this.menuAdministration.Visible = ((bool)(resources.GetObject("menuAdministration.Visible")));
            // 
            // menuCompte
            // 
            this.menuCompte.Enabled = ((bool)(resources.GetObject("menuCompte.Enabled")));
            this.menuCompte.Index = 0;
            this.menuCompte.Shortcut = ((System.Windows.Forms.Shortcut)(resources.GetObject("menuCompte.Shortcut")));
            this.menuCompte.ShowShortcut = ((bool)(resources.GetObject("menuCompte.ShowShortcut")));
            this.menuCompte.Text = resources.GetString("menuCompte.Text");
            this.menuCompte.Visible = ((bool)(resources.GetObject("menuCompte.Visible")));
            this.menuCompte.Click += new System.EventHandler(this.menuCompte_Click);
            // 
            // menuAide
            // 
            this.menuAide.Enabled = ((bool)(resources.GetObject("menuAide.Enabled")));
            this.menuAide.Index = 3;
            this.menuAide.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuSDK,
            this.menuSplitter,
            this.menuAPropos});
            this.menuAide.Shortcut = ((System.Windows.Forms.Shortcut)(resources.GetObject("menuAide.Shortcut")));
            this.menuAide.ShowShortcut = ((bool)(resources.GetObject("menuAide.ShowShortcut")));
            this.menuAide.Text = resources.GetString("menuAide.Text");
            this.menuAide.Visible = ((bool)(resources.GetObject("menuAide.Visible")));
            // 
            // menuSDK
            // 
            this.menuSDK.Enabled = ((bool)(resources.GetObject("menuSDK.Enabled")));
            this.menuSDK.Index = 0;
            this.menuSDK.Shortcut = ((System.Windows.Forms.Shortcut)(resources.GetObject("menuSDK.Shortcut")));
            this.menuSDK.ShowShortcut = ((bool)(resources.GetObject("menuSDK.ShowShortcut")));
            this.menuSDK.Text = resources.GetString("menuSDK.Text");
            this.menuSDK.Visible = ((bool)(resources.GetObject("menuSDK.Visible")));
            this.menuSDK.Click += new System.EventHandler(this.menuSDK_Click);
            // 
            // menuSplitter
            // 
            this.menuSplitter.Enabled = ((bool)(resources.GetObject("menuSplitter.Enabled")));
            this.menuSplitter.Index = 1;
            this.menuSplitter.Shortcut = ((System.Windows.Forms.Shortcut)(resources.GetObject("menuSplitter.Shortcut")));
            this.menuSplitter.ShowShortcut = ((bool)(resources.GetObject("menuSplitter.ShowShortcut")));
            this.menuSplitter.Text = resources.GetString("menuSplitter.Text");
            this.menuSplitter.Visible = ((bool)(resources.GetObject("menuSplitter.Visible")));
            // 
            // menuAPropos
            // 
            this.menuAPropos.Enabled = ((bool)(resources.GetObject("menuAPropos.Enabled")));
            this.menuAPropos.Index = 2;
            this.menuAPropos.Shortcut = ((System.Windows.Forms.Shortcut)(resources.GetObject("menuAPropos.Shortcut")));
            this.menuAPropos.ShowShortcut = ((bool)(resources.GetObject("menuAPropos.ShowShortcut")));
            this.menuAPropos.Text = resources.GetString("menuAPropos.Text");
            this.menuAPropos.Visible = ((bool)(resources.GetObject("menuAPropos.Visible")));
            this.menuAPropos.Click += new System.EventHandler(this.menuAPropos_Click);
            // 
            // notifyIcon
            // 
            this.notifyIcon.ContextMenu = this.cmNotify;
            this.notifyIcon.Icon = ((System.Drawing.Icon)(resources.GetObject("notifyIcon.Icon")));
            this.notifyIcon.Text = resources.GetString("notifyIcon.Text");
            this.notifyIcon.Visible = ((bool)(resources.GetObject("notifyIcon.Visible")));
            this.notifyIcon.DoubleClick += new System.EventHandler(this.notifyIcon_DoubleClick);
            // 
            // cmNotify
            // 
            this.cmNotify.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuOpen,
            this.menuMinimize,
            this.menuItem1,
            this.menuQuit});
            this.cmNotify.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("cmNotify.RightToLeft")));
            this.cmNotify.Popup += new System.EventHandler(this.cmNotify_Popup);
            // 
            // menuOpen
            // 
            this.menuOpen.Enabled = ((bool)(resources.GetObject("menuOpen.Enabled")));
            this.menuOpen.Index = 0;
            this.menuOpen.Shortcut = ((System.Windows.Forms.Shortcut)(resources.GetObject("menuOpen.Shortcut")));
            this.menuOpen.ShowShortcut = ((bool)(resources.GetObject("menuOpen.ShowShortcut")));
            this.menuOpen.Text = resources.GetString("menuOpen.Text");
            this.menuOpen.Visible = ((bool)(resources.GetObject("menuOpen.Visible")));
            this.menuOpen.Click += new System.EventHandler(this.menuOpen_Click);
            // 
            // menuMinimize
            // 
            this.menuMinimize.Enabled = ((bool)(resources.GetObject("menuMinimize.Enabled")));
            this.menuMinimize.Index = 1;
            this.menuMinimize.Shortcut = ((System.Windows.Forms.Shortcut)(resources.GetObject("menuMinimize.Shortcut")));
            this.menuMinimize.ShowShortcut = ((bool)(resources.GetObject("menuMinimize.ShowShortcut")));
            this.menuMinimize.Text = resources.GetString("menuMinimize.Text");
            this.menuMinimize.Visible = ((bool)(resources.GetObject("menuMinimize.Visible")));
            this.menuMinimize.Click += new System.EventHandler(this.menuMinimize_Click);
            // 
            // menuItem1
            // 
            this.menuItem1.Enabled = ((bool)(resources.GetObject("menuItem1.Enabled")));
            this.menuItem1.Index = 2;
            this.menuItem1.Shortcut = ((System.Windows.Forms.Shortcut)(resources.GetObject("menuItem1.Shortcut")));
            this.menuItem1.ShowShortcut = ((bool)(resources.GetObject("menuItem1.ShowShortcut")));
            this.menuItem1.Text = resources.GetString("menuItem1.Text");
            this.menuItem1.Visible = ((bool)(resources.GetObject("menuItem1.Visible")));
            // 
            // menuQuit
            // 
            this.menuQuit.Enabled = ((bool)(resources.GetObject("menuQuit.Enabled")));
            this.menuQuit.Index = 3;
            this.menuQuit.Shortcut = ((System.Windows.Forms.Shortcut)(resources.GetObject("menuQuit.Shortcut")));
            this.menuQuit.ShowShortcut = ((bool)(resources.GetObject("menuQuit.ShowShortcut")));
            this.menuQuit.Text = resources.GetString("menuQuit.Text");
            this.menuQuit.Visible = ((bool)(resources.GetObject("menuQuit.Visible")));
            this.menuQuit.Click += new System.EventHandler(this.menuQuit_Click);
            // 
            // panelDroit
            // 
            this.panelDroit.AccessibleDescription = resources.GetString("panelDroit.AccessibleDescription");
            this.panelDroit.AccessibleName = resources.GetString("panelDroit.AccessibleName");
            this.panelDroit.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("panelDroit.Anchor")));
            this.panelDroit.AutoScroll = ((bool)(resources.GetObject("panelDroit.AutoScroll")));
            this.panelDroit.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("panelDroit.AutoScrollMargin")));
            this.panelDroit.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("panelDroit.AutoScrollMinSize")));
            this.panelDroit.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("panelDroit.BackgroundImage")));
            this.panelDroit.Controls.Add(this.splitter);
            this.panelDroit.Controls.Add(this.panelGauche);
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
            // splitter
            // 
            this.splitter.AccessibleDescription = resources.GetString("splitter.AccessibleDescription");
            this.splitter.AccessibleName = resources.GetString("splitter.AccessibleName");
            this.splitter.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("splitter.Anchor")));
            this.splitter.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("splitter.BackgroundImage")));
            this.splitter.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.splitter.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("splitter.Dock")));
            this.splitter.Enabled = ((bool)(resources.GetObject("splitter.Enabled")));
            this.splitter.Font = ((System.Drawing.Font)(resources.GetObject("splitter.Font")));
            this.splitter.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("splitter.ImeMode")));
            this.splitter.Location = ((System.Drawing.Point)(resources.GetObject("splitter.Location")));
            this.splitter.MinExtra = ((int)(resources.GetObject("splitter.MinExtra")));
            this.splitter.MinSize = ((int)(resources.GetObject("splitter.MinSize")));
            this.splitter.Name = "splitter";
            this.splitter.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("splitter.RightToLeft")));
            this.splitter.Size = ((System.Drawing.Size)(resources.GetObject("splitter.Size")));
            this.splitter.TabIndex = ((int)(resources.GetObject("splitter.TabIndex")));
            this.splitter.TabStop = false;
            this.splitter.Visible = ((bool)(resources.GetObject("splitter.Visible")));
            // 
            // panelGauche
            // 
            this.panelGauche.AccessibleDescription = resources.GetString("panelGauche.AccessibleDescription");
            this.panelGauche.AccessibleName = resources.GetString("panelGauche.AccessibleName");
            this.panelGauche.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("panelGauche.Anchor")));
            this.panelGauche.AutoScroll = ((bool)(resources.GetObject("panelGauche.AutoScroll")));
            this.panelGauche.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("panelGauche.AutoScrollMargin")));
            this.panelGauche.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("panelGauche.AutoScrollMinSize")));
            this.panelGauche.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("panelGauche.BackgroundImage")));
            this.panelGauche.Controls.Add(this.xpSoftBarrier);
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
            // xpSoftBarrier
            // 
            this.xpSoftBarrier.AccessibleDescription = resources.GetString("xpSoftBarrier.AccessibleDescription");
            this.xpSoftBarrier.AccessibleName = resources.GetString("xpSoftBarrier.AccessibleName");
            this.xpSoftBarrier.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("xpSoftBarrier.Anchor")));
            this.xpSoftBarrier.AutoScroll = ((bool)(resources.GetObject("xpSoftBarrier.AutoScroll")));
            this.xpSoftBarrier.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("xpSoftBarrier.AutoScrollMargin")));
            this.xpSoftBarrier.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("xpSoftBarrier.AutoScrollMinSize")));
            this.xpSoftBarrier.BackColor = System.Drawing.Color.Transparent;
            this.xpSoftBarrier.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("xpSoftBarrier.BackgroundImage")));
            this.xpSoftBarrier.Controls.Add(this.tvBots);
            this.xpSoftBarrier.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("xpSoftBarrier.Dock")));
            this.xpSoftBarrier.DockPadding.Top = 48;
            this.xpSoftBarrier.Enabled = ((bool)(resources.GetObject("xpSoftBarrier.Enabled")));
            this.xpSoftBarrier.Font = ((System.Drawing.Font)(resources.GetObject("xpSoftBarrier.Font")));
            this.xpSoftBarrier.HeaderText = resources.GetString("xpSoftBarrier.HeaderText");
            this.xpSoftBarrier.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("xpSoftBarrier.ImeMode")));
            this.xpSoftBarrier.Location = ((System.Drawing.Point)(resources.GetObject("xpSoftBarrier.Location")));
            this.xpSoftBarrier.Name = "xpSoftBarrier";
            this.xpSoftBarrier.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("xpSoftBarrier.RightToLeft")));
            this.xpSoftBarrier.ShowHeader = ((bool)(resources.GetObject("xpSoftBarrier.ShowHeader")));
            this.xpSoftBarrier.Size = ((System.Drawing.Size)(resources.GetObject("xpSoftBarrier.Size")));
            this.xpSoftBarrier.TabIndex = ((int)(resources.GetObject("xpSoftBarrier.TabIndex")));
            this.xpSoftBarrier.ThemeFormat.BottomBodyColor = System.Drawing.Color.FromArgb(90, 126, 220);
            this.xpSoftBarrier.ThemeFormat.HeaderHeight = 48;
            this.xpSoftBarrier.ThemeFormat.HeaderTextColor = System.Drawing.Color.FromArgb(214, 223, 245);
            this.xpSoftBarrier.ThemeFormat.HeaderTextFont = new System.Drawing.Font("Franklin Gothic Medium", 14F, System.Drawing.FontStyle.Bold);
            this.xpSoftBarrier.ThemeFormat.LeftHeaderColor = System.Drawing.Color.FromArgb(0, 51, 153);
            this.xpSoftBarrier.ThemeFormat.RightHeaderColor = System.Drawing.Color.FromArgb(40, 91, 197);
            this.xpSoftBarrier.ThemeFormat.TopBodyColor = System.Drawing.Color.FromArgb(85, 130, 210);
            this.xpSoftBarrier.Visible = ((bool)(resources.GetObject("xpSoftBarrier.Visible")));
            // 
            // tvBots
            // 
            this.tvBots.AccessibleDescription = resources.GetString("tvBots.AccessibleDescription");
            this.tvBots.AccessibleName = resources.GetString("tvBots.AccessibleName");
            this.tvBots.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("tvBots.Anchor")));
            this.tvBots.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("tvBots.BackgroundImage")));
            this.tvBots.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("tvBots.Dock")));
            this.tvBots.Enabled = ((bool)(resources.GetObject("tvBots.Enabled")));
            this.tvBots.Font = ((System.Drawing.Font)(resources.GetObject("tvBots.Font")));
            this.tvBots.HideSelection = false;
            this.tvBots.ImageIndex = ((int)(resources.GetObject("tvBots.ImageIndex")));
            this.tvBots.ImageList = this.tvImg;
            this.tvBots.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("tvBots.ImeMode")));
            this.tvBots.Indent = ((int)(resources.GetObject("tvBots.Indent")));
            this.tvBots.ItemHeight = ((int)(resources.GetObject("tvBots.ItemHeight")));
            this.tvBots.Location = ((System.Drawing.Point)(resources.GetObject("tvBots.Location")));
            this.tvBots.Name = "tvBots";
            this.tvBots.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("tvBots.RightToLeft")));
            this.tvBots.SelectedImageIndex = ((int)(resources.GetObject("tvBots.SelectedImageIndex")));
            this.tvBots.Size = ((System.Drawing.Size)(resources.GetObject("tvBots.Size")));
            this.tvBots.TabIndex = ((int)(resources.GetObject("tvBots.TabIndex")));
            this.tvBots.Text = resources.GetString("tvBots.Text");
            this.tvBots.Visible = ((bool)(resources.GetObject("tvBots.Visible")));
            this.tvBots.AfterSelect += new System.Windows.Forms.TreeViewEventHandler(this.tvBots_AfterSelect);
            // 
            // tvImg
            // 
            this.tvImg.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit;
            this.tvImg.ImageSize = ((System.Drawing.Size)(resources.GetObject("tvImg.ImageSize")));
            this.tvImg.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("tvImg.ImageStream")));
            this.tvImg.TransparentColor = System.Drawing.Color.White;
            // 
            // cmListView
            // 
            this.cmListView.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.miView,
            this.miReorganize});
            this.cmListView.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("cmListView.RightToLeft")));
            // 
            // miView
            // 
            this.miView.Enabled = ((bool)(resources.GetObject("miView.Enabled")));
            this.miView.Index = 0;
            this.miView.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.miLargeIcons,
            this.miSmallIcons,
            this.miList,
            this.miDetails,
            this.miTiled});
            this.miView.Shortcut = ((System.Windows.Forms.Shortcut)(resources.GetObject("miView.Shortcut")));
            this.miView.ShowShortcut = ((bool)(resources.GetObject("miView.ShowShortcut")));
            this.miView.Text = resources.GetString("miView.Text");
            this.miView.Visible = ((bool)(resources.GetObject("miView.Visible")));
            // 
            // miLargeIcons
            // 
            this.miLargeIcons.Enabled = ((bool)(resources.GetObject("miLargeIcons.Enabled")));
            this.miLargeIcons.Index = 0;
            this.miLargeIcons.Shortcut = ((System.Windows.Forms.Shortcut)(resources.GetObject("miLargeIcons.Shortcut")));
            this.miLargeIcons.ShowShortcut = ((bool)(resources.GetObject("miLargeIcons.ShowShortcut")));
            this.miLargeIcons.Text = resources.GetString("miLargeIcons.Text");
            this.miLargeIcons.Visible = ((bool)(resources.GetObject("miLargeIcons.Visible")));
            this.miLargeIcons.Click += new System.EventHandler(this.miLargeIcons_Click);
            // 
            // miSmallIcons
            // 
            this.miSmallIcons.Enabled = ((bool)(resources.GetObject("miSmallIcons.Enabled")));
            this.miSmallIcons.Index = 1;
            this.miSmallIcons.Shortcut = ((System.Windows.Forms.Shortcut)(resources.GetObject("miSmallIcons.Shortcut")));
            this.miSmallIcons.ShowShortcut = ((bool)(resources.GetObject("miSmallIcons.ShowShortcut")));
            this.miSmallIcons.Text = resources.GetString("miSmallIcons.Text");
            this.miSmallIcons.Visible = ((bool)(resources.GetObject("miSmallIcons.Visible")));
            this.miSmallIcons.Click += new System.EventHandler(this.miSmallIcons_Click);
            // 
            // miList
            // 
            this.miList.Enabled = ((bool)(resources.GetObject("miList.Enabled")));
            this.miList.Index = 2;
            this.miList.Shortcut = ((System.Windows.Forms.Shortcut)(resources.GetObject("miList.Shortcut")));
            this.miList.ShowShortcut = ((bool)(resources.GetObject("miList.ShowShortcut")));
            this.miList.Text = resources.GetString("miList.Text");
            this.miList.Visible = ((bool)(resources.GetObject("miList.Visible")));
            this.miList.Click += new System.EventHandler(this.miList_Click);
            // 
            // miDetails
            // 
            this.miDetails.Enabled = ((bool)(resources.GetObject("miDetails.Enabled")));
            this.miDetails.Index = 3;
            this.miDetails.Shortcut = ((System.Windows.Forms.Shortcut)(resources.GetObject("miDetails.Shortcut")));
            this.miDetails.ShowShortcut = ((bool)(resources.GetObject("miDetails.ShowShortcut")));
            this.miDetails.Text = resources.GetString("miDetails.Text");
            this.miDetails.Visible = ((bool)(resources.GetObject("miDetails.Visible")));
            this.miDetails.Click += new System.EventHandler(this.miDetails_Click);
            // 
            // miTiled
            // 
            this.miTiled.Enabled = ((bool)(resources.GetObject("miTiled.Enabled")));
            this.miTiled.Index = 4;
            this.miTiled.Shortcut = ((System.Windows.Forms.Shortcut)(resources.GetObject("miTiled.Shortcut")));
            this.miTiled.ShowShortcut = ((bool)(resources.GetObject("miTiled.ShowShortcut")));
            this.miTiled.Text = resources.GetString("miTiled.Text");
            this.miTiled.Visible = ((bool)(resources.GetObject("miTiled.Visible")));
            this.miTiled.Click += new System.EventHandler(this.miTiled_Click);
            // 
            // miReorganize
            // 
            this.miReorganize.Enabled = ((bool)(resources.GetObject("miReorganize.Enabled")));
            this.miReorganize.Index = 1;
            this.miReorganize.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.miName,
            this.menuItem11,
            this.miGroup,
            this.miStatus});
            this.miReorganize.Shortcut = ((System.Windows.Forms.Shortcut)(resources.GetObject("miReorganize.Shortcut")));
            this.miReorganize.ShowShortcut = ((bool)(resources.GetObject("miReorganize.ShowShortcut")));
            this.miReorganize.Text = resources.GetString("miReorganize.Text");
            this.miReorganize.Visible = ((bool)(resources.GetObject("miReorganize.Visible")));
            // 
            // miName
            // 
            this.miName.Enabled = ((bool)(resources.GetObject("miName.Enabled")));
            this.miName.Index = 0;
            this.miName.Shortcut = ((System.Windows.Forms.Shortcut)(resources.GetObject("miName.Shortcut")));
            this.miName.ShowShortcut = ((bool)(resources.GetObject("miName.ShowShortcut")));
            this.miName.Text = resources.GetString("miName.Text");
            this.miName.Visible = ((bool)(resources.GetObject("miName.Visible")));
            this.miName.Click += new System.EventHandler(this.miName_Click);
            // 
            // menuItem11
            // 
            this.menuItem11.Enabled = ((bool)(resources.GetObject("menuItem11.Enabled")));
            this.menuItem11.Index = 1;
            this.menuItem11.Shortcut = ((System.Windows.Forms.Shortcut)(resources.GetObject("menuItem11.Shortcut")));
            this.menuItem11.ShowShortcut = ((bool)(resources.GetObject("menuItem11.ShowShortcut")));
            this.menuItem11.Text = resources.GetString("menuItem11.Text");
            this.menuItem11.Visible = ((bool)(resources.GetObject("menuItem11.Visible")));
            // 
            // miGroup
            // 
            this.miGroup.Enabled = ((bool)(resources.GetObject("miGroup.Enabled")));
            this.miGroup.Index = 2;
            this.miGroup.Shortcut = ((System.Windows.Forms.Shortcut)(resources.GetObject("miGroup.Shortcut")));
            this.miGroup.ShowShortcut = ((bool)(resources.GetObject("miGroup.ShowShortcut")));
            this.miGroup.Text = resources.GetString("miGroup.Text");
            this.miGroup.Visible = ((bool)(resources.GetObject("miGroup.Visible")));
            this.miGroup.Click += new System.EventHandler(this.miGroup_Click);
            // 
            // miStatus
            // 
            this.miStatus.Enabled = ((bool)(resources.GetObject("miStatus.Enabled")));
            this.miStatus.Index = 3;
            this.miStatus.Shortcut = ((System.Windows.Forms.Shortcut)(resources.GetObject("miStatus.Shortcut")));
            this.miStatus.ShowShortcut = ((bool)(resources.GetObject("miStatus.ShowShortcut")));
            this.miStatus.Text = resources.GetString("miStatus.Text");
            this.miStatus.Visible = ((bool)(resources.GetObject("miStatus.Visible")));
            this.miStatus.Click += new System.EventHandler(this.miStatus_Click);
            // 
            // lrgImg
            // 
            this.lrgImg.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit;
            this.lrgImg.ImageSize = ((System.Drawing.Size)(resources.GetObject("lrgImg.ImageSize")));
            this.lrgImg.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("lrgImg.ImageStream")));
            this.lrgImg.TransparentColor = System.Drawing.Color.Transparent;
            // 
            // smImg
            // 
            this.smImg.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit;
            this.smImg.ImageSize = ((System.Drawing.Size)(resources.GetObject("smImg.ImageSize")));
            this.smImg.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("smImg.ImageStream")));
            this.smImg.TransparentColor = System.Drawing.Color.Transparent;
            // 
            // taskBoxComptes2
            // 
            this.taskBoxComptes2.AccessibleDescription = resources.GetString("taskBoxComptes2.AccessibleDescription");
            this.taskBoxComptes2.AccessibleName = resources.GetString("taskBoxComptes2.AccessibleName");
            this.taskBoxComptes2.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("taskBoxComptes2.Anchor")));
            this.taskBoxComptes2.AutoScroll = ((bool)(resources.GetObject("taskBoxComptes2.AutoScroll")));
            this.taskBoxComptes2.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("taskBoxComptes2.AutoScrollMargin")));
            this.taskBoxComptes2.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("taskBoxComptes2.AutoScrollMinSize")));
            this.taskBoxComptes2.BackColor = System.Drawing.Color.Transparent;
            this.taskBoxComptes2.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("taskBoxComptes2.BackgroundImage")));
            this.taskBoxComptes2.Controls.Add(this.llDeconnecterBots);
            this.taskBoxComptes2.Controls.Add(this.llConnecterBots);
            this.taskBoxComptes2.Controls.Add(this.llAjouterBot);
            this.taskBoxComptes2.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("taskBoxComptes2.Dock")));
            this.taskBoxComptes2.DockPadding.Bottom = 4;
            this.taskBoxComptes2.DockPadding.Left = 4;
            this.taskBoxComptes2.DockPadding.Right = 4;
            this.taskBoxComptes2.DockPadding.Top = 44;
            this.taskBoxComptes2.Enabled = ((bool)(resources.GetObject("taskBoxComptes2.Enabled")));
            this.taskBoxComptes2.Font = ((System.Drawing.Font)(resources.GetObject("taskBoxComptes2.Font")));
            this.taskBoxComptes2.HeaderText = resources.GetString("taskBoxComptes2.HeaderText");
            this.taskBoxComptes2.Highlighted = true;
            this.taskBoxComptes2.Icon = ((System.Drawing.Icon)(resources.GetObject("taskBoxComptes2.Icon")));
            this.taskBoxComptes2.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("taskBoxComptes2.ImeMode")));
            this.taskBoxComptes2.Location = ((System.Drawing.Point)(resources.GetObject("taskBoxComptes2.Location")));
            this.taskBoxComptes2.Name = "taskBoxComptes2";
            this.taskBoxComptes2.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("taskBoxComptes2.RightToLeft")));
            this.taskBoxComptes2.Size = ((System.Drawing.Size)(resources.GetObject("taskBoxComptes2.Size")));
            this.taskBoxComptes2.TabIndex = ((int)(resources.GetObject("taskBoxComptes2.TabIndex")));
            this.taskBoxComptes2.Theme = SteepValley.Windows.Forms.ThemedControls.ThemeStyle.Professional;
            this.taskBoxComptes2.ThemeFormat.BodyColor = System.Drawing.SystemColors.ControlLightLight;
            this.taskBoxComptes2.ThemeFormat.BodyFont = new System.Drawing.Font("Tahoma", 11F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World);
            this.taskBoxComptes2.ThemeFormat.BodyTextColor = System.Drawing.SystemColors.WindowText;
            this.taskBoxComptes2.ThemeFormat.BorderColor = System.Drawing.Color.White;
            this.taskBoxComptes2.ThemeFormat.ChevronDown = ((System.Drawing.Bitmap)(resources.GetObject("resource.ChevronDown")));
            this.taskBoxComptes2.ThemeFormat.ChevronDownHighlight = ((System.Drawing.Bitmap)(resources.GetObject("resource.ChevronDownHighlight")));
            this.taskBoxComptes2.ThemeFormat.ChevronUp = ((System.Drawing.Bitmap)(resources.GetObject("resource.ChevronUp")));
            this.taskBoxComptes2.ThemeFormat.ChevronUpHighlight = ((System.Drawing.Bitmap)(resources.GetObject("resource.ChevronUpHighlight")));
            this.taskBoxComptes2.ThemeFormat.HeaderFont = new System.Drawing.Font("Tahoma", 11F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World);
            this.taskBoxComptes2.ThemeFormat.HeaderTextColor = System.Drawing.SystemColors.InactiveCaptionText;
            this.taskBoxComptes2.ThemeFormat.HeaderTextHighlightColor = System.Drawing.SystemColors.ActiveCaptionText;
            this.taskBoxComptes2.ThemeFormat.LeftHeaderColor = System.Drawing.SystemColors.InactiveCaption;
            this.taskBoxComptes2.ThemeFormat.RightHeaderColor = System.Drawing.SystemColors.InactiveCaption;
            this.taskBoxComptes2.Visible = ((bool)(resources.GetObject("taskBoxComptes2.Visible")));
            this.taskBoxComptes2.Collapsed += new SteepValley.Windows.Forms.ThemedControls.XPTaskBox.CollapsedHandler(this.taskBoxComptes2_Collapsed);
            this.taskBoxComptes2.Expanded += new SteepValley.Windows.Forms.ThemedControls.XPTaskBox.ExpandedHandler(this.taskBoxComptes2_Expanded);
            // 
            // llDeconnecterBots
            // 
            this.llDeconnecterBots.AccessibleDescription = resources.GetString("llDeconnecterBots.AccessibleDescription");
            this.llDeconnecterBots.AccessibleName = resources.GetString("llDeconnecterBots.AccessibleName");
            this.llDeconnecterBots.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("llDeconnecterBots.Anchor")));
            this.llDeconnecterBots.AutoScroll = ((bool)(resources.GetObject("llDeconnecterBots.AutoScroll")));
            this.llDeconnecterBots.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("llDeconnecterBots.AutoScrollMargin")));
            this.llDeconnecterBots.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("llDeconnecterBots.AutoScrollMinSize")));
            this.llDeconnecterBots.BackColor = System.Drawing.Color.Transparent;
            this.llDeconnecterBots.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("llDeconnecterBots.BackgroundImage")));
            this.llDeconnecterBots.DisabledLinkColor = System.Drawing.Color.FromArgb(105, 99, 50);
            this.llDeconnecterBots.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("llDeconnecterBots.Dock")));
            this.llDeconnecterBots.Enabled = ((bool)(resources.GetObject("llDeconnecterBots.Enabled")));
            this.llDeconnecterBots.Font = ((System.Drawing.Font)(resources.GetObject("llDeconnecterBots.Font")));
            this.llDeconnecterBots.Icon = ((System.Drawing.Icon)(resources.GetObject("llDeconnecterBots.Icon")));
            this.llDeconnecterBots.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("llDeconnecterBots.ImeMode")));
            this.llDeconnecterBots.LinkArea = new System.Windows.Forms.LinkArea(0, 29);
            this.llDeconnecterBots.LinkColor = System.Drawing.Color.FromArgb(0, 0, 255);
            this.llDeconnecterBots.Location = ((System.Drawing.Point)(resources.GetObject("llDeconnecterBots.Location")));
            this.llDeconnecterBots.Name = "llDeconnecterBots";
            this.llDeconnecterBots.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("llDeconnecterBots.RightToLeft")));
            this.llDeconnecterBots.Size = ((System.Drawing.Size)(resources.GetObject("llDeconnecterBots.Size")));
            this.llDeconnecterBots.TabIndex = ((int)(resources.GetObject("llDeconnecterBots.TabIndex")));
            this.llDeconnecterBots.Text = resources.GetString("llDeconnecterBots.Text");
            this.llDeconnecterBots.Visible = ((bool)(resources.GetObject("llDeconnecterBots.Visible")));
            this.llDeconnecterBots.VisitedLinkColor = System.Drawing.Color.FromArgb(128, 0, 128);
            this.llDeconnecterBots.LinkClicked += new System.EventHandler(this.llDeconnecterBots_LinkClicked);
            // 
            // llConnecterBots
            // 
            this.llConnecterBots.AccessibleDescription = resources.GetString("llConnecterBots.AccessibleDescription");
            this.llConnecterBots.AccessibleName = resources.GetString("llConnecterBots.AccessibleName");
            this.llConnecterBots.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("llConnecterBots.Anchor")));
            this.llConnecterBots.AutoScroll = ((bool)(resources.GetObject("llConnecterBots.AutoScroll")));
            this.llConnecterBots.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("llConnecterBots.AutoScrollMargin")));
            this.llConnecterBots.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("llConnecterBots.AutoScrollMinSize")));
            this.llConnecterBots.BackColor = System.Drawing.Color.Transparent;
            this.llConnecterBots.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("llConnecterBots.BackgroundImage")));
            this.llConnecterBots.DisabledLinkColor = System.Drawing.Color.FromArgb(105, 99, 50);
            this.llConnecterBots.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("llConnecterBots.Dock")));
            this.llConnecterBots.Enabled = ((bool)(resources.GetObject("llConnecterBots.Enabled")));
            this.llConnecterBots.Font = ((System.Drawing.Font)(resources.GetObject("llConnecterBots.Font")));
            this.llConnecterBots.Icon = ((System.Drawing.Icon)(resources.GetObject("llConnecterBots.Icon")));
            this.llConnecterBots.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("llConnecterBots.ImeMode")));
            this.llConnecterBots.LinkArea = new System.Windows.Forms.LinkArea(0, 26);
            this.llConnecterBots.LinkColor = System.Drawing.Color.FromArgb(0, 0, 255);
            this.llConnecterBots.Location = ((System.Drawing.Point)(resources.GetObject("llConnecterBots.Location")));
            this.llConnecterBots.Name = "llConnecterBots";
            this.llConnecterBots.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("llConnecterBots.RightToLeft")));
            this.llConnecterBots.Size = ((System.Drawing.Size)(resources.GetObject("llConnecterBots.Size")));
            this.llConnecterBots.TabIndex = ((int)(resources.GetObject("llConnecterBots.TabIndex")));
            this.llConnecterBots.Text = resources.GetString("llConnecterBots.Text");
            this.llConnecterBots.Visible = ((bool)(resources.GetObject("llConnecterBots.Visible")));
            this.llConnecterBots.VisitedLinkColor = System.Drawing.Color.FromArgb(128, 0, 128);
            this.llConnecterBots.LinkClicked += new System.EventHandler(this.llConnecterBots_LinkClicked);
            // 
            // llAjouterBot
            // 
            this.llAjouterBot.AccessibleDescription = resources.GetString("llAjouterBot.AccessibleDescription");
            this.llAjouterBot.AccessibleName = resources.GetString("llAjouterBot.AccessibleName");
            this.llAjouterBot.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("llAjouterBot.Anchor")));
            this.llAjouterBot.AutoScroll = ((bool)(resources.GetObject("llAjouterBot.AutoScroll")));
            this.llAjouterBot.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("llAjouterBot.AutoScrollMargin")));
            this.llAjouterBot.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("llAjouterBot.AutoScrollMinSize")));
            this.llAjouterBot.BackColor = System.Drawing.Color.Transparent;
            this.llAjouterBot.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("llAjouterBot.BackgroundImage")));
            this.llAjouterBot.DisabledLinkColor = System.Drawing.Color.FromArgb(105, 99, 50);
            this.llAjouterBot.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("llAjouterBot.Dock")));
            this.llAjouterBot.Enabled = ((bool)(resources.GetObject("llAjouterBot.Enabled")));
            this.llAjouterBot.Font = ((System.Drawing.Font)(resources.GetObject("llAjouterBot.Font")));
            this.llAjouterBot.Icon = ((System.Drawing.Icon)(resources.GetObject("llAjouterBot.Icon")));
            this.llAjouterBot.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("llAjouterBot.ImeMode")));
            this.llAjouterBot.LinkArea = new System.Windows.Forms.LinkArea(0, 18);
            this.llAjouterBot.LinkColor = System.Drawing.Color.FromArgb(0, 0, 255);
            this.llAjouterBot.Location = ((System.Drawing.Point)(resources.GetObject("llAjouterBot.Location")));
            this.llAjouterBot.Name = "llAjouterBot";
            this.llAjouterBot.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("llAjouterBot.RightToLeft")));
            this.llAjouterBot.Size = ((System.Drawing.Size)(resources.GetObject("llAjouterBot.Size")));
            this.llAjouterBot.TabIndex = ((int)(resources.GetObject("llAjouterBot.TabIndex")));
            this.llAjouterBot.Text = resources.GetString("llAjouterBot.Text");
            this.llAjouterBot.Visible = ((bool)(resources.GetObject("llAjouterBot.Visible")));
            this.llAjouterBot.VisitedLinkColor = System.Drawing.Color.FromArgb(128, 0, 128);
            this.llAjouterBot.LinkClicked += new System.EventHandler(this.llAjouterBot_LinkClicked);
            // 
            // llConnecterBot
            // 
            this.llConnecterBot.AccessibleDescription = resources.GetString("llConnecterBot.AccessibleDescription");
            this.llConnecterBot.AccessibleName = resources.GetString("llConnecterBot.AccessibleName");
            this.llConnecterBot.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("llConnecterBot.Anchor")));
            this.llConnecterBot.AutoScroll = ((bool)(resources.GetObject("llConnecterBot.AutoScroll")));
            this.llConnecterBot.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("llConnecterBot.AutoScrollMargin")));
            this.llConnecterBot.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("llConnecterBot.AutoScrollMinSize")));
            this.llConnecterBot.BackColor = System.Drawing.Color.Transparent;
            this.llConnecterBot.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("llConnecterBot.BackgroundImage")));
            this.llConnecterBot.DisabledLinkColor = System.Drawing.Color.FromArgb(105, 99, 50);
            this.llConnecterBot.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("llConnecterBot.Dock")));
            this.llConnecterBot.Enabled = ((bool)(resources.GetObject("llConnecterBot.Enabled")));
            this.llConnecterBot.Font = ((System.Drawing.Font)(resources.GetObject("llConnecterBot.Font")));
            this.llConnecterBot.Icon = ((System.Drawing.Icon)(resources.GetObject("llConnecterBot.Icon")));
            this.llConnecterBot.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("llConnecterBot.ImeMode")));
            this.llConnecterBot.LinkArea = new System.Windows.Forms.LinkArea(0, 20);
            this.llConnecterBot.LinkColor = System.Drawing.Color.FromArgb(0, 0, 255);
            this.llConnecterBot.Location = ((System.Drawing.Point)(resources.GetObject("llConnecterBot.Location")));
            this.llConnecterBot.Name = "llConnecterBot";
            this.llConnecterBot.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("llConnecterBot.RightToLeft")));
            this.llConnecterBot.Size = ((System.Drawing.Size)(resources.GetObject("llConnecterBot.Size")));
            this.llConnecterBot.TabIndex = ((int)(resources.GetObject("llConnecterBot.TabIndex")));
            this.llConnecterBot.Text = resources.GetString("llConnecterBot.Text");
            this.llConnecterBot.Visible = ((bool)(resources.GetObject("llConnecterBot.Visible")));
            this.llConnecterBot.VisitedLinkColor = System.Drawing.Color.FromArgb(128, 0, 128);
            this.llConnecterBot.LinkClicked += new System.EventHandler(this.llConnecterBot_LinkClicked);
            // 
            // llSupprimerBot
            // 
            this.llSupprimerBot.AccessibleDescription = resources.GetString("llSupprimerBot.AccessibleDescription");
            this.llSupprimerBot.AccessibleName = resources.GetString("llSupprimerBot.AccessibleName");
            this.llSupprimerBot.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("llSupprimerBot.Anchor")));
            this.llSupprimerBot.AutoScroll = ((bool)(resources.GetObject("llSupprimerBot.AutoScroll")));
            this.llSupprimerBot.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("llSupprimerBot.AutoScrollMargin")));
            this.llSupprimerBot.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("llSupprimerBot.AutoScrollMinSize")));
            this.llSupprimerBot.BackColor = System.Drawing.Color.Transparent;
            this.llSupprimerBot.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("llSupprimerBot.BackgroundImage")));
            this.llSupprimerBot.DisabledLinkColor = System.Drawing.Color.FromArgb(105, 99, 50);
            this.llSupprimerBot.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("llSupprimerBot.Dock")));
            this.llSupprimerBot.Enabled = ((bool)(resources.GetObject("llSupprimerBot.Enabled")));
            this.llSupprimerBot.Font = ((System.Drawing.Font)(resources.GetObject("llSupprimerBot.Font")));
            this.llSupprimerBot.Icon = ((System.Drawing.Icon)(resources.GetObject("llSupprimerBot.Icon")));
            this.llSupprimerBot.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("llSupprimerBot.ImeMode")));
            this.llSupprimerBot.LinkArea = new System.Windows.Forms.LinkArea(0, 19);
            this.llSupprimerBot.LinkColor = System.Drawing.Color.FromArgb(0, 0, 255);
            this.llSupprimerBot.Location = ((System.Drawing.Point)(resources.GetObject("llSupprimerBot.Location")));
            this.llSupprimerBot.Name = "llSupprimerBot";
            this.llSupprimerBot.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("llSupprimerBot.RightToLeft")));
            this.llSupprimerBot.Size = ((System.Drawing.Size)(resources.GetObject("llSupprimerBot.Size")));
            this.llSupprimerBot.TabIndex = ((int)(resources.GetObject("llSupprimerBot.TabIndex")));
            this.llSupprimerBot.Text = resources.GetString("llSupprimerBot.Text");
            this.llSupprimerBot.Visible = ((bool)(resources.GetObject("llSupprimerBot.Visible")));
            this.llSupprimerBot.VisitedLinkColor = System.Drawing.Color.FromArgb(128, 0, 128);
            this.llSupprimerBot.LinkClicked += new System.EventHandler(this.llSupprimerBot_LinkClicked);
            // 
            // taskBoxContactsF2
            // 
            this.taskBoxContactsF2.AccessibleDescription = resources.GetString("taskBoxContactsF2.AccessibleDescription");
            this.taskBoxContactsF2.AccessibleName = resources.GetString("taskBoxContactsF2.AccessibleName");
            this.taskBoxContactsF2.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("taskBoxContactsF2.Anchor")));
            this.taskBoxContactsF2.AutoScroll = ((bool)(resources.GetObject("taskBoxContactsF2.AutoScroll")));
            this.taskBoxContactsF2.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("taskBoxContactsF2.AutoScrollMargin")));
            this.taskBoxContactsF2.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("taskBoxContactsF2.AutoScrollMinSize")));
            this.taskBoxContactsF2.BackColor = System.Drawing.Color.Transparent;
            this.taskBoxContactsF2.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("taskBoxContactsF2.BackgroundImage")));
            this.taskBoxContactsF2.Controls.Add(this.llBloquerContactF);
            this.taskBoxContactsF2.Controls.Add(this.llAjouterContactF);
            this.taskBoxContactsF2.Controls.Add(this.llEnvoyerMessageF);
            this.taskBoxContactsF2.Controls.Add(this.llSupprimerContactF);
            this.taskBoxContactsF2.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("taskBoxContactsF2.Dock")));
            this.taskBoxContactsF2.DockPadding.Bottom = 4;
            this.taskBoxContactsF2.DockPadding.Left = 4;
            this.taskBoxContactsF2.DockPadding.Right = 4;
            this.taskBoxContactsF2.DockPadding.Top = 44;
            this.taskBoxContactsF2.Enabled = ((bool)(resources.GetObject("taskBoxContactsF2.Enabled")));
            this.taskBoxContactsF2.Font = ((System.Drawing.Font)(resources.GetObject("taskBoxContactsF2.Font")));
            this.taskBoxContactsF2.HeaderText = resources.GetString("taskBoxContactsF2.HeaderText");
            this.taskBoxContactsF2.Icon = ((System.Drawing.Icon)(resources.GetObject("taskBoxContactsF2.Icon")));
            this.taskBoxContactsF2.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("taskBoxContactsF2.ImeMode")));
            this.taskBoxContactsF2.Location = ((System.Drawing.Point)(resources.GetObject("taskBoxContactsF2.Location")));
            this.taskBoxContactsF2.Name = "taskBoxContactsF2";
            this.taskBoxContactsF2.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("taskBoxContactsF2.RightToLeft")));
            this.taskBoxContactsF2.Size = ((System.Drawing.Size)(resources.GetObject("taskBoxContactsF2.Size")));
            this.taskBoxContactsF2.TabIndex = ((int)(resources.GetObject("taskBoxContactsF2.TabIndex")));
            this.taskBoxContactsF2.Theme = SteepValley.Windows.Forms.ThemedControls.ThemeStyle.Professional;
            this.taskBoxContactsF2.ThemeFormat.BodyColor = System.Drawing.SystemColors.ControlLightLight;
            this.taskBoxContactsF2.ThemeFormat.BodyFont = new System.Drawing.Font("Tahoma", 11F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World);
            this.taskBoxContactsF2.ThemeFormat.BodyTextColor = System.Drawing.SystemColors.WindowText;
            this.taskBoxContactsF2.ThemeFormat.BorderColor = System.Drawing.Color.White;
            this.taskBoxContactsF2.ThemeFormat.ChevronDown = ((System.Drawing.Bitmap)(resources.GetObject("resource.ChevronDown1")));
            this.taskBoxContactsF2.ThemeFormat.ChevronDownHighlight = ((System.Drawing.Bitmap)(resources.GetObject("resource.ChevronDownHighlight1")));
            this.taskBoxContactsF2.ThemeFormat.ChevronUp = ((System.Drawing.Bitmap)(resources.GetObject("resource.ChevronUp1")));
            this.taskBoxContactsF2.ThemeFormat.ChevronUpHighlight = ((System.Drawing.Bitmap)(resources.GetObject("resource.ChevronUpHighlight1")));
            this.taskBoxContactsF2.ThemeFormat.HeaderFont = new System.Drawing.Font("Tahoma", 11F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World);
            this.taskBoxContactsF2.ThemeFormat.HeaderTextColor = System.Drawing.SystemColors.InactiveCaptionText;
            this.taskBoxContactsF2.ThemeFormat.HeaderTextHighlightColor = System.Drawing.SystemColors.ActiveCaptionText;
            this.taskBoxContactsF2.ThemeFormat.LeftHeaderColor = System.Drawing.SystemColors.InactiveCaption;
            this.taskBoxContactsF2.ThemeFormat.RightHeaderColor = System.Drawing.SystemColors.InactiveCaption;
            this.taskBoxContactsF2.Visible = ((bool)(resources.GetObject("taskBoxContactsF2.Visible")));
            // 
            // llBloquerContactF
            // 
            this.llBloquerContactF.AccessibleDescription = resources.GetString("llBloquerContactF.AccessibleDescription");
            this.llBloquerContactF.AccessibleName = resources.GetString("llBloquerContactF.AccessibleName");
            this.llBloquerContactF.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("llBloquerContactF.Anchor")));
            this.llBloquerContactF.AutoScroll = ((bool)(resources.GetObject("llBloquerContactF.AutoScroll")));
            this.llBloquerContactF.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("llBloquerContactF.AutoScrollMargin")));
            this.llBloquerContactF.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("llBloquerContactF.AutoScrollMinSize")));
            this.llBloquerContactF.BackColor = System.Drawing.Color.Transparent;
            this.llBloquerContactF.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("llBloquerContactF.BackgroundImage")));
            this.llBloquerContactF.DisabledLinkColor = System.Drawing.Color.FromArgb(96, 96, 96);
            this.llBloquerContactF.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("llBloquerContactF.Dock")));
            this.llBloquerContactF.Enabled = ((bool)(resources.GetObject("llBloquerContactF.Enabled")));
            this.llBloquerContactF.Font = ((System.Drawing.Font)(resources.GetObject("llBloquerContactF.Font")));
            this.llBloquerContactF.Icon = ((System.Drawing.Icon)(resources.GetObject("llBloquerContactF.Icon")));
            this.llBloquerContactF.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("llBloquerContactF.ImeMode")));
            this.llBloquerContactF.LinkArea = new System.Windows.Forms.LinkArea(0, 20);
            this.llBloquerContactF.LinkColor = System.Drawing.Color.FromArgb(0, 0, 255);
            this.llBloquerContactF.Location = ((System.Drawing.Point)(resources.GetObject("llBloquerContactF.Location")));
            this.llBloquerContactF.Name = "llBloquerContactF";
            this.llBloquerContactF.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("llBloquerContactF.RightToLeft")));
            this.llBloquerContactF.Size = ((System.Drawing.Size)(resources.GetObject("llBloquerContactF.Size")));
            this.llBloquerContactF.TabIndex = ((int)(resources.GetObject("llBloquerContactF.TabIndex")));
            this.llBloquerContactF.Text = resources.GetString("llBloquerContactF.Text");
            this.llBloquerContactF.Visible = ((bool)(resources.GetObject("llBloquerContactF.Visible")));
            this.llBloquerContactF.VisitedLinkColor = System.Drawing.Color.FromArgb(128, 0, 128);
            this.llBloquerContactF.LinkClicked += new System.EventHandler(this.llBloquerContactF_LinkClicked);
            // 
            // llAjouterContactF
            // 
            this.llAjouterContactF.AccessibleDescription = resources.GetString("llAjouterContactF.AccessibleDescription");
            this.llAjouterContactF.AccessibleName = resources.GetString("llAjouterContactF.AccessibleName");
            this.llAjouterContactF.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("llAjouterContactF.Anchor")));
            this.llAjouterContactF.AutoScroll = ((bool)(resources.GetObject("llAjouterContactF.AutoScroll")));
            this.llAjouterContactF.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("llAjouterContactF.AutoScrollMargin")));
            this.llAjouterContactF.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("llAjouterContactF.AutoScrollMinSize")));
            this.llAjouterContactF.BackColor = System.Drawing.Color.Transparent;
            this.llAjouterContactF.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("llAjouterContactF.BackgroundImage")));
            this.llAjouterContactF.DisabledLinkColor = System.Drawing.Color.FromArgb(96, 96, 96);
            this.llAjouterContactF.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("llAjouterContactF.Dock")));
            this.llAjouterContactF.Enabled = ((bool)(resources.GetObject("llAjouterContactF.Enabled")));
            this.llAjouterContactF.Font = ((System.Drawing.Font)(resources.GetObject("llAjouterContactF.Font")));
            this.llAjouterContactF.Icon = ((System.Drawing.Icon)(resources.GetObject("llAjouterContactF.Icon")));
            this.llAjouterContactF.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("llAjouterContactF.ImeMode")));
            this.llAjouterContactF.LinkArea = new System.Windows.Forms.LinkArea(0, 19);
            this.llAjouterContactF.LinkColor = System.Drawing.Color.FromArgb(0, 0, 255);
            this.llAjouterContactF.Location = ((System.Drawing.Point)(resources.GetObject("llAjouterContactF.Location")));
            this.llAjouterContactF.Name = "llAjouterContactF";
            this.llAjouterContactF.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("llAjouterContactF.RightToLeft")));
            this.llAjouterContactF.Size = ((System.Drawing.Size)(resources.GetObject("llAjouterContactF.Size")));
            this.llAjouterContactF.TabIndex = ((int)(resources.GetObject("llAjouterContactF.TabIndex")));
            this.llAjouterContactF.Text = resources.GetString("llAjouterContactF.Text");
            this.llAjouterContactF.Visible = ((bool)(resources.GetObject("llAjouterContactF.Visible")));
            this.llAjouterContactF.VisitedLinkColor = System.Drawing.Color.FromArgb(128, 0, 128);
            this.llAjouterContactF.LinkClicked += new System.EventHandler(this.llAjouterContact_LinkClicked);
            // 
            // llEnvoyerMessageF
            // 
            this.llEnvoyerMessageF.AccessibleDescription = resources.GetString("llEnvoyerMessageF.AccessibleDescription");
            this.llEnvoyerMessageF.AccessibleName = resources.GetString("llEnvoyerMessageF.AccessibleName");
            this.llEnvoyerMessageF.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("llEnvoyerMessageF.Anchor")));
            this.llEnvoyerMessageF.AutoScroll = ((bool)(resources.GetObject("llEnvoyerMessageF.AutoScroll")));
            this.llEnvoyerMessageF.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("llEnvoyerMessageF.AutoScrollMargin")));
            this.llEnvoyerMessageF.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("llEnvoyerMessageF.AutoScrollMinSize")));
            this.llEnvoyerMessageF.BackColor = System.Drawing.Color.Transparent;
            this.llEnvoyerMessageF.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("llEnvoyerMessageF.BackgroundImage")));
            this.llEnvoyerMessageF.DisabledLinkColor = System.Drawing.Color.FromArgb(105, 99, 50);
            this.llEnvoyerMessageF.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("llEnvoyerMessageF.Dock")));
            this.llEnvoyerMessageF.Enabled = ((bool)(resources.GetObject("llEnvoyerMessageF.Enabled")));
            this.llEnvoyerMessageF.Font = ((System.Drawing.Font)(resources.GetObject("llEnvoyerMessageF.Font")));
            this.llEnvoyerMessageF.Icon = ((System.Drawing.Icon)(resources.GetObject("llEnvoyerMessageF.Icon")));
            this.llEnvoyerMessageF.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("llEnvoyerMessageF.ImeMode")));
            this.llEnvoyerMessageF.LinkArea = new System.Windows.Forms.LinkArea(0, 18);
            this.llEnvoyerMessageF.LinkColor = System.Drawing.Color.FromArgb(0, 0, 255);
            this.llEnvoyerMessageF.Location = ((System.Drawing.Point)(resources.GetObject("llEnvoyerMessageF.Location")));
            this.llEnvoyerMessageF.Name = "llEnvoyerMessageF";
            this.llEnvoyerMessageF.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("llEnvoyerMessageF.RightToLeft")));
            this.llEnvoyerMessageF.Size = ((System.Drawing.Size)(resources.GetObject("llEnvoyerMessageF.Size")));
            this.llEnvoyerMessageF.TabIndex = ((int)(resources.GetObject("llEnvoyerMessageF.TabIndex")));
            this.llEnvoyerMessageF.Text = resources.GetString("llEnvoyerMessageF.Text");
            this.llEnvoyerMessageF.Visible = ((bool)(resources.GetObject("llEnvoyerMessageF.Visible")));
            this.llEnvoyerMessageF.VisitedLinkColor = System.Drawing.Color.FromArgb(128, 0, 128);
            this.llEnvoyerMessageF.LinkClicked += new System.EventHandler(this.llEnvoyerMessage_LinkClicked);
            // 
            // llSupprimerContactF
            // 
            this.llSupprimerContactF.AccessibleDescription = resources.GetString("llSupprimerContactF.AccessibleDescription");
            this.llSupprimerContactF.AccessibleName = resources.GetString("llSupprimerContactF.AccessibleName");
            this.llSupprimerContactF.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("llSupprimerContactF.Anchor")));
            this.llSupprimerContactF.AutoScroll = ((bool)(resources.GetObject("llSupprimerContactF.AutoScroll")));
            this.llSupprimerContactF.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("llSupprimerContactF.AutoScrollMargin")));
            this.llSupprimerContactF.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("llSupprimerContactF.AutoScrollMinSize")));
            this.llSupprimerContactF.BackColor = System.Drawing.Color.Transparent;
            this.llSupprimerContactF.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("llSupprimerContactF.BackgroundImage")));
            this.llSupprimerContactF.DisabledLinkColor = System.Drawing.Color.FromArgb(105, 99, 50);
            this.llSupprimerContactF.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("llSupprimerContactF.Dock")));
            this.llSupprimerContactF.Enabled = ((bool)(resources.GetObject("llSupprimerContactF.Enabled")));
            this.llSupprimerContactF.Font = ((System.Drawing.Font)(resources.GetObject("llSupprimerContactF.Font")));
            this.llSupprimerContactF.Icon = ((System.Drawing.Icon)(resources.GetObject("llSupprimerContactF.Icon")));
            this.llSupprimerContactF.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("llSupprimerContactF.ImeMode")));
            this.llSupprimerContactF.LinkArea = new System.Windows.Forms.LinkArea(0, 20);
            this.llSupprimerContactF.LinkColor = System.Drawing.Color.FromArgb(0, 0, 255);
            this.llSupprimerContactF.Location = ((System.Drawing.Point)(resources.GetObject("llSupprimerContactF.Location")));
            this.llSupprimerContactF.Name = "llSupprimerContactF";
            this.llSupprimerContactF.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("llSupprimerContactF.RightToLeft")));
            this.llSupprimerContactF.Size = ((System.Drawing.Size)(resources.GetObject("llSupprimerContactF.Size")));
            this.llSupprimerContactF.TabIndex = ((int)(resources.GetObject("llSupprimerContactF.TabIndex")));
            this.llSupprimerContactF.Text = resources.GetString("llSupprimerContactF.Text");
            this.llSupprimerContactF.Visible = ((bool)(resources.GetObject("llSupprimerContactF.Visible")));
            this.llSupprimerContactF.VisitedLinkColor = System.Drawing.Color.FromArgb(128, 0, 128);
            this.llSupprimerContactF.LinkClicked += new System.EventHandler(this.llSupprimerContactF_LinkClicked);
            // 
            // taskBoxBot
            // 
            this.taskBoxBot.AccessibleDescription = resources.GetString("taskBoxBot.AccessibleDescription");
            this.taskBoxBot.AccessibleName = resources.GetString("taskBoxBot.AccessibleName");
            this.taskBoxBot.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("taskBoxBot.Anchor")));
            this.taskBoxBot.AutoScroll = ((bool)(resources.GetObject("taskBoxBot.AutoScroll")));
            this.taskBoxBot.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("taskBoxBot.AutoScrollMargin")));
            this.taskBoxBot.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("taskBoxBot.AutoScrollMinSize")));
            this.taskBoxBot.BackColor = System.Drawing.Color.Transparent;
            this.taskBoxBot.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("taskBoxBot.BackgroundImage")));
            this.taskBoxBot.Controls.Add(this.llDeconnecterBot);
            this.taskBoxBot.Controls.Add(this.llConnecterBot);
            this.taskBoxBot.Controls.Add(this.llSupprimerBot);
            this.taskBoxBot.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("taskBoxBot.Dock")));
            this.taskBoxBot.DockPadding.Bottom = 4;
            this.taskBoxBot.DockPadding.Left = 4;
            this.taskBoxBot.DockPadding.Right = 4;
            this.taskBoxBot.DockPadding.Top = 44;
            this.taskBoxBot.Enabled = ((bool)(resources.GetObject("taskBoxBot.Enabled")));
            this.taskBoxBot.Font = ((System.Drawing.Font)(resources.GetObject("taskBoxBot.Font")));
            this.taskBoxBot.HeaderText = resources.GetString("taskBoxBot.HeaderText");
            this.taskBoxBot.Highlighted = true;
            this.taskBoxBot.Icon = ((System.Drawing.Icon)(resources.GetObject("taskBoxBot.Icon")));
            this.taskBoxBot.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("taskBoxBot.ImeMode")));
            this.taskBoxBot.Location = ((System.Drawing.Point)(resources.GetObject("taskBoxBot.Location")));
            this.taskBoxBot.Name = "taskBoxBot";
            this.taskBoxBot.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("taskBoxBot.RightToLeft")));
            this.taskBoxBot.Size = ((System.Drawing.Size)(resources.GetObject("taskBoxBot.Size")));
            this.taskBoxBot.TabIndex = ((int)(resources.GetObject("taskBoxBot.TabIndex")));
            this.taskBoxBot.Theme = SteepValley.Windows.Forms.ThemedControls.ThemeStyle.Professional;
            this.taskBoxBot.ThemeFormat.BodyColor = System.Drawing.SystemColors.ControlLightLight;
            this.taskBoxBot.ThemeFormat.BodyFont = new System.Drawing.Font("Tahoma", 11F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World);
            this.taskBoxBot.ThemeFormat.BodyTextColor = System.Drawing.SystemColors.WindowText;
            this.taskBoxBot.ThemeFormat.BorderColor = System.Drawing.Color.White;
            this.taskBoxBot.ThemeFormat.ChevronDown = ((System.Drawing.Bitmap)(resources.GetObject("resource.ChevronDown2")));
            this.taskBoxBot.ThemeFormat.ChevronDownHighlight = ((System.Drawing.Bitmap)(resources.GetObject("resource.ChevronDownHighlight2")));
            this.taskBoxBot.ThemeFormat.ChevronUp = ((System.Drawing.Bitmap)(resources.GetObject("resource.ChevronUp2")));
            this.taskBoxBot.ThemeFormat.ChevronUpHighlight = ((System.Drawing.Bitmap)(resources.GetObject("resource.ChevronUpHighlight2")));
            this.taskBoxBot.ThemeFormat.HeaderFont = new System.Drawing.Font("Tahoma", 11F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World);
            this.taskBoxBot.ThemeFormat.HeaderTextColor = System.Drawing.SystemColors.InactiveCaptionText;
            this.taskBoxBot.ThemeFormat.HeaderTextHighlightColor = System.Drawing.SystemColors.ActiveCaptionText;
            this.taskBoxBot.ThemeFormat.LeftHeaderColor = System.Drawing.SystemColors.InactiveCaption;
            this.taskBoxBot.ThemeFormat.RightHeaderColor = System.Drawing.SystemColors.InactiveCaption;
            this.taskBoxBot.Visible = ((bool)(resources.GetObject("taskBoxBot.Visible")));
            // 
            // llDeconnecterBot
            // 
            this.llDeconnecterBot.AccessibleDescription = resources.GetString("llDeconnecterBot.AccessibleDescription");
            this.llDeconnecterBot.AccessibleName = resources.GetString("llDeconnecterBot.AccessibleName");
            this.llDeconnecterBot.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("llDeconnecterBot.Anchor")));
            this.llDeconnecterBot.AutoScroll = ((bool)(resources.GetObject("llDeconnecterBot.AutoScroll")));
            this.llDeconnecterBot.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("llDeconnecterBot.AutoScrollMargin")));
            this.llDeconnecterBot.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("llDeconnecterBot.AutoScrollMinSize")));
            this.llDeconnecterBot.BackColor = System.Drawing.Color.Transparent;
            this.llDeconnecterBot.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("llDeconnecterBot.BackgroundImage")));
            this.llDeconnecterBot.DisabledLinkColor = System.Drawing.Color.FromArgb(105, 99, 50);
            this.llDeconnecterBot.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("llDeconnecterBot.Dock")));
            this.llDeconnecterBot.Enabled = ((bool)(resources.GetObject("llDeconnecterBot.Enabled")));
            this.llDeconnecterBot.Font = ((System.Drawing.Font)(resources.GetObject("llDeconnecterBot.Font")));
            this.llDeconnecterBot.Icon = ((System.Drawing.Icon)(resources.GetObject("llDeconnecterBot.Icon")));
            this.llDeconnecterBot.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("llDeconnecterBot.ImeMode")));
            this.llDeconnecterBot.LinkArea = new System.Windows.Forms.LinkArea(0, 22);
            this.llDeconnecterBot.LinkColor = System.Drawing.Color.FromArgb(0, 0, 255);
            this.llDeconnecterBot.Location = ((System.Drawing.Point)(resources.GetObject("llDeconnecterBot.Location")));
            this.llDeconnecterBot.Name = "llDeconnecterBot";
            this.llDeconnecterBot.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("llDeconnecterBot.RightToLeft")));
            this.llDeconnecterBot.Size = ((System.Drawing.Size)(resources.GetObject("llDeconnecterBot.Size")));
            this.llDeconnecterBot.TabIndex = ((int)(resources.GetObject("llDeconnecterBot.TabIndex")));
            this.llDeconnecterBot.Text = resources.GetString("llDeconnecterBot.Text");
            this.llDeconnecterBot.Visible = ((bool)(resources.GetObject("llDeconnecterBot.Visible")));
            this.llDeconnecterBot.VisitedLinkColor = System.Drawing.Color.FromArgb(128, 0, 128);
            this.llDeconnecterBot.LinkClicked += new System.EventHandler(this.llDeconnecterBot_LinkClicked);
            // 
            // xpTaskPanel
            // 
            this.xpTaskPanel.AccessibleDescription = resources.GetString("xpTaskPanel.AccessibleDescription");
            this.xpTaskPanel.AccessibleName = resources.GetString("xpTaskPanel.AccessibleName");
            this.xpTaskPanel.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("xpTaskPanel.Anchor")));
            this.xpTaskPanel.AutoScroll = ((bool)(resources.GetObject("xpTaskPanel.AutoScroll")));
            this.xpTaskPanel.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("xpTaskPanel.AutoScrollMargin")));
            this.xpTaskPanel.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("xpTaskPanel.AutoScrollMinSize")));
            this.xpTaskPanel.BackColor = System.Drawing.Color.Transparent;
            this.xpTaskPanel.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("xpTaskPanel.BackgroundImage")));
            this.xpTaskPanel.Controls.Add(this.taskBoxComptes1);
            this.xpTaskPanel.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("xpTaskPanel.Dock")));
            this.xpTaskPanel.DockPadding.Bottom = 8;
            this.xpTaskPanel.DockPadding.Left = 8;
            this.xpTaskPanel.DockPadding.Right = 8;
            this.xpTaskPanel.Enabled = ((bool)(resources.GetObject("xpTaskPanel.Enabled")));
            this.xpTaskPanel.Font = ((System.Drawing.Font)(resources.GetObject("xpTaskPanel.Font")));
            this.xpTaskPanel.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("xpTaskPanel.ImeMode")));
            this.xpTaskPanel.Location = ((System.Drawing.Point)(resources.GetObject("xpTaskPanel.Location")));
            this.xpTaskPanel.Name = "xpTaskPanel";
            this.xpTaskPanel.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("xpTaskPanel.RightToLeft")));
            this.xpTaskPanel.Size = ((System.Drawing.Size)(resources.GetObject("xpTaskPanel.Size")));
            this.xpTaskPanel.TabIndex = ((int)(resources.GetObject("xpTaskPanel.TabIndex")));
            this.xpTaskPanel.Text = resources.GetString("xpTaskPanel.Text");
            this.xpTaskPanel.ThemeFormat.BottomColor = System.Drawing.Color.FromArgb(40, 91, 197);
            this.xpTaskPanel.ThemeFormat.TopColor = System.Drawing.Color.FromArgb(82, 130, 210);
            this.xpTaskPanel.Visible = ((bool)(resources.GetObject("xpTaskPanel.Visible")));
            // 
            // taskBoxComptes1
            // 
            this.taskBoxComptes1.AccessibleDescription = resources.GetString("taskBoxComptes1.AccessibleDescription");
            this.taskBoxComptes1.AccessibleName = resources.GetString("taskBoxComptes1.AccessibleName");
            this.taskBoxComptes1.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("taskBoxComptes1.Anchor")));
            this.taskBoxComptes1.AutoScroll = ((bool)(resources.GetObject("taskBoxComptes1.AutoScroll")));
            this.taskBoxComptes1.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("taskBoxComptes1.AutoScrollMargin")));
            this.taskBoxComptes1.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("taskBoxComptes1.AutoScrollMinSize")));
            this.taskBoxComptes1.BackColor = System.Drawing.Color.Transparent;
            this.taskBoxComptes1.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("taskBoxComptes1.BackgroundImage")));
            this.taskBoxComptes1.Controls.Add(this.llAjouterCompte);
            this.taskBoxComptes1.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("taskBoxComptes1.Dock")));
            this.taskBoxComptes1.DockPadding.Bottom = 4;
            this.taskBoxComptes1.DockPadding.Left = 4;
            this.taskBoxComptes1.DockPadding.Right = 4;
            this.taskBoxComptes1.DockPadding.Top = 44;
            this.taskBoxComptes1.Enabled = ((bool)(resources.GetObject("taskBoxComptes1.Enabled")));
            this.taskBoxComptes1.Font = ((System.Drawing.Font)(resources.GetObject("taskBoxComptes1.Font")));
            this.taskBoxComptes1.HeaderText = resources.GetString("taskBoxComptes1.HeaderText");
            this.taskBoxComptes1.Highlighted = true;
            this.taskBoxComptes1.Icon = ((System.Drawing.Icon)(resources.GetObject("taskBoxComptes1.Icon")));
            this.taskBoxComptes1.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("taskBoxComptes1.ImeMode")));
            this.taskBoxComptes1.Location = ((System.Drawing.Point)(resources.GetObject("taskBoxComptes1.Location")));
            this.taskBoxComptes1.Name = "taskBoxComptes1";
            this.taskBoxComptes1.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("taskBoxComptes1.RightToLeft")));
            this.taskBoxComptes1.Size = ((System.Drawing.Size)(resources.GetObject("taskBoxComptes1.Size")));
            this.taskBoxComptes1.TabIndex = ((int)(resources.GetObject("taskBoxComptes1.TabIndex")));
            this.taskBoxComptes1.Theme = SteepValley.Windows.Forms.ThemedControls.ThemeStyle.Professional;
            this.taskBoxComptes1.ThemeFormat.BodyColor = System.Drawing.SystemColors.ControlLightLight;
            this.taskBoxComptes1.ThemeFormat.BodyFont = new System.Drawing.Font("Tahoma", 11F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World);
            this.taskBoxComptes1.ThemeFormat.BodyTextColor = System.Drawing.SystemColors.WindowText;
            this.taskBoxComptes1.ThemeFormat.BorderColor = System.Drawing.Color.White;
            this.taskBoxComptes1.ThemeFormat.ChevronDown = ((System.Drawing.Bitmap)(resources.GetObject("resource.ChevronDown3")));
            this.taskBoxComptes1.ThemeFormat.ChevronDownHighlight = ((System.Drawing.Bitmap)(resources.GetObject("resource.ChevronDownHighlight3")));
            this.taskBoxComptes1.ThemeFormat.ChevronUp = ((System.Drawing.Bitmap)(resources.GetObject("resource.ChevronUp3")));
            this.taskBoxComptes1.ThemeFormat.ChevronUpHighlight = ((System.Drawing.Bitmap)(resources.GetObject("resource.ChevronUpHighlight3")));
            this.taskBoxComptes1.ThemeFormat.HeaderFont = new System.Drawing.Font("Tahoma", 11F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World);
            this.taskBoxComptes1.ThemeFormat.HeaderTextColor = System.Drawing.SystemColors.InactiveCaptionText;
            this.taskBoxComptes1.ThemeFormat.HeaderTextHighlightColor = System.Drawing.SystemColors.ActiveCaptionText;
            this.taskBoxComptes1.ThemeFormat.LeftHeaderColor = System.Drawing.SystemColors.InactiveCaption;
            this.taskBoxComptes1.ThemeFormat.RightHeaderColor = System.Drawing.SystemColors.InactiveCaption;
            this.taskBoxComptes1.Visible = ((bool)(resources.GetObject("taskBoxComptes1.Visible")));
            // 
            // llAjouterCompte
            // 
            this.llAjouterCompte.AccessibleDescription = resources.GetString("llAjouterCompte.AccessibleDescription");
            this.llAjouterCompte.AccessibleName = resources.GetString("llAjouterCompte.AccessibleName");
            this.llAjouterCompte.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("llAjouterCompte.Anchor")));
            this.llAjouterCompte.AutoScroll = ((bool)(resources.GetObject("llAjouterCompte.AutoScroll")));
            this.llAjouterCompte.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("llAjouterCompte.AutoScrollMargin")));
            this.llAjouterCompte.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("llAjouterCompte.AutoScrollMinSize")));
            this.llAjouterCompte.BackColor = System.Drawing.Color.Transparent;
            this.llAjouterCompte.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("llAjouterCompte.BackgroundImage")));
            this.llAjouterCompte.DisabledLinkColor = System.Drawing.Color.FromArgb(105, 99, 50);
            this.llAjouterCompte.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("llAjouterCompte.Dock")));
            this.llAjouterCompte.Enabled = ((bool)(resources.GetObject("llAjouterCompte.Enabled")));
            this.llAjouterCompte.Font = ((System.Drawing.Font)(resources.GetObject("llAjouterCompte.Font")));
            this.llAjouterCompte.Icon = ((System.Drawing.Icon)(resources.GetObject("llAjouterCompte.Icon")));
            this.llAjouterCompte.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("llAjouterCompte.ImeMode")));
            this.llAjouterCompte.LinkArea = new System.Windows.Forms.LinkArea(0, 18);
            this.llAjouterCompte.LinkColor = System.Drawing.Color.FromArgb(0, 0, 255);
            this.llAjouterCompte.Location = ((System.Drawing.Point)(resources.GetObject("llAjouterCompte.Location")));
            this.llAjouterCompte.Name = "llAjouterCompte";
            this.llAjouterCompte.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("llAjouterCompte.RightToLeft")));
            this.llAjouterCompte.Size = ((System.Drawing.Size)(resources.GetObject("llAjouterCompte.Size")));
            this.llAjouterCompte.TabIndex = ((int)(resources.GetObject("llAjouterCompte.TabIndex")));
            this.llAjouterCompte.Text = resources.GetString("llAjouterCompte.Text");
            this.llAjouterCompte.Visible = ((bool)(resources.GetObject("llAjouterCompte.Visible")));
            this.llAjouterCompte.VisitedLinkColor = System.Drawing.Color.FromArgb(128, 0, 128);
            this.llAjouterCompte.LinkClicked += new System.EventHandler(this.llAjouterBot_LinkClicked);
            // 
            // taskBoxContactsF1
            // 
            this.taskBoxContactsF1.AccessibleDescription = resources.GetString("taskBoxContactsF1.AccessibleDescription");
            this.taskBoxContactsF1.AccessibleName = resources.GetString("taskBoxContactsF1.AccessibleName");
            this.taskBoxContactsF1.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("taskBoxContactsF1.Anchor")));
            this.taskBoxContactsF1.AutoScroll = ((bool)(resources.GetObject("taskBoxContactsF1.AutoScroll")));
            this.taskBoxContactsF1.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("taskBoxContactsF1.AutoScrollMargin")));
            this.taskBoxContactsF1.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("taskBoxContactsF1.AutoScrollMinSize")));
            this.taskBoxContactsF1.BackColor = System.Drawing.Color.Transparent;
            this.taskBoxContactsF1.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("taskBoxContactsF1.BackgroundImage")));
            this.taskBoxContactsF1.Controls.Add(this.llAjouterContact);
            this.taskBoxContactsF1.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("taskBoxContactsF1.Dock")));
            this.taskBoxContactsF1.DockPadding.Bottom = 4;
            this.taskBoxContactsF1.DockPadding.Left = 4;
            this.taskBoxContactsF1.DockPadding.Right = 4;
            this.taskBoxContactsF1.DockPadding.Top = 44;
            this.taskBoxContactsF1.Enabled = ((bool)(resources.GetObject("taskBoxContactsF1.Enabled")));
            this.taskBoxContactsF1.Font = ((System.Drawing.Font)(resources.GetObject("taskBoxContactsF1.Font")));
            this.taskBoxContactsF1.HeaderText = resources.GetString("taskBoxContactsF1.HeaderText");
            this.taskBoxContactsF1.Icon = ((System.Drawing.Icon)(resources.GetObject("taskBoxContactsF1.Icon")));
            this.taskBoxContactsF1.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("taskBoxContactsF1.ImeMode")));
            this.taskBoxContactsF1.Location = ((System.Drawing.Point)(resources.GetObject("taskBoxContactsF1.Location")));
            this.taskBoxContactsF1.Name = "taskBoxContactsF1";
            this.taskBoxContactsF1.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("taskBoxContactsF1.RightToLeft")));
            this.taskBoxContactsF1.Size = ((System.Drawing.Size)(resources.GetObject("taskBoxContactsF1.Size")));
            this.taskBoxContactsF1.TabIndex = ((int)(resources.GetObject("taskBoxContactsF1.TabIndex")));
            this.taskBoxContactsF1.Theme = SteepValley.Windows.Forms.ThemedControls.ThemeStyle.Professional;
            this.taskBoxContactsF1.ThemeFormat.BodyColor = System.Drawing.SystemColors.ControlLightLight;
            this.taskBoxContactsF1.ThemeFormat.BodyFont = new System.Drawing.Font("Tahoma", 11F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World);
            this.taskBoxContactsF1.ThemeFormat.BodyTextColor = System.Drawing.SystemColors.WindowText;
            this.taskBoxContactsF1.ThemeFormat.BorderColor = System.Drawing.Color.White;
            this.taskBoxContactsF1.ThemeFormat.ChevronDown = ((System.Drawing.Bitmap)(resources.GetObject("resource.ChevronDown4")));
            this.taskBoxContactsF1.ThemeFormat.ChevronDownHighlight = ((System.Drawing.Bitmap)(resources.GetObject("resource.ChevronDownHighlight4")));
            this.taskBoxContactsF1.ThemeFormat.ChevronUp = ((System.Drawing.Bitmap)(resources.GetObject("resource.ChevronUp4")));
            this.taskBoxContactsF1.ThemeFormat.ChevronUpHighlight = ((System.Drawing.Bitmap)(resources.GetObject("resource.ChevronUpHighlight4")));
            this.taskBoxContactsF1.ThemeFormat.HeaderFont = new System.Drawing.Font("Tahoma", 11F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World);
            this.taskBoxContactsF1.ThemeFormat.HeaderTextColor = System.Drawing.SystemColors.InactiveCaptionText;
            this.taskBoxContactsF1.ThemeFormat.HeaderTextHighlightColor = System.Drawing.SystemColors.ActiveCaptionText;
            this.taskBoxContactsF1.ThemeFormat.LeftHeaderColor = System.Drawing.SystemColors.InactiveCaption;
            this.taskBoxContactsF1.ThemeFormat.RightHeaderColor = System.Drawing.SystemColors.InactiveCaption;
            this.taskBoxContactsF1.Visible = ((bool)(resources.GetObject("taskBoxContactsF1.Visible")));
            // 
            // llAjouterContact
            // 
            this.llAjouterContact.AccessibleDescription = resources.GetString("llAjouterContact.AccessibleDescription");
            this.llAjouterContact.AccessibleName = resources.GetString("llAjouterContact.AccessibleName");
            this.llAjouterContact.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("llAjouterContact.Anchor")));
            this.llAjouterContact.AutoScroll = ((bool)(resources.GetObject("llAjouterContact.AutoScroll")));
            this.llAjouterContact.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("llAjouterContact.AutoScrollMargin")));
            this.llAjouterContact.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("llAjouterContact.AutoScrollMinSize")));
            this.llAjouterContact.BackColor = System.Drawing.Color.Transparent;
            this.llAjouterContact.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("llAjouterContact.BackgroundImage")));
            this.llAjouterContact.DisabledLinkColor = System.Drawing.Color.FromArgb(96, 96, 96);
            this.llAjouterContact.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("llAjouterContact.Dock")));
            this.llAjouterContact.Enabled = ((bool)(resources.GetObject("llAjouterContact.Enabled")));
            this.llAjouterContact.Font = ((System.Drawing.Font)(resources.GetObject("llAjouterContact.Font")));
            this.llAjouterContact.Icon = ((System.Drawing.Icon)(resources.GetObject("llAjouterContact.Icon")));
            this.llAjouterContact.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("llAjouterContact.ImeMode")));
            this.llAjouterContact.LinkArea = new System.Windows.Forms.LinkArea(0, 19);
            this.llAjouterContact.LinkColor = System.Drawing.Color.FromArgb(0, 0, 255);
            this.llAjouterContact.Location = ((System.Drawing.Point)(resources.GetObject("llAjouterContact.Location")));
            this.llAjouterContact.Name = "llAjouterContact";
            this.llAjouterContact.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("llAjouterContact.RightToLeft")));
            this.llAjouterContact.Size = ((System.Drawing.Size)(resources.GetObject("llAjouterContact.Size")));
            this.llAjouterContact.TabIndex = ((int)(resources.GetObject("llAjouterContact.TabIndex")));
            this.llAjouterContact.Text = resources.GetString("llAjouterContact.Text");
            this.llAjouterContact.Visible = ((bool)(resources.GetObject("llAjouterContact.Visible")));
            this.llAjouterContact.VisitedLinkColor = System.Drawing.Color.FromArgb(128, 0, 128);
            this.llAjouterContact.LinkClicked += new System.EventHandler(this.llAjouterContact_LinkClicked);
            // 
            // taskBoxPlugin2
            // 
            this.taskBoxPlugin2.AccessibleDescription = resources.GetString("taskBoxPlugin2.AccessibleDescription");
            this.taskBoxPlugin2.AccessibleName = resources.GetString("taskBoxPlugin2.AccessibleName");
            this.taskBoxPlugin2.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("taskBoxPlugin2.Anchor")));
            this.taskBoxPlugin2.AutoScroll = ((bool)(resources.GetObject("taskBoxPlugin2.AutoScroll")));
            this.taskBoxPlugin2.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("taskBoxPlugin2.AutoScrollMargin")));
            this.taskBoxPlugin2.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("taskBoxPlugin2.AutoScrollMinSize")));
            this.taskBoxPlugin2.BackColor = System.Drawing.Color.Transparent;
            this.taskBoxPlugin2.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("taskBoxPlugin2.BackgroundImage")));
            this.taskBoxPlugin2.Controls.Add(this.lblTitle);
            this.taskBoxPlugin2.Controls.Add(this.lblVersion);
            this.taskBoxPlugin2.Controls.Add(this.lblAuteur);
            this.taskBoxPlugin2.Controls.Add(this.lblNom);
            this.taskBoxPlugin2.Controls.Add(this.lblTitreVersion);
            this.taskBoxPlugin2.Controls.Add(this.lblTitreAuteur);
            this.taskBoxPlugin2.Controls.Add(this.lblTitreNom);
            this.taskBoxPlugin2.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("taskBoxPlugin2.Dock")));
            this.taskBoxPlugin2.DockPadding.Bottom = 4;
            this.taskBoxPlugin2.DockPadding.Left = 4;
            this.taskBoxPlugin2.DockPadding.Right = 4;
            this.taskBoxPlugin2.DockPadding.Top = 44;
            this.taskBoxPlugin2.Enabled = ((bool)(resources.GetObject("taskBoxPlugin2.Enabled")));
            this.taskBoxPlugin2.Font = ((System.Drawing.Font)(resources.GetObject("taskBoxPlugin2.Font")));
            this.taskBoxPlugin2.HeaderText = resources.GetString("taskBoxPlugin2.HeaderText");
            this.taskBoxPlugin2.Icon = ((System.Drawing.Icon)(resources.GetObject("taskBoxPlugin2.Icon")));
            this.taskBoxPlugin2.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("taskBoxPlugin2.ImeMode")));
            this.taskBoxPlugin2.Location = ((System.Drawing.Point)(resources.GetObject("taskBoxPlugin2.Location")));
            this.taskBoxPlugin2.Name = "taskBoxPlugin2";
            this.taskBoxPlugin2.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("taskBoxPlugin2.RightToLeft")));
            this.taskBoxPlugin2.Size = ((System.Drawing.Size)(resources.GetObject("taskBoxPlugin2.Size")));
            this.taskBoxPlugin2.TabIndex = ((int)(resources.GetObject("taskBoxPlugin2.TabIndex")));
            this.taskBoxPlugin2.Theme = SteepValley.Windows.Forms.ThemedControls.ThemeStyle.Professional;
            this.taskBoxPlugin2.ThemeFormat.BodyColor = System.Drawing.SystemColors.ControlLightLight;
            this.taskBoxPlugin2.ThemeFormat.BodyFont = new System.Drawing.Font("Tahoma", 11F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World);
            this.taskBoxPlugin2.ThemeFormat.BodyTextColor = System.Drawing.SystemColors.WindowText;
            this.taskBoxPlugin2.ThemeFormat.BorderColor = System.Drawing.Color.White;
            this.taskBoxPlugin2.ThemeFormat.ChevronDown = ((System.Drawing.Bitmap)(resources.GetObject("resource.ChevronDown5")));
            this.taskBoxPlugin2.ThemeFormat.ChevronDownHighlight = ((System.Drawing.Bitmap)(resources.GetObject("resource.ChevronDownHighlight5")));
            this.taskBoxPlugin2.ThemeFormat.ChevronUp = ((System.Drawing.Bitmap)(resources.GetObject("resource.ChevronUp5")));
            this.taskBoxPlugin2.ThemeFormat.ChevronUpHighlight = ((System.Drawing.Bitmap)(resources.GetObject("resource.ChevronUpHighlight5")));
            this.taskBoxPlugin2.ThemeFormat.HeaderFont = new System.Drawing.Font("Tahoma", 11F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World);
            this.taskBoxPlugin2.ThemeFormat.HeaderTextColor = System.Drawing.SystemColors.InactiveCaptionText;
            this.taskBoxPlugin2.ThemeFormat.HeaderTextHighlightColor = System.Drawing.SystemColors.ActiveCaptionText;
            this.taskBoxPlugin2.ThemeFormat.LeftHeaderColor = System.Drawing.SystemColors.InactiveCaption;
            this.taskBoxPlugin2.ThemeFormat.RightHeaderColor = System.Drawing.SystemColors.InactiveCaption;
            this.taskBoxPlugin2.Visible = ((bool)(resources.GetObject("taskBoxPlugin2.Visible")));
            // 
            // lblTitle
            // 
            this.lblTitle.AccessibleDescription = resources.GetString("lblTitle.AccessibleDescription");
            this.lblTitle.AccessibleName = resources.GetString("lblTitle.AccessibleName");
            this.lblTitle.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("lblTitle.Anchor")));
            this.lblTitle.AutoSize = ((bool)(resources.GetObject("lblTitle.AutoSize")));
            this.lblTitle.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("lblTitle.Dock")));
            this.lblTitle.Enabled = ((bool)(resources.GetObject("lblTitle.Enabled")));
            this.lblTitle.Font = ((System.Drawing.Font)(resources.GetObject("lblTitle.Font")));
            this.lblTitle.Image = ((System.Drawing.Image)(resources.GetObject("lblTitle.Image")));
            this.lblTitle.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblTitle.ImageAlign")));
            this.lblTitle.ImageIndex = ((int)(resources.GetObject("lblTitle.ImageIndex")));
            this.lblTitle.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("lblTitle.ImeMode")));
            this.lblTitle.Location = ((System.Drawing.Point)(resources.GetObject("lblTitle.Location")));
            this.lblTitle.Name = "lblTitle";
            this.lblTitle.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("lblTitle.RightToLeft")));
            this.lblTitle.Size = ((System.Drawing.Size)(resources.GetObject("lblTitle.Size")));
            this.lblTitle.TabIndex = ((int)(resources.GetObject("lblTitle.TabIndex")));
            this.lblTitle.Text = resources.GetString("lblTitle.Text");
            this.lblTitle.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblTitle.TextAlign")));
            this.lblTitle.Visible = ((bool)(resources.GetObject("lblTitle.Visible")));
            // 
            // lblVersion
            // 
            this.lblVersion.AccessibleDescription = resources.GetString("lblVersion.AccessibleDescription");
            this.lblVersion.AccessibleName = resources.GetString("lblVersion.AccessibleName");
            this.lblVersion.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("lblVersion.Anchor")));
            this.lblVersion.AutoSize = ((bool)(resources.GetObject("lblVersion.AutoSize")));
            this.lblVersion.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("lblVersion.Dock")));
            this.lblVersion.Enabled = ((bool)(resources.GetObject("lblVersion.Enabled")));
            this.lblVersion.Font = ((System.Drawing.Font)(resources.GetObject("lblVersion.Font")));
            this.lblVersion.Image = ((System.Drawing.Image)(resources.GetObject("lblVersion.Image")));
            this.lblVersion.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblVersion.ImageAlign")));
            this.lblVersion.ImageIndex = ((int)(resources.GetObject("lblVersion.ImageIndex")));
            this.lblVersion.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("lblVersion.ImeMode")));
            this.lblVersion.Location = ((System.Drawing.Point)(resources.GetObject("lblVersion.Location")));
            this.lblVersion.Name = "lblVersion";
            this.lblVersion.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("lblVersion.RightToLeft")));
            this.lblVersion.Size = ((System.Drawing.Size)(resources.GetObject("lblVersion.Size")));
            this.lblVersion.TabIndex = ((int)(resources.GetObject("lblVersion.TabIndex")));
            this.lblVersion.Text = resources.GetString("lblVersion.Text");
            this.lblVersion.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblVersion.TextAlign")));
            this.lblVersion.Visible = ((bool)(resources.GetObject("lblVersion.Visible")));
            // 
            // lblAuteur
            // 
            this.lblAuteur.AccessibleDescription = resources.GetString("lblAuteur.AccessibleDescription");
            this.lblAuteur.AccessibleName = resources.GetString("lblAuteur.AccessibleName");
            this.lblAuteur.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("lblAuteur.Anchor")));
            this.lblAuteur.AutoSize = ((bool)(resources.GetObject("lblAuteur.AutoSize")));
            this.lblAuteur.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("lblAuteur.Dock")));
            this.lblAuteur.Enabled = ((bool)(resources.GetObject("lblAuteur.Enabled")));
            this.lblAuteur.Font = ((System.Drawing.Font)(resources.GetObject("lblAuteur.Font")));
            this.lblAuteur.Image = ((System.Drawing.Image)(resources.GetObject("lblAuteur.Image")));
            this.lblAuteur.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblAuteur.ImageAlign")));
            this.lblAuteur.ImageIndex = ((int)(resources.GetObject("lblAuteur.ImageIndex")));
            this.lblAuteur.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("lblAuteur.ImeMode")));
            this.lblAuteur.Location = ((System.Drawing.Point)(resources.GetObject("lblAuteur.Location")));
            this.lblAuteur.Name = "lblAuteur";
            this.lblAuteur.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("lblAuteur.RightToLeft")));
            this.lblAuteur.Size = ((System.Drawing.Size)(resources.GetObject("lblAuteur.Size")));
            this.lblAuteur.TabIndex = ((int)(resources.GetObject("lblAuteur.TabIndex")));
            this.lblAuteur.Text = resources.GetString("lblAuteur.Text");
            this.lblAuteur.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblAuteur.TextAlign")));
            this.lblAuteur.Visible = ((bool)(resources.GetObject("lblAuteur.Visible")));
            // 
            // lblNom
            // 
            this.lblNom.AccessibleDescription = resources.GetString("lblNom.AccessibleDescription");
            this.lblNom.AccessibleName = resources.GetString("lblNom.AccessibleName");
            this.lblNom.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("lblNom.Anchor")));
            this.lblNom.AutoSize = ((bool)(resources.GetObject("lblNom.AutoSize")));
            this.lblNom.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("lblNom.Dock")));
            this.lblNom.Enabled = ((bool)(resources.GetObject("lblNom.Enabled")));
            this.lblNom.Font = ((System.Drawing.Font)(resources.GetObject("lblNom.Font")));
            this.lblNom.Image = ((System.Drawing.Image)(resources.GetObject("lblNom.Image")));
            this.lblNom.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblNom.ImageAlign")));
            this.lblNom.ImageIndex = ((int)(resources.GetObject("lblNom.ImageIndex")));
            this.lblNom.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("lblNom.ImeMode")));
            this.lblNom.Location = ((System.Drawing.Point)(resources.GetObject("lblNom.Location")));
            this.lblNom.Name = "lblNom";
            this.lblNom.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("lblNom.RightToLeft")));
            this.lblNom.Size = ((System.Drawing.Size)(resources.GetObject("lblNom.Size")));
            this.lblNom.TabIndex = ((int)(resources.GetObject("lblNom.TabIndex")));
            this.lblNom.Text = resources.GetString("lblNom.Text");
            this.lblNom.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblNom.TextAlign")));
            this.lblNom.Visible = ((bool)(resources.GetObject("lblNom.Visible")));
            // 
            // lblTitreVersion
            // 
            this.lblTitreVersion.AccessibleDescription = resources.GetString("lblTitreVersion.AccessibleDescription");
            this.lblTitreVersion.AccessibleName = resources.GetString("lblTitreVersion.AccessibleName");
            this.lblTitreVersion.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("lblTitreVersion.Anchor")));
            this.lblTitreVersion.AutoSize = ((bool)(resources.GetObject("lblTitreVersion.AutoSize")));
            this.lblTitreVersion.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("lblTitreVersion.Dock")));
            this.lblTitreVersion.Enabled = ((bool)(resources.GetObject("lblTitreVersion.Enabled")));
            this.lblTitreVersion.Font = ((System.Drawing.Font)(resources.GetObject("lblTitreVersion.Font")));
            this.lblTitreVersion.Image = ((System.Drawing.Image)(resources.GetObject("lblTitreVersion.Image")));
            this.lblTitreVersion.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblTitreVersion.ImageAlign")));
            this.lblTitreVersion.ImageIndex = ((int)(resources.GetObject("lblTitreVersion.ImageIndex")));
            this.lblTitreVersion.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("lblTitreVersion.ImeMode")));
            this.lblTitreVersion.Location = ((System.Drawing.Point)(resources.GetObject("lblTitreVersion.Location")));
            this.lblTitreVersion.Name = "lblTitreVersion";
            this.lblTitreVersion.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("lblTitreVersion.RightToLeft")));
            this.lblTitreVersion.Size = ((System.Drawing.Size)(resources.GetObject("lblTitreVersion.Size")));
            this.lblTitreVersion.TabIndex = ((int)(resources.GetObject("lblTitreVersion.TabIndex")));
            this.lblTitreVersion.Text = resources.GetString("lblTitreVersion.Text");
            this.lblTitreVersion.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblTitreVersion.TextAlign")));
            this.lblTitreVersion.Visible = ((bool)(resources.GetObject("lblTitreVersion.Visible")));
            // 
            // lblTitreAuteur
            // 
            this.lblTitreAuteur.AccessibleDescription = resources.GetString("lblTitreAuteur.AccessibleDescription");
            this.lblTitreAuteur.AccessibleName = resources.GetString("lblTitreAuteur.AccessibleName");
            this.lblTitreAuteur.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("lblTitreAuteur.Anchor")));
            this.lblTitreAuteur.AutoSize = ((bool)(resources.GetObject("lblTitreAuteur.AutoSize")));
            this.lblTitreAuteur.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("lblTitreAuteur.Dock")));
            this.lblTitreAuteur.Enabled = ((bool)(resources.GetObject("lblTitreAuteur.Enabled")));
            this.lblTitreAuteur.Font = ((System.Drawing.Font)(resources.GetObject("lblTitreAuteur.Font")));
            this.lblTitreAuteur.Image = ((System.Drawing.Image)(resources.GetObject("lblTitreAuteur.Image")));
            this.lblTitreAuteur.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblTitreAuteur.ImageAlign")));
            this.lblTitreAuteur.ImageIndex = ((int)(resources.GetObject("lblTitreAuteur.ImageIndex")));
            this.lblTitreAuteur.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("lblTitreAuteur.ImeMode")));
            this.lblTitreAuteur.Location = ((System.Drawing.Point)(resources.GetObject("lblTitreAuteur.Location")));
            this.lblTitreAuteur.Name = "lblTitreAuteur";
            this.lblTitreAuteur.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("lblTitreAuteur.RightToLeft")));
            this.lblTitreAuteur.Size = ((System.Drawing.Size)(resources.GetObject("lblTitreAuteur.Size")));
            this.lblTitreAuteur.TabIndex = ((int)(resources.GetObject("lblTitreAuteur.TabIndex")));
            this.lblTitreAuteur.Text = resources.GetString("lblTitreAuteur.Text");
            this.lblTitreAuteur.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblTitreAuteur.TextAlign")));
            this.lblTitreAuteur.Visible = ((bool)(resources.GetObject("lblTitreAuteur.Visible")));
            // 
            // lblTitreNom
            // 
            this.lblTitreNom.AccessibleDescription = resources.GetString("lblTitreNom.AccessibleDescription");
            this.lblTitreNom.AccessibleName = resources.GetString("lblTitreNom.AccessibleName");
            this.lblTitreNom.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("lblTitreNom.Anchor")));
            this.lblTitreNom.AutoSize = ((bool)(resources.GetObject("lblTitreNom.AutoSize")));
            this.lblTitreNom.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("lblTitreNom.Dock")));
            this.lblTitreNom.Enabled = ((bool)(resources.GetObject("lblTitreNom.Enabled")));
            this.lblTitreNom.Font = ((System.Drawing.Font)(resources.GetObject("lblTitreNom.Font")));
            this.lblTitreNom.Image = ((System.Drawing.Image)(resources.GetObject("lblTitreNom.Image")));
            this.lblTitreNom.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblTitreNom.ImageAlign")));
            this.lblTitreNom.ImageIndex = ((int)(resources.GetObject("lblTitreNom.ImageIndex")));
            this.lblTitreNom.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("lblTitreNom.ImeMode")));
            this.lblTitreNom.Location = ((System.Drawing.Point)(resources.GetObject("lblTitreNom.Location")));
            this.lblTitreNom.Name = "lblTitreNom";
            this.lblTitreNom.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("lblTitreNom.RightToLeft")));
            this.lblTitreNom.Size = ((System.Drawing.Size)(resources.GetObject("lblTitreNom.Size")));
            this.lblTitreNom.TabIndex = ((int)(resources.GetObject("lblTitreNom.TabIndex")));
            this.lblTitreNom.Text = resources.GetString("lblTitreNom.Text");
            this.lblTitreNom.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("lblTitreNom.TextAlign")));
            this.lblTitreNom.Visible = ((bool)(resources.GetObject("lblTitreNom.Visible")));
            // 
            // taskBoxPlugin1
            // 
            this.taskBoxPlugin1.AccessibleDescription = resources.GetString("taskBoxPlugin1.AccessibleDescription");
            this.taskBoxPlugin1.AccessibleName = resources.GetString("taskBoxPlugin1.AccessibleName");
            this.taskBoxPlugin1.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("taskBoxPlugin1.Anchor")));
            this.taskBoxPlugin1.AutoScroll = ((bool)(resources.GetObject("taskBoxPlugin1.AutoScroll")));
            this.taskBoxPlugin1.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("taskBoxPlugin1.AutoScrollMargin")));
            this.taskBoxPlugin1.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("taskBoxPlugin1.AutoScrollMinSize")));
            this.taskBoxPlugin1.BackColor = System.Drawing.Color.Transparent;
            this.taskBoxPlugin1.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("taskBoxPlugin1.BackgroundImage")));
            this.taskBoxPlugin1.Controls.Add(this.llChangerPlugin);
            this.taskBoxPlugin1.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("taskBoxPlugin1.Dock")));
            this.taskBoxPlugin1.DockPadding.Bottom = 4;
            this.taskBoxPlugin1.DockPadding.Left = 4;
            this.taskBoxPlugin1.DockPadding.Right = 4;
            this.taskBoxPlugin1.DockPadding.Top = 44;
            this.taskBoxPlugin1.Enabled = ((bool)(resources.GetObject("taskBoxPlugin1.Enabled")));
            this.taskBoxPlugin1.Font = ((System.Drawing.Font)(resources.GetObject("taskBoxPlugin1.Font")));
            this.taskBoxPlugin1.HeaderText = resources.GetString("taskBoxPlugin1.HeaderText");
            this.taskBoxPlugin1.Icon = ((System.Drawing.Icon)(resources.GetObject("taskBoxPlugin1.Icon")));
            this.taskBoxPlugin1.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("taskBoxPlugin1.ImeMode")));
            this.taskBoxPlugin1.Location = ((System.Drawing.Point)(resources.GetObject("taskBoxPlugin1.Location")));
            this.taskBoxPlugin1.Name = "taskBoxPlugin1";
            this.taskBoxPlugin1.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("taskBoxPlugin1.RightToLeft")));
            this.taskBoxPlugin1.Size = ((System.Drawing.Size)(resources.GetObject("taskBoxPlugin1.Size")));
            this.taskBoxPlugin1.TabIndex = ((int)(resources.GetObject("taskBoxPlugin1.TabIndex")));
            this.taskBoxPlugin1.Theme = SteepValley.Windows.Forms.ThemedControls.ThemeStyle.Professional;
            this.taskBoxPlugin1.ThemeFormat.BodyColor = System.Drawing.SystemColors.ControlLightLight;
            this.taskBoxPlugin1.ThemeFormat.BodyFont = new System.Drawing.Font("Tahoma", 11F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World);
            this.taskBoxPlugin1.ThemeFormat.BodyTextColor = System.Drawing.SystemColors.WindowText;
            this.taskBoxPlugin1.ThemeFormat.BorderColor = System.Drawing.Color.White;
            this.taskBoxPlugin1.ThemeFormat.ChevronDown = ((System.Drawing.Bitmap)(resources.GetObject("resource.ChevronDown6")));
            this.taskBoxPlugin1.ThemeFormat.ChevronDownHighlight = ((System.Drawing.Bitmap)(resources.GetObject("resource.ChevronDownHighlight6")));
            this.taskBoxPlugin1.ThemeFormat.ChevronUp = ((System.Drawing.Bitmap)(resources.GetObject("resource.ChevronUp6")));
            this.taskBoxPlugin1.ThemeFormat.ChevronUpHighlight = ((System.Drawing.Bitmap)(resources.GetObject("resource.ChevronUpHighlight6")));
            this.taskBoxPlugin1.ThemeFormat.HeaderFont = new System.Drawing.Font("Tahoma", 11F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World);
            this.taskBoxPlugin1.ThemeFormat.HeaderTextColor = System.Drawing.SystemColors.InactiveCaptionText;
            this.taskBoxPlugin1.ThemeFormat.HeaderTextHighlightColor = System.Drawing.SystemColors.ActiveCaptionText;
            this.taskBoxPlugin1.ThemeFormat.LeftHeaderColor = System.Drawing.SystemColors.InactiveCaption;
            this.taskBoxPlugin1.ThemeFormat.RightHeaderColor = System.Drawing.SystemColors.InactiveCaption;
            this.taskBoxPlugin1.Visible = ((bool)(resources.GetObject("taskBoxPlugin1.Visible")));
            this.taskBoxPlugin1.Collapsed += new SteepValley.Windows.Forms.ThemedControls.XPTaskBox.CollapsedHandler(this.taskBoxPlugin1_Collapsed);
            this.taskBoxPlugin1.Expanded += new SteepValley.Windows.Forms.ThemedControls.XPTaskBox.ExpandedHandler(this.taskBoxPlugin1_Expanded);
            // 
            // llChangerPlugin
            // 
            this.llChangerPlugin.AccessibleDescription = resources.GetString("llChangerPlugin.AccessibleDescription");
            this.llChangerPlugin.AccessibleName = resources.GetString("llChangerPlugin.AccessibleName");
            this.llChangerPlugin.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("llChangerPlugin.Anchor")));
            this.llChangerPlugin.AutoScroll = ((bool)(resources.GetObject("llChangerPlugin.AutoScroll")));
            this.llChangerPlugin.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("llChangerPlugin.AutoScrollMargin")));
            this.llChangerPlugin.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("llChangerPlugin.AutoScrollMinSize")));
            this.llChangerPlugin.BackColor = System.Drawing.Color.Transparent;
            this.llChangerPlugin.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("llChangerPlugin.BackgroundImage")));
            this.llChangerPlugin.DisabledLinkColor = System.Drawing.Color.FromArgb(96, 96, 96);
            this.llChangerPlugin.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("llChangerPlugin.Dock")));
            this.llChangerPlugin.Enabled = ((bool)(resources.GetObject("llChangerPlugin.Enabled")));
            this.llChangerPlugin.Font = ((System.Drawing.Font)(resources.GetObject("llChangerPlugin.Font")));
            this.llChangerPlugin.Icon = ((System.Drawing.Icon)(resources.GetObject("llChangerPlugin.Icon")));
            this.llChangerPlugin.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("llChangerPlugin.ImeMode")));
            this.llChangerPlugin.LinkArea = new System.Windows.Forms.LinkArea(0, 17);
            this.llChangerPlugin.LinkColor = System.Drawing.Color.FromArgb(0, 0, 255);
            this.llChangerPlugin.Location = ((System.Drawing.Point)(resources.GetObject("llChangerPlugin.Location")));
            this.llChangerPlugin.Name = "llChangerPlugin";
            this.llChangerPlugin.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("llChangerPlugin.RightToLeft")));
            this.llChangerPlugin.Size = ((System.Drawing.Size)(resources.GetObject("llChangerPlugin.Size")));
            this.llChangerPlugin.TabIndex = ((int)(resources.GetObject("llChangerPlugin.TabIndex")));
            this.llChangerPlugin.Text = resources.GetString("llChangerPlugin.Text");
            this.llChangerPlugin.Visible = ((bool)(resources.GetObject("llChangerPlugin.Visible")));
            this.llChangerPlugin.VisitedLinkColor = System.Drawing.Color.FromArgb(128, 0, 128);
            this.llChangerPlugin.LinkClicked += new System.EventHandler(this.llChangerPlugin_LinkClicked);
            // 
            // taskBoxContactsB
            // 
            this.taskBoxContactsB.AccessibleDescription = resources.GetString("taskBoxContactsB.AccessibleDescription");
            this.taskBoxContactsB.AccessibleName = resources.GetString("taskBoxContactsB.AccessibleName");
            this.taskBoxContactsB.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("taskBoxContactsB.Anchor")));
            this.taskBoxContactsB.AutoScroll = ((bool)(resources.GetObject("taskBoxContactsB.AutoScroll")));
            this.taskBoxContactsB.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("taskBoxContactsB.AutoScrollMargin")));
            this.taskBoxContactsB.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("taskBoxContactsB.AutoScrollMinSize")));
            this.taskBoxContactsB.BackColor = System.Drawing.Color.Transparent;
            this.taskBoxContactsB.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("taskBoxContactsB.BackgroundImage")));
            this.taskBoxContactsB.Controls.Add(this.llDebloquerContact);
            this.taskBoxContactsB.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("taskBoxContactsB.Dock")));
            this.taskBoxContactsB.DockPadding.Bottom = 4;
            this.taskBoxContactsB.DockPadding.Left = 4;
            this.taskBoxContactsB.DockPadding.Right = 4;
            this.taskBoxContactsB.DockPadding.Top = 44;
            this.taskBoxContactsB.Enabled = ((bool)(resources.GetObject("taskBoxContactsB.Enabled")));
            this.taskBoxContactsB.Font = ((System.Drawing.Font)(resources.GetObject("taskBoxContactsB.Font")));
            this.taskBoxContactsB.HeaderText = resources.GetString("taskBoxContactsB.HeaderText");
            this.taskBoxContactsB.Icon = ((System.Drawing.Icon)(resources.GetObject("taskBoxContactsB.Icon")));
            this.taskBoxContactsB.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("taskBoxContactsB.ImeMode")));
            this.taskBoxContactsB.Location = ((System.Drawing.Point)(resources.GetObject("taskBoxContactsB.Location")));
            this.taskBoxContactsB.Name = "taskBoxContactsB";
            this.taskBoxContactsB.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("taskBoxContactsB.RightToLeft")));
            this.taskBoxContactsB.Size = ((System.Drawing.Size)(resources.GetObject("taskBoxContactsB.Size")));
            this.taskBoxContactsB.TabIndex = ((int)(resources.GetObject("taskBoxContactsB.TabIndex")));
            this.taskBoxContactsB.Theme = SteepValley.Windows.Forms.ThemedControls.ThemeStyle.Professional;
            this.taskBoxContactsB.ThemeFormat.BodyColor = System.Drawing.SystemColors.ControlLightLight;
            this.taskBoxContactsB.ThemeFormat.BodyFont = new System.Drawing.Font("Tahoma", 11F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World);
            this.taskBoxContactsB.ThemeFormat.BodyTextColor = System.Drawing.SystemColors.WindowText;
            this.taskBoxContactsB.ThemeFormat.BorderColor = System.Drawing.Color.White;
            this.taskBoxContactsB.ThemeFormat.ChevronDown = ((System.Drawing.Bitmap)(resources.GetObject("resource.ChevronDown7")));
            this.taskBoxContactsB.ThemeFormat.ChevronDownHighlight = ((System.Drawing.Bitmap)(resources.GetObject("resource.ChevronDownHighlight7")));
            this.taskBoxContactsB.ThemeFormat.ChevronUp = ((System.Drawing.Bitmap)(resources.GetObject("resource.ChevronUp7")));
            this.taskBoxContactsB.ThemeFormat.ChevronUpHighlight = ((System.Drawing.Bitmap)(resources.GetObject("resource.ChevronUpHighlight7")));
            this.taskBoxContactsB.ThemeFormat.HeaderFont = new System.Drawing.Font("Tahoma", 11F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World);
            this.taskBoxContactsB.ThemeFormat.HeaderTextColor = System.Drawing.SystemColors.InactiveCaptionText;
            this.taskBoxContactsB.ThemeFormat.HeaderTextHighlightColor = System.Drawing.SystemColors.ActiveCaptionText;
            this.taskBoxContactsB.ThemeFormat.LeftHeaderColor = System.Drawing.SystemColors.InactiveCaption;
            this.taskBoxContactsB.ThemeFormat.RightHeaderColor = System.Drawing.SystemColors.InactiveCaption;
            this.taskBoxContactsB.Visible = ((bool)(resources.GetObject("taskBoxContactsB.Visible")));
            // 
            // llDebloquerContact
            // 
            this.llDebloquerContact.AccessibleDescription = resources.GetString("llDebloquerContact.AccessibleDescription");
            this.llDebloquerContact.AccessibleName = resources.GetString("llDebloquerContact.AccessibleName");
            this.llDebloquerContact.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("llDebloquerContact.Anchor")));
            this.llDebloquerContact.AutoScroll = ((bool)(resources.GetObject("llDebloquerContact.AutoScroll")));
            this.llDebloquerContact.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("llDebloquerContact.AutoScrollMargin")));
            this.llDebloquerContact.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("llDebloquerContact.AutoScrollMinSize")));
            this.llDebloquerContact.BackColor = System.Drawing.Color.Transparent;
            this.llDebloquerContact.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("llDebloquerContact.BackgroundImage")));
            this.llDebloquerContact.DisabledLinkColor = System.Drawing.Color.FromArgb(96, 96, 96);
            this.llDebloquerContact.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("llDebloquerContact.Dock")));
            this.llDebloquerContact.Enabled = ((bool)(resources.GetObject("llDebloquerContact.Enabled")));
            this.llDebloquerContact.Font = ((System.Drawing.Font)(resources.GetObject("llDebloquerContact.Font")));
            this.llDebloquerContact.Icon = ((System.Drawing.Icon)(resources.GetObject("llDebloquerContact.Icon")));
            this.llDebloquerContact.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("llDebloquerContact.ImeMode")));
            this.llDebloquerContact.LinkArea = new System.Windows.Forms.LinkArea(0, 23);
            this.llDebloquerContact.LinkColor = System.Drawing.Color.FromArgb(0, 0, 255);
            this.llDebloquerContact.Location = ((System.Drawing.Point)(resources.GetObject("llDebloquerContact.Location")));
            this.llDebloquerContact.Name = "llDebloquerContact";
            this.llDebloquerContact.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("llDebloquerContact.RightToLeft")));
            this.llDebloquerContact.Size = ((System.Drawing.Size)(resources.GetObject("llDebloquerContact.Size")));
            this.llDebloquerContact.TabIndex = ((int)(resources.GetObject("llDebloquerContact.TabIndex")));
            this.llDebloquerContact.Text = resources.GetString("llDebloquerContact.Text");
            this.llDebloquerContact.Visible = ((bool)(resources.GetObject("llDebloquerContact.Visible")));
            this.llDebloquerContact.VisitedLinkColor = System.Drawing.Color.FromArgb(128, 0, 128);
            this.llDebloquerContact.LinkClicked += new System.EventHandler(this.llDebloquerContact_LinkClicked);
            // 
            // taskBoxContactsA
            // 
            this.taskBoxContactsA.AccessibleDescription = resources.GetString("taskBoxContactsA.AccessibleDescription");
            this.taskBoxContactsA.AccessibleName = resources.GetString("taskBoxContactsA.AccessibleName");
            this.taskBoxContactsA.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("taskBoxContactsA.Anchor")));
            this.taskBoxContactsA.AutoScroll = ((bool)(resources.GetObject("taskBoxContactsA.AutoScroll")));
            this.taskBoxContactsA.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("taskBoxContactsA.AutoScrollMargin")));
            this.taskBoxContactsA.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("taskBoxContactsA.AutoScrollMinSize")));
            this.taskBoxContactsA.BackColor = System.Drawing.Color.Transparent;
            this.taskBoxContactsA.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("taskBoxContactsA.BackgroundImage")));
            this.taskBoxContactsA.Controls.Add(this.llBloquerContactA);
            this.taskBoxContactsA.Controls.Add(this.llEnvoyerMessageA);
            this.taskBoxContactsA.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("taskBoxContactsA.Dock")));
            this.taskBoxContactsA.DockPadding.Bottom = 4;
            this.taskBoxContactsA.DockPadding.Left = 4;
            this.taskBoxContactsA.DockPadding.Right = 4;
            this.taskBoxContactsA.DockPadding.Top = 44;
            this.taskBoxContactsA.Enabled = ((bool)(resources.GetObject("taskBoxContactsA.Enabled")));
            this.taskBoxContactsA.Font = ((System.Drawing.Font)(resources.GetObject("taskBoxContactsA.Font")));
            this.taskBoxContactsA.HeaderText = resources.GetString("taskBoxContactsA.HeaderText");
            this.taskBoxContactsA.Icon = ((System.Drawing.Icon)(resources.GetObject("taskBoxContactsA.Icon")));
            this.taskBoxContactsA.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("taskBoxContactsA.ImeMode")));
            this.taskBoxContactsA.Location = ((System.Drawing.Point)(resources.GetObject("taskBoxContactsA.Location")));
            this.taskBoxContactsA.Name = "taskBoxContactsA";
            this.taskBoxContactsA.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("taskBoxContactsA.RightToLeft")));
            this.taskBoxContactsA.Size = ((System.Drawing.Size)(resources.GetObject("taskBoxContactsA.Size")));
            this.taskBoxContactsA.TabIndex = ((int)(resources.GetObject("taskBoxContactsA.TabIndex")));
            this.taskBoxContactsA.Theme = SteepValley.Windows.Forms.ThemedControls.ThemeStyle.Professional;
            this.taskBoxContactsA.ThemeFormat.BodyColor = System.Drawing.SystemColors.ControlLightLight;
            this.taskBoxContactsA.ThemeFormat.BodyFont = new System.Drawing.Font("Tahoma", 11F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World);
            this.taskBoxContactsA.ThemeFormat.BodyTextColor = System.Drawing.SystemColors.WindowText;
            this.taskBoxContactsA.ThemeFormat.BorderColor = System.Drawing.Color.White;
            this.taskBoxContactsA.ThemeFormat.ChevronDown = ((System.Drawing.Bitmap)(resources.GetObject("resource.ChevronDown8")));
            this.taskBoxContactsA.ThemeFormat.ChevronDownHighlight = ((System.Drawing.Bitmap)(resources.GetObject("resource.ChevronDownHighlight8")));
            this.taskBoxContactsA.ThemeFormat.ChevronUp = ((System.Drawing.Bitmap)(resources.GetObject("resource.ChevronUp8")));
            this.taskBoxContactsA.ThemeFormat.ChevronUpHighlight = ((System.Drawing.Bitmap)(resources.GetObject("resource.ChevronUpHighlight8")));
            this.taskBoxContactsA.ThemeFormat.HeaderFont = new System.Drawing.Font("Tahoma", 11F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World);
            this.taskBoxContactsA.ThemeFormat.HeaderTextColor = System.Drawing.SystemColors.InactiveCaptionText;
            this.taskBoxContactsA.ThemeFormat.HeaderTextHighlightColor = System.Drawing.SystemColors.ActiveCaptionText;
            this.taskBoxContactsA.ThemeFormat.LeftHeaderColor = System.Drawing.SystemColors.InactiveCaption;
            this.taskBoxContactsA.ThemeFormat.RightHeaderColor = System.Drawing.SystemColors.InactiveCaption;
            this.taskBoxContactsA.Visible = ((bool)(resources.GetObject("taskBoxContactsA.Visible")));
            // 
            // llBloquerContactA
            // 
            this.llBloquerContactA.AccessibleDescription = resources.GetString("llBloquerContactA.AccessibleDescription");
            this.llBloquerContactA.AccessibleName = resources.GetString("llBloquerContactA.AccessibleName");
            this.llBloquerContactA.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("llBloquerContactA.Anchor")));
            this.llBloquerContactA.AutoScroll = ((bool)(resources.GetObject("llBloquerContactA.AutoScroll")));
            this.llBloquerContactA.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("llBloquerContactA.AutoScrollMargin")));
            this.llBloquerContactA.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("llBloquerContactA.AutoScrollMinSize")));
            this.llBloquerContactA.BackColor = System.Drawing.Color.Transparent;
            this.llBloquerContactA.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("llBloquerContactA.BackgroundImage")));
            this.llBloquerContactA.DisabledLinkColor = System.Drawing.Color.FromArgb(96, 96, 96);
            this.llBloquerContactA.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("llBloquerContactA.Dock")));
            this.llBloquerContactA.Enabled = ((bool)(resources.GetObject("llBloquerContactA.Enabled")));
            this.llBloquerContactA.Font = ((System.Drawing.Font)(resources.GetObject("llBloquerContactA.Font")));
            this.llBloquerContactA.Icon = ((System.Drawing.Icon)(resources.GetObject("llBloquerContactA.Icon")));
            this.llBloquerContactA.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("llBloquerContactA.ImeMode")));
            this.llBloquerContactA.LinkArea = new System.Windows.Forms.LinkArea(0, 20);
            this.llBloquerContactA.LinkColor = System.Drawing.Color.FromArgb(0, 0, 255);
            this.llBloquerContactA.Location = ((System.Drawing.Point)(resources.GetObject("llBloquerContactA.Location")));
            this.llBloquerContactA.Name = "llBloquerContactA";
            this.llBloquerContactA.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("llBloquerContactA.RightToLeft")));
            this.llBloquerContactA.Size = ((System.Drawing.Size)(resources.GetObject("llBloquerContactA.Size")));
            this.llBloquerContactA.TabIndex = ((int)(resources.GetObject("llBloquerContactA.TabIndex")));
            this.llBloquerContactA.Text = resources.GetString("llBloquerContactA.Text");
            this.llBloquerContactA.Visible = ((bool)(resources.GetObject("llBloquerContactA.Visible")));
            this.llBloquerContactA.VisitedLinkColor = System.Drawing.Color.FromArgb(128, 0, 128);
            this.llBloquerContactA.LinkClicked += new System.EventHandler(this.llBloquerContactA_LinkClicked);
            // 
            // llEnvoyerMessageA
            // 
            this.llEnvoyerMessageA.AccessibleDescription = resources.GetString("llEnvoyerMessageA.AccessibleDescription");
            this.llEnvoyerMessageA.AccessibleName = resources.GetString("llEnvoyerMessageA.AccessibleName");
            this.llEnvoyerMessageA.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("llEnvoyerMessageA.Anchor")));
            this.llEnvoyerMessageA.AutoScroll = ((bool)(resources.GetObject("llEnvoyerMessageA.AutoScroll")));
            this.llEnvoyerMessageA.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("llEnvoyerMessageA.AutoScrollMargin")));
            this.llEnvoyerMessageA.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("llEnvoyerMessageA.AutoScrollMinSize")));
            this.llEnvoyerMessageA.BackColor = System.Drawing.Color.Transparent;
            this.llEnvoyerMessageA.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("llEnvoyerMessageA.BackgroundImage")));
            this.llEnvoyerMessageA.DisabledLinkColor = System.Drawing.Color.FromArgb(105, 99, 50);
            this.llEnvoyerMessageA.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("llEnvoyerMessageA.Dock")));
            this.llEnvoyerMessageA.Enabled = ((bool)(resources.GetObject("llEnvoyerMessageA.Enabled")));
            this.llEnvoyerMessageA.Font = ((System.Drawing.Font)(resources.GetObject("llEnvoyerMessageA.Font")));
            this.llEnvoyerMessageA.Icon = ((System.Drawing.Icon)(resources.GetObject("llEnvoyerMessageA.Icon")));
            this.llEnvoyerMessageA.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("llEnvoyerMessageA.ImeMode")));
            this.llEnvoyerMessageA.LinkArea = new System.Windows.Forms.LinkArea(0, 18);
            this.llEnvoyerMessageA.LinkColor = System.Drawing.Color.FromArgb(0, 0, 255);
            this.llEnvoyerMessageA.Location = ((System.Drawing.Point)(resources.GetObject("llEnvoyerMessageA.Location")));
            this.llEnvoyerMessageA.Name = "llEnvoyerMessageA";
            this.llEnvoyerMessageA.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("llEnvoyerMessageA.RightToLeft")));
            this.llEnvoyerMessageA.Size = ((System.Drawing.Size)(resources.GetObject("llEnvoyerMessageA.Size")));
            this.llEnvoyerMessageA.TabIndex = ((int)(resources.GetObject("llEnvoyerMessageA.TabIndex")));
            this.llEnvoyerMessageA.Text = resources.GetString("llEnvoyerMessageA.Text");
            this.llEnvoyerMessageA.Visible = ((bool)(resources.GetObject("llEnvoyerMessageA.Visible")));
            this.llEnvoyerMessageA.VisitedLinkColor = System.Drawing.Color.FromArgb(128, 0, 128);
            this.llEnvoyerMessageA.LinkClicked += new System.EventHandler(this.llEnvoyerMessage_LinkClicked);
            // 
            // taskBoxLogs
            // 
            this.taskBoxLogs.AccessibleDescription = resources.GetString("taskBoxLogs.AccessibleDescription");
            this.taskBoxLogs.AccessibleName = resources.GetString("taskBoxLogs.AccessibleName");
            this.taskBoxLogs.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("taskBoxLogs.Anchor")));
            this.taskBoxLogs.AutoScroll = ((bool)(resources.GetObject("taskBoxLogs.AutoScroll")));
            this.taskBoxLogs.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("taskBoxLogs.AutoScrollMargin")));
            this.taskBoxLogs.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("taskBoxLogs.AutoScrollMinSize")));
            this.taskBoxLogs.BackColor = System.Drawing.Color.Transparent;
            this.taskBoxLogs.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("taskBoxLogs.BackgroundImage")));
            this.taskBoxLogs.Controls.Add(this.llEffacerLogs);
            this.taskBoxLogs.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("taskBoxLogs.Dock")));
            this.taskBoxLogs.DockPadding.Bottom = 4;
            this.taskBoxLogs.DockPadding.Left = 4;
            this.taskBoxLogs.DockPadding.Right = 4;
            this.taskBoxLogs.DockPadding.Top = 44;
            this.taskBoxLogs.Enabled = ((bool)(resources.GetObject("taskBoxLogs.Enabled")));
            this.taskBoxLogs.Font = ((System.Drawing.Font)(resources.GetObject("taskBoxLogs.Font")));
            this.taskBoxLogs.HeaderText = resources.GetString("taskBoxLogs.HeaderText");
            this.taskBoxLogs.Icon = ((System.Drawing.Icon)(resources.GetObject("taskBoxLogs.Icon")));
            this.taskBoxLogs.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("taskBoxLogs.ImeMode")));
            this.taskBoxLogs.Location = ((System.Drawing.Point)(resources.GetObject("taskBoxLogs.Location")));
            this.taskBoxLogs.Name = "taskBoxLogs";
            this.taskBoxLogs.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("taskBoxLogs.RightToLeft")));
            this.taskBoxLogs.Size = ((System.Drawing.Size)(resources.GetObject("taskBoxLogs.Size")));
            this.taskBoxLogs.TabIndex = ((int)(resources.GetObject("taskBoxLogs.TabIndex")));
            this.taskBoxLogs.Theme = SteepValley.Windows.Forms.ThemedControls.ThemeStyle.Professional;
            this.taskBoxLogs.ThemeFormat.BodyColor = System.Drawing.SystemColors.ControlLightLight;
            this.taskBoxLogs.ThemeFormat.BodyFont = new System.Drawing.Font("Tahoma", 11F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World);
            this.taskBoxLogs.ThemeFormat.BodyTextColor = System.Drawing.SystemColors.WindowText;
            this.taskBoxLogs.ThemeFormat.BorderColor = System.Drawing.Color.White;
            this.taskBoxLogs.ThemeFormat.ChevronDown = ((System.Drawing.Bitmap)(resources.GetObject("resource.ChevronDown9")));
            this.taskBoxLogs.ThemeFormat.ChevronDownHighlight = ((System.Drawing.Bitmap)(resources.GetObject("resource.ChevronDownHighlight9")));
            this.taskBoxLogs.ThemeFormat.ChevronUp = ((System.Drawing.Bitmap)(resources.GetObject("resource.ChevronUp9")));
            this.taskBoxLogs.ThemeFormat.ChevronUpHighlight = ((System.Drawing.Bitmap)(resources.GetObject("resource.ChevronUpHighlight9")));
            this.taskBoxLogs.ThemeFormat.HeaderFont = new System.Drawing.Font("Tahoma", 11F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World);
            this.taskBoxLogs.ThemeFormat.HeaderTextColor = System.Drawing.SystemColors.InactiveCaptionText;
            this.taskBoxLogs.ThemeFormat.HeaderTextHighlightColor = System.Drawing.SystemColors.ActiveCaptionText;
            this.taskBoxLogs.ThemeFormat.LeftHeaderColor = System.Drawing.SystemColors.InactiveCaption;
            this.taskBoxLogs.ThemeFormat.RightHeaderColor = System.Drawing.SystemColors.InactiveCaption;
            this.taskBoxLogs.Visible = ((bool)(resources.GetObject("taskBoxLogs.Visible")));
            // 
            // llEffacerLogs
            // 
            this.llEffacerLogs.AccessibleDescription = resources.GetString("llEffacerLogs.AccessibleDescription");
            this.llEffacerLogs.AccessibleName = resources.GetString("llEffacerLogs.AccessibleName");
            this.llEffacerLogs.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("llEffacerLogs.Anchor")));
            this.llEffacerLogs.AutoScroll = ((bool)(resources.GetObject("llEffacerLogs.AutoScroll")));
            this.llEffacerLogs.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("llEffacerLogs.AutoScrollMargin")));
            this.llEffacerLogs.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("llEffacerLogs.AutoScrollMinSize")));
            this.llEffacerLogs.BackColor = System.Drawing.Color.Transparent;
            this.llEffacerLogs.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("llEffacerLogs.BackgroundImage")));
            this.llEffacerLogs.DisabledLinkColor = System.Drawing.Color.FromArgb(96, 96, 96);
            this.llEffacerLogs.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("llEffacerLogs.Dock")));
            this.llEffacerLogs.Enabled = ((bool)(resources.GetObject("llEffacerLogs.Enabled")));
            this.llEffacerLogs.Font = ((System.Drawing.Font)(resources.GetObject("llEffacerLogs.Font")));
            this.llEffacerLogs.Icon = ((System.Drawing.Icon)(resources.GetObject("llEffacerLogs.Icon")));
            this.llEffacerLogs.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("llEffacerLogs.ImeMode")));
            this.llEffacerLogs.LinkArea = new System.Windows.Forms.LinkArea(0, 19);
            this.llEffacerLogs.LinkColor = System.Drawing.Color.FromArgb(0, 0, 255);
            this.llEffacerLogs.Location = ((System.Drawing.Point)(resources.GetObject("llEffacerLogs.Location")));
            this.llEffacerLogs.Name = "llEffacerLogs";
            this.llEffacerLogs.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("llEffacerLogs.RightToLeft")));
            this.llEffacerLogs.Size = ((System.Drawing.Size)(resources.GetObject("llEffacerLogs.Size")));
            this.llEffacerLogs.TabIndex = ((int)(resources.GetObject("llEffacerLogs.TabIndex")));
            this.llEffacerLogs.Text = resources.GetString("llEffacerLogs.Text");
            this.llEffacerLogs.Visible = ((bool)(resources.GetObject("llEffacerLogs.Visible")));
            this.llEffacerLogs.VisitedLinkColor = System.Drawing.Color.FromArgb(128, 0, 128);
            this.llEffacerLogs.LinkClicked += new System.EventHandler(this.llEffacerLogs_LinkClicked);
            // 
            // lvLogsImg
            // 
            this.lvLogsImg.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit;
            this.lvLogsImg.ImageSize = ((System.Drawing.Size)(resources.GetObject("lvLogsImg.ImageSize")));
            this.lvLogsImg.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("lvLogsImg.ImageStream")));
            this.lvLogsImg.TransparentColor = System.Drawing.Color.Transparent;
            // 
            // balloonTip
            // 
            this.balloonTip.Enabled = true;
            // 
            // frmPrincipale
            // 
            this.AccessibleDescription = resources.GetString("$this.AccessibleDescription");
            this.AccessibleName = resources.GetString("$this.AccessibleName");
            this.AutoScaleBaseSize = ((System.Drawing.Size)(resources.GetObject("$this.AutoScaleBaseSize")));
            this.AutoScroll = ((bool)(resources.GetObject("$this.AutoScroll")));
            this.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("$this.AutoScrollMargin")));
            this.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("$this.AutoScrollMinSize")));
            this.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("$this.BackgroundImage")));
            this.ClientSize = ((System.Drawing.Size)(resources.GetObject("$this.ClientSize")));
            this.Controls.Add(this.xpTaskPanel);
            this.Controls.Add(this.panelDroit);
            this.Enabled = ((bool)(resources.GetObject("$this.Enabled")));
            this.Font = ((System.Drawing.Font)(resources.GetObject("$this.Font")));
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("$this.ImeMode")));
            this.Location = ((System.Drawing.Point)(resources.GetObject("$this.Location")));
            this.MaximumSize = ((System.Drawing.Size)(resources.GetObject("$this.MaximumSize")));
            this.Menu = this.menu;
            this.MinimumSize = ((System.Drawing.Size)(resources.GetObject("$this.MinimumSize")));
            this.Name = "frmPrincipale";
            this.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("$this.RightToLeft")));
            this.StartPosition = ((System.Windows.Forms.FormStartPosition)(resources.GetObject("$this.StartPosition")));
            this.Text = resources.GetString("$this.Text");
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.panelDroit.ResumeLayout(false);
            this.panelGauche.ResumeLayout(false);
            this.xpSoftBarrier.ResumeLayout(false);
            this.taskBoxComptes2.ResumeLayout(false);
            this.taskBoxContactsF2.ResumeLayout(false);
            this.taskBoxBot.ResumeLayout(false);
            this.xpTaskPanel.ResumeLayout(false);
            this.taskBoxComptes1.ResumeLayout(false);
            this.taskBoxContactsF1.ResumeLayout(false);
            this.taskBoxPlugin2.ResumeLayout(false);
            this.taskBoxPlugin1.ResumeLayout(false);
            this.taskBoxContactsB.ResumeLayout(false);
            this.taskBoxContactsA.ResumeLayout(false);
            this.taskBoxLogs.ResumeLayout(false);
            this.ResumeLayout(false);
        }
    }
}
