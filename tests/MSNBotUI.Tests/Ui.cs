using System;
using System.Collections;
using System.Diagnostics;
using System.IO;
using System.Windows.Forms;
using MSNBotUI;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace MSNBotUI.Tests
{
	/// <summary>
	/// Starts the program's parts as StartUp.Main does, on a registry holding the shipped settings.
	/// </summary>
	static class Ui
	{
		static readonly string dir = AppDomain.CurrentDomain.BaseDirectory.TrimEnd('/');

		static Ui()
		{
			// HOME is the test host's own (test.runsettings): start it from the first-start settings.
			string registry = Path.Combine(Environment.GetEnvironmentVariable("HOME"), ".mono/registry");
			if (Directory.Exists(registry))
				Directory.Delete(registry, true);
			Process.Start(new ProcessStartInfo("sh", "\"" + dir + "/settings/install.sh\"") { UseShellExecute = false }).WaitForExit();
		}

		public static StartUp Start()
		{
			StartUp appli = StartUp.getInstance();
			appli.mb = new msnbot.msnbotapp.msnbot();
			appli.mb.applicationPath = dir;
			appli.mb.loadAdminConfiguration();
			return appli;
		}

		/// <summary>A bot as the add-bot wizard leaves it, saved.</summary>
		public static msnbot.msnbotapp.msnbot.bot NewBot(StartUp appli, string name, int port)
		{
			appli.passLogin = "admin";
			appli.mb.loadConfiguration("admin");
			appli.mb.addBot();
			msnbot.msnbotapp.msnbot.bot b = appli.mb.getLastBot();
			b.Name = name;
			b.setOwner("bot@localhost", "botpass");
			b.setConnection("localhost", port);
			b.setPlugin("defaultPlugin");
			b.modifyDisplayName(name);
			b.webProxyHost = b.webProxyUsername = b.webProxyPassword = "";
			b.proxyHost = b.proxyUsername = b.proxyPassword = "";
			b.proxyEnabled = false;
			appli.mb.saveConfiguration(appli.passLogin);
			return b;
		}

		public static msnbot.msnbotapp.msnbot.bot Bot(msnbot.msnbotapp.msnbot mb, string name)
		{
			IEnumerator e = mb.botEnumerator;
			while (e.MoveNext())
				if (((msnbot.msnbotapp.msnbot.bot)e.Current).Name == name)
					return (msnbot.msnbotapp.msnbot.bot)e.Current;
			return null;
		}

		public static T Find<T>(Control c, string name) where T : Control
		{
			return (T)c.Controls.Find(name, true)[0];
		}

		/// <summary>Runs open, which shows a modal window, and hands act the first new window.</summary>
		public static void WithDialog(Action<Form> act, Action open)
		{
			ArrayList before = new ArrayList(Application.OpenForms);
			Timer t = new Timer();
			t.Interval = 100;
			t.Tick += delegate
			{
				foreach (Form f in new ArrayList(Application.OpenForms))
					if (f.Visible && !before.Contains(f)) { t.Stop(); act(f); return; }
			};
			t.Start();
			try { open(); } finally { t.Dispose(); }
		}

		/// <summary>Clicks a button whose handler answers with a message box, and closes the box.</summary>
		public static string ClickAndClose(Control c, string button)
		{
			string caption = null;
			WithDialog(f => { caption = f.Text; f.Close(); }, () => Find<Button>(c, button).PerformClick());
			return caption;
		}

		/// <summary>Logs in through frmLogin; true when the login hid itself and opened frmPrincipale.</summary>
		public static bool Login(string name, string password)
		{
			using (frmLogin login = new frmLogin())
			{
				login.Show();
				Find<SteepValley.Windows.Forms.XPTextBox>(login, "txtNom").Text = name;
				Find<SteepValley.Windows.Forms.XPTextBox>(login, "txtPass").Text = password;
				bool refused = false;
				WithDialog(f => { refused = true; f.Close(); }, () => Find<Button>(login, "btnValider").PerformClick());
				foreach (Form f in new ArrayList(Application.OpenForms))
					if (f is frmPrincipale) f.Dispose();
				return !refused && !login.Visible;
			}
		}
	}
}
