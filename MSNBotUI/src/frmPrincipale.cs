/*
 * Main window of the MSNBot interface. The constructor runs the designer setup, then creates the
 * resource manager and theme listener, fetches the shared StartUp object, and fills the bot data,
 * contact and log lists, tree view and task panel. It then builds the bot and connection user
 * controls and a Mediator that receives every panel and control it coordinates. The task panel,
 * contacts list and both user controls are handed that one Mediator. Dispose releases the designer
 * container before the base form cleans up.
 */
using System.Collections;
using System.ComponentModel;
using System.Resources;
using System.Windows.Forms;
using SteepValley.Windows.Forms.ThemedControls;
using SteepValley.Windows.Forms; 

namespace MSNBotUI
{
	/// <summary>
	/// Application principale de l'IHM de MSNBot
	/// </summary>
	public partial class frmPrincipale : System.Windows.Forms.Form
	{
        #region Déclaration des composants graphiques

        /// <summary>
        /// Designer-owned container, released in Dispose only when disposing is true and it is not
        /// null.
        /// </summary>
        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.NotifyIcon notifyIcon;
        private System.Windows.Forms.Splitter splitter;
        private System.Windows.Forms.MainMenu menu;
        private System.Windows.Forms.MenuItem menuFichier;
        private System.Windows.Forms.MenuItem menuQuitter;
        private System.Windows.Forms.MenuItem menuAffichage;
        private System.Windows.Forms.MenuItem menuCompte;
        private System.Windows.Forms.MenuItem menuLangue;
        private System.Windows.Forms.MenuItem menuAide;
        private System.Windows.Forms.MenuItem menuAdministration;
        private System.Windows.Forms.MenuItem menuSDK;
        private System.Windows.Forms.MenuItem menuSplitter;
        private System.Windows.Forms.MenuItem menuAPropos;
        private System.Windows.Forms.Panel panelDroit;
        private System.Windows.Forms.Panel panelGauche;
        private System.Windows.Forms.TreeView tvBots;
        private System.Windows.Forms.ContextMenu cmNotify;
        private System.Windows.Forms.ContextMenu cmListView;
        private System.Windows.Forms.ImageList tvImg;
        private System.Windows.Forms.ImageList lrgImg;
        private System.Windows.Forms.ImageList smImg;
        private System.Windows.Forms.ImageList lvLogsImg;

        private System.Windows.Forms.Label lblTitreNom;
        private System.Windows.Forms.Label lblTitreAuteur;
        private System.Windows.Forms.Label lblTitreVersion;
        private System.Windows.Forms.Label lblNom;
        private System.Windows.Forms.Label lblAuteur;
        private System.Windows.Forms.Label lblVersion;
        private System.Windows.Forms.Form frm;
        private System.Resources.ResourceManager resources;

        /// <summary>
        /// Untyped list, so any reader must cast its items back to their real type.
        /// </summary>
        private System.Collections.ArrayList lstTaskBox;

        #region Déclaration des Controles refaits

        private MyTaskPanel xpTaskPanel;
        private MyListView lvContacts;
        private MyListView lvLogs;
        private ucBot ucB;
        private ucConnexion ucCon;

        #endregion

        #region Composants de SteepValley  
        private ThemeListener listener;
		private XPSoftBarrier xpSoftBarrier;

		//TaskBox

        private XPBalloonTip balloonTip;
		private System.Windows.Forms.Label lblTitle;
        private XPTaskBox taskBoxComptes1;
        private XPTaskBox taskBoxComptes2;
        private XPTaskBox taskBoxBot;
        private XPTaskBox taskBoxContactsB;
        private XPTaskBox taskBoxContactsA;
        private XPTaskBox taskBoxLogs;
        private XPTaskBox taskBoxPlugin2;
        private XPTaskBox taskBoxPlugin1;
        private XPTaskBox taskBoxContactsF2;
        private XPTaskBox taskBoxContactsF1;

        #endregion

        #region Déclaration des LinkLabels

        private XPLinkedLabelIcon llSupprimerBot;
        private XPLinkedLabelIcon llConnecterBot;
        private XPLinkedLabelIcon llDeconnecterBot;
        private XPLinkedLabelIcon llDeconnecterBots;
        private XPLinkedLabelIcon llConnecterBots;
        private XPLinkedLabelIcon llAjouterBot;
        private XPLinkedLabelIcon llBloquerContactA;
        private XPLinkedLabelIcon llEnvoyerMessageA;
        private XPLinkedLabelIcon llBloquerContactF;
        private XPLinkedLabelIcon llAjouterContactF;
        private XPLinkedLabelIcon llEnvoyerMessageF;
        private XPLinkedLabelIcon llSupprimerContactF;
        private XPLinkedLabelIcon llEffacerLogs;
        private XPLinkedLabelIcon llChangerPlugin;
        private XPLinkedLabelIcon llAjouterContact;
        private XPLinkedLabelIcon llDebloquerContact;

        #endregion

        #region Attributs privés

        private StartUp appli;

		private System.Windows.Forms.MenuItem menuOpen;
		private System.Windows.Forms.MenuItem miView;
		private System.Windows.Forms.MenuItem menuItem11;
		private System.Windows.Forms.MenuItem miReorganize;
		private System.Windows.Forms.MenuItem miLargeIcons;
		private System.Windows.Forms.MenuItem miSmallIcons;
		private System.Windows.Forms.MenuItem miList;
		private System.Windows.Forms.MenuItem miDetails;
		private System.Windows.Forms.MenuItem miTiled;
		private System.Windows.Forms.MenuItem miName;
		private System.Windows.Forms.MenuItem miGroup;
		private System.Windows.Forms.MenuItem miStatus;
		private SteepValley.Windows.Forms.XPLinkedLabelIcon llAjouterCompte;
		private System.Windows.Forms.MenuItem menuQuit;
		private System.Windows.Forms.MenuItem menuItem1;
		private System.Windows.Forms.MenuItem menuMinimize;

        #endregion

        #region Médiateur

        /// <summary>
        /// Single coordinator built in the constructor and shared by the task panel, contacts list
        /// and both user controls.
        /// </summary>
        private Mediator mediator;
		#endregion

		#endregion

		/// <summary>
		/// Constructeur de la classe
		/// </summary>
		public frmPrincipale()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();
			// Looks up resources by the full name of the frmPrincipale type in its assembly, so
			// resource files must follow that naming.
			resources = new System.Resources.ResourceManager( typeof(frmPrincipale));
			listener = new ThemeListener(this);
			
			// The StartUp object comes from the static getInstance call rather than being
			// constructed here.
			appli = StartUp.getInstance();

			// Bot setup runs before the lists, tree view and task panel are initialized, and all
			// of them run after InitializeComponent.
			InitializeBots();

			InitializeListViewContacts();
			InitializeListViewLogs();

			InitializeTreeView();
			InitializeTaskPanel();
            // Both user controls must exist before the Mediator is constructed, because it takes
            // them as arguments.
            ucB = new MSNBotUI.ucBot();
            ucCon = new MSNBotUI.ucConnexion();
            
            // Every argument must already be assigned here; xpTaskPanel and lvContacts in
            // particular are dereferenced on the next lines, so a null would throw.
            mediator = new Mediator(xpTaskPanel, lvContacts, lvLogs, panelDroit, splitter, panelGauche, ucCon, ucB);
			// Each setMediator call passes the same Mediator instance, so all four controls talk
			// through one coordinator; lvLogs is only given to the Mediator constructor.
			xpTaskPanel.setMediator(mediator);
			lvContacts.setMediator(mediator);
            ucB.setMediator(mediator);
            ucCon.setMediator(mediator);
           
		}


		/// <summary>
		/// Nettoyage des ressources utilisées.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// True when called through Dispose() rather than the finalizer, the only case where
			// managed objects may be released.
			if( disposing )
			{
				// The container can be null if no designer component needed it.
				if(components != null)
				{
					components.Dispose();
				}
			}
			// Runs whether or not disposing is true, so the form's own resources are always
			// released.
			base.Dispose( disposing );
		}
	}
}
