using System;
using System.Collections.Generic;
using System.IO;
using System.Net.Sockets;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using MSNBotUI;
using SteepValley.Windows.Forms;
using Xunit;
using msnbotplugin.msnbotapp;
using Bot = msnbot.msnbotapp.msnbot.bot;

namespace MSNBotUI.Tests
{
	/// <summary>
	/// The bot panel, the connection panel and the language window, as the main window joins them.
	/// </summary>
	public class PanelTests
	{
		/// <summary>Shows the main window with the given node of the bot selected.</summary>
		static frmPrincipale Show(string botName, int child)
		{
			frmPrincipale f = new frmPrincipale();
			f.Show();
			TreeView tv = Ui.Find<TreeView>(f, "tvBots");
			foreach (TreeNode n in tv.Nodes)
				if (n.Text == botName)
					tv.SelectedNode = child < 0 ? n : n.Nodes[child];
			return f;
		}

		static bool Until(Func<bool> condition)
		{
			for (DateTime limit = DateTime.Now.AddSeconds(10); !condition(); Thread.Sleep(50))
				if (DateTime.Now > limit) return false;
			return true;
		}

		[Fact]
		public void BotPanelStatusAndDisplayNameReachAContactAndAreSaved()
		{
			MSNServer.Server server = new MSNServer.Server(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "accounts.txt"));
			server.Start(0);
			StartUp appli = Ui.Start();
			Bot b = Ui.NewBot(appli, "panelbot", server.Port);
			List<string> seen = new List<string>();
			TcpClient alice = new TcpClient("localhost", server.Port);
			StreamWriter w = new StreamWriter(alice.GetStream()) { AutoFlush = true };
			StreamReader r = new StreamReader(alice.GetStream());
			new Thread(() => { try { for (string l; (l = r.ReadLine()) != null;) lock (seen) seen.Add(l); } catch (Exception) { } }) { IsBackground = true }.Start();
			w.WriteLine("LOGIN alice@localhost alice");
			w.WriteLine("STATUS NLN");
			b.connect();
			// the plug-in hears of the connection last
			Assert.True(Until(() => ((ImsnBotPlugin)b.getPluginUserControl()).isBotConnected));
			// the main window hears of the bot's events: it stays open until the bot is off
			using (frmPrincipale f = Show("panelbot", -1))
			try
			{
				ucBot uc = Ui.Find<ucBot>(f, "ucBot");
				ComboBox status = Ui.Find<ComboBox>(uc, "comboStatut");
				uc.Refresh();
				status.Focus();
				status.SelectedIndex = 1;
				// the drop-down closing repaints the panel under Mono: the choice stays
				uc.Refresh();
				XPTextBox name = Ui.Find<XPTextBox>(uc, "txtDisplayName");
				name.Focus();
				name.Text = "Panel Bot";
				// nor does a repaint undo the name or the status before they are saved
				uc.Refresh();
				Ui.Find<Button>(uc, "btnValider").PerformClick();
				Assert.True(Until(() => { lock (seen) return seen.Contains("PRESENCE bot@localhost BSY Panel Bot"); }));

				Ui.Start().mb.loadConfiguration("admin");
				Assert.Equal("Panel Bot", Ui.Bot(appli.mb, "panelbot").displayName);
			}
			finally
			{
				alice.Close();
				b.disconnect();
				Until(() => !b.IsConnected);
				appli.mb.deleteBot("panelbot");
				server.Stop();
			}
		}

		[Fact]
		public void ConnectionPanelSavesAppliesAndReadsBackTheProxy()
		{
			StartUp appli = Ui.Start();
			Bot b = Ui.NewBot(appli, "proxybot", 1863);
			try
			{
				using (frmPrincipale f = Show("proxybot", 0))
				{
					ucConnexion uc = Ui.Find<ucConnexion>(f, "ucConnexion");
					Ui.Find<CheckBox>(uc, "cbReco").Checked = true;
					Ui.Find<CheckBox>(uc, "cbProxyEnable").Checked = true;
					Ui.Find<ComboBox>(uc, "comboProxyType").SelectedItem = Bot.proxyTypes.Socks4andHTTP;
					string[] fields = { "txtProxyIP", "txtProxyPort", "txtUserName", "txtPass", "txtHTTPProxyIP", "txtHTTPProxyPort", "txtHTTPProxyUserName", "txtHTTPProxyPassword" };
					string[] values = { "socks.example", "1080", "su", "sp", "web.example", "", "hu", "hp" };
					for (int i = 0; i < fields.Length; i++)
						Ui.Find<XPTextBox>(uc, fields[i]).Text = values[i];
					// a port left blank is asked for, and nothing is saved
					Assert.Equal("Invalid port", Ui.ClickAndClose(uc, "btnValider"));
					Assert.False(b.proxyEnabled);
					Ui.Find<XPTextBox>(uc, "txtHTTPProxyPort").Text = "8080";
					Assert.NotNull(Ui.ClickAndClose(uc, "btnValider"));
					// applied to the messenger: the type is read back from its settings
					Assert.Equal(Bot.proxyTypes.Socks4andHTTP, b.proxyType);

					// the next start
					Ui.Start().mb.loadConfiguration("admin");
					Bot again = Ui.Bot(appli.mb, "proxybot");
					Assert.True(again.autoReconnect);
					Assert.Equal(Bot.proxyTypes.Socks4andHTTP, again.proxyType);
					Assert.Equal("sp", again.proxyPassword);
					Assert.Equal("hp", again.webProxyPassword);
				}
				using (frmPrincipale f = Show("proxybot", 0))
				{
					ucConnexion uc = Ui.Find<ucConnexion>(f, "ucConnexion");
					uc.Focus();
					Assert.Equal("socks.example", Ui.Find<XPTextBox>(uc, "txtProxyIP").Text);
					Assert.Equal("hu", Ui.Find<XPTextBox>(uc, "txtHTTPProxyUserName").Text);
					// off and on again, on the saved type: its fields come back
					Ui.Find<CheckBox>(uc, "cbProxyEnable").Checked = false;
					Ui.Find<CheckBox>(uc, "cbProxyEnable").Checked = true;
					Assert.True(Ui.Find<XPTextBox>(uc, "txtHTTPProxyIP").Visible);

					// proxy off, saved again: no proxy at the next start
					Ui.Find<CheckBox>(uc, "cbProxyEnable").Checked = false;
					Ui.ClickAndClose(uc, "btnValider");
					Ui.Start().mb.loadConfiguration("admin");
					Assert.False(Ui.Bot(appli.mb, "proxybot").proxyEnabled);
				}
			}
			finally
			{
				appli.mb.deleteBot("proxybot");
			}
		}

		[Fact]
		public void LanguageChosenIsTheOneReadAtTheNextStart()
		{
			StartUp appli = Ui.Start();
			appli.passLogin = "admin";
			appli.mb.loadConfiguration("admin");
			MethodInfo click = typeof(VbPowerPack.ImageButton).GetMethod("PerformClick", BindingFlags.NonPublic | BindingFlags.Instance);
			try
			{
				foreach (string[] c in new[] { new[] { "btnEs", "ES" }, new[] { "btnFr", "FR" }, new[] { "btnEn", "EN" } })
				{
					using (frmLangue langue = new frmLangue())
					{
						Ui.WithDialog(box => box.Close(), () => click.Invoke(Ui.Find<VbPowerPack.ImageButton>(langue, c[0]), null));
						Assert.Equal(c[1], Ui.Start().mb.language);
					}
				}
			}
			finally
			{
				Ui.Start().mb.language = "EN";
				appli.mb.saveConfiguration("admin");
			}
		}
	}
}
