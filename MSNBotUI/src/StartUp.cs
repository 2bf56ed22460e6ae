using System;
using System.Windows.Forms;
using msnbot;
using msnbot.msnbotapp;
using System.Diagnostics;
using System.Globalization;
using System.Threading;

namespace MSNBotUI
{
	/// <summary>
	/// Description résumée de Startup.
	/// </summary>
	public sealed class StartUp
	{
		private static StartUp instance;
		private msnbot.msnbotapp.msnbot _mb;
		private string _passLogin;
		private bool _botAdded;
		
		private StartUp()
		{
			_mb=new msnbot.msnbotapp.msnbot();
			// Any fatal error raised by msnbot disconnects the connected bots and ends the
			// process.
			_mb.fatalError+=new msnbot.msnbotapp.msnbot.fatalErrorEventHandler(mb_fatalError);
		}
		
		public static StartUp getInstance()
		{
			// There is a single shared instance holding the one msnbot object that every form and
			// the mediator reach through getInstance.
			if(instance==null)
			{
				instance=new StartUp();
			}
			return instance;
		}
		
		public msnbot.msnbotapp.msnbot mb
		{
			get{return _mb;}
			set{_mb=value;}
		}
		public string passLogin
		{
			get{return _passLogin;}
			set{_passLogin=value;}
		}
		public bool botAdded
		{
			get{return _botAdded;}
			set{_botAdded=value;}
		}
		
		//Méthode pour stopper l'application en cas d'erreur fatale
		private void mb_fatalError(Exception ex)
		{
			MessageBox.Show(ex.Message,"Fatal error",MessageBoxButtons.OK,MessageBoxIcon.Error);
			quitAll();
		}
		
		[STAThread]
		static void Main() 
		{
			try
			{
				//Vérifie si une instance de l'appli est déjà lancée
				Process cp=Process.GetCurrentProcess();
				Process[] psList=Process.GetProcesses();
				foreach(Process p in psList)
				{
					// A process that ends during the scan has no name left to read: it is passed over.
					string name;
					try{name=p.ProcessName;}catch(InvalidOperationException){continue;}
					if(cp.Id!=p.Id && cp.ProcessName==name)
					{
						MessageBox.Show("This application is already running");
						Environment.Exit(0);
					}
				}
									
				StartUp appli=StartUp.getInstance();
				// The application path must be set before the admin configuration is loaded,
				// because the language read from that configuration picks the UI culture.
				appli.mb.applicationPath=Application.StartupPath;
				appli.mb.loadAdminConfiguration();
				switch(appli.mb.language)
				{
					case "FR":
						// The culture is set before the first form is created, so forms built
						// afterwards load resources for that language. An unknown code keeps the
						// system culture.
						Thread.CurrentThread.CurrentUICulture=new CultureInfo("fr-FR");
						break;
					case "ES":
						Thread.CurrentThread.CurrentUICulture=new CultureInfo("es-ES");
						break;
					case "EN":
						Thread.CurrentThread.CurrentUICulture=new CultureInfo("en-GB");
						break;
				}
				
				//On lance la 1ère appli qui est le login
				Application.EnableVisualStyles();
				Application.DoEvents();
				Application.Run(new frmLogin());
			}
			catch(Exception e)
			{
				//Gére toutes les erreurs fatales de la méthode Main
				MessageBox.Show(e.Message,"Error",MessageBoxButtons.OK,MessageBoxIcon.Error);
				StartUp appli=StartUp.getInstance();
				appli.quitAll();
			}
		}
		
		//on deconnecte correctement tous les bots avant de quitter
		private void quitAll()
		{
			StartUp appli=StartUp.getInstance();
			System.Collections.IEnumerator ie=appli.mb.botEnumerator;
			// The enumerator is reset first so every bot is visited wherever it was last left.
			// Only connected bots get a disconnect before the process exits.
			ie.Reset();
			while(ie.MoveNext())
			{
				msnbot.msnbotapp.msnbot.bot b=(msnbot.msnbotapp.msnbot.bot)ie.Current;
				if(b.IsConnected)
				{
					b.disconnect();
				}
			}
			Environment.Exit(0);
		}
	}
}
