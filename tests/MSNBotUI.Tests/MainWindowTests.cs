/*
 * Drives the main window frmPrincipale and its bots against an in-process server that listens on a
 * port chosen at start. Each test saves its bots with NewBot under the "admin" configuration,
 * opens the window with Window, picks tree nodes with Select and runs the window's private
 * handlers by reflection through Click, ClickYes and ClickAndType. Since bots, the server and the
 * window run on message and socket events, results are awaited with Until, which polls for up to
 * ten seconds while pumping the message loop. The fields f and bots carry what Dispose must tear
 * down; xUnit builds a new instance and calls Dispose for every test.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Net.Sockets;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using MSNBotUI;
using SteepValley.Windows.Forms;
using SteepValley.Windows.Forms.ThemedControls;
using Xunit;
using msnbotplugin.msnbotapp;
using Bot = msnbot.msnbotapp.msnbot.bot;

namespace MSNBotUI.Tests
{
	/// <summary>
	/// What the main window does: its tree, task panel links, menus and the bots' events, with bots
	/// signed in to the stand-in server on a free port.
	/// </summary>
	public class MainWindowTests : IDisposable
	{
		readonly MSNServer.Server server = new MSNServer.Server(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "accounts.txt"));
		readonly StartUp appli = Ui.Start();
		/// <summary>
		/// Every bot made by NewBot, so Dispose can disconnect and delete it even when a test fails
		/// halfway.
		/// </summary>
		readonly List<Bot> bots = new List<Bot>();
		/// <summary>
		/// Only the last window opened by Window; a test that opens a second one must dispose the
		/// first itself.
		/// </summary>
		frmPrincipale f;

		public MainWindowTests()
		{
			// Port 0 lets the server pick a free port; Alice and NewBot read the chosen one back
			// from server.Port.
			server.Start(0);
			// the logs folder and the icon beside the program, here the test host
			Directory.CreateDirectory(Application.StartupPath + "/logs");
			// File.Copy without overwrite throws when the target exists, so the icon is copied
			// only once per test host.
			if (!File.Exists(Application.StartupPath + "/Appli.ico"))
				File.Copy(AppDomain.CurrentDomain.BaseDirectory + "/Appli.ico", Application.StartupPath + "/Appli.ico");
			appli.passLogin = "admin";
			// NewBot saves under the same "admin" name, so the window and later loads see the bots
			// the tests add.
			appli.mb.loadConfiguration("admin");
		}

		public void Dispose()
		{
			if (f != null) f.Dispose();
			foreach (Bot b in bots)
			{
				b.autoReconnect = false;
				b.disconnect();
				// The bot may already be gone: DeletingABot... removes gonebot through the window,
				// and deleting it again is skipped.
				if (Ui.Bot(appli.mb, b.Name) != null) appli.mb.deleteBot(b.Name);
				// File.Delete does not throw for a missing file, so bots that never wrote a log
				// need no check.
				File.Delete(Log(b.Name));
			}
			server.Stop();
		}

		/// <summary>A contact signed in by hand, who hands back the first message it gets.</summary>
		TcpClient Alice(out StreamWriter w, out StreamReader r)
		{
			// With ReceiveTimeout at 10000 ms, a ReadLine in FirstMessage that gets nothing fails
			// with an IOException instead of hanging the test.
			TcpClient alice = new TcpClient("localhost", server.Port) { ReceiveTimeout = 10000 };
			w = new StreamWriter(alice.GetStream()) { AutoFlush = true };
			r = new StreamReader(alice.GetStream());
			w.WriteLine("LOGIN alice@localhost alice");
			// Alice is set online so that Online can see her in the bot's forward list.
			w.WriteLine("STATUS NLN");
			return alice;
		}

		static string FirstMessage(StreamReader r)
		{
			string line;
			// Lines that are not messages are skipped; if the stream ends first, null is returned
			// and the test's Assert.Equal fails on it.
			while ((line = r.ReadLine()) != null && !line.StartsWith("MSG ")) { }
			return line;
		}

		static bool Online(Bot b, string mail)
		{
			// Both the entry and its Online status are required; the contact may be listed before
			// its status arrives.
			return Until(() => b.forwardList.ContainsKey(mail) && ((ImsnBotPlugin.MSNContact)b.forwardList[mail]).Status == ImsnBotPlugin.contactStatus.Online);
		}

		/// <summary>A saved bot on the account bot@localhost (or another), as the wizard leaves it.</summary>
		Bot NewBot(string name, string mail = "bot@localhost", string password = "botpass")
		{
			appli.mb.addBot();
			// The bot just added is the last one in the registry.
			Bot b = appli.mb.getLastBot();
			b.Name = name;
			b.setOwner(mail, password);
			b.setConnection("localhost", server.Port);
			b.setPlugin("defaultPlugin");
			b.modifyDisplayName(name);
			b.webProxyHost = b.webProxyUsername = b.webProxyPassword = "";
			b.proxyHost = b.proxyUsername = b.proxyPassword = "";
			appli.mb.saveConfiguration("admin");
			// The bot is recorded before any test step can fail, so Dispose always cleans it up.
			bots.Add(b);
			return b;
		}

		frmPrincipale Window()
		{
			f = new frmPrincipale();
			f.Show();
			return f;
		}

		void Select(string bot, int child)
		{
			// Only top-level nodes are matched by text; child -1 selects the bot's own node, any
			// other value one of its seven category nodes. Setting SelectedNode is what makes the
			// window react, as a click in the tree would; an unknown bot name selects nothing.
			foreach (TreeNode n in Ui.Find<TreeView>(f, "tvBots").Nodes)
				if (n.Text == bot)
					Ui.Find<TreeView>(f, "tvBots").SelectedNode = child < 0 ? n : n.Nodes[child];
		}

		/// <summary>Clicks a link or menu item through its handler.</summary>
		void Click(string handler)
		{
			// A misspelt handler name makes GetMethod return null and the call fail with a
			// NullReferenceException; an exception inside the handler comes out wrapped in a
			// TargetInvocationException.
			typeof(frmPrincipale).GetMethod(handler, BindingFlags.NonPublic | BindingFlags.Instance).Invoke(f, new object[] { null, EventArgs.Empty });
		}

		T Field<T>(string name)
		{
			return (T)typeof(frmPrincipale).GetField(name, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(f);
		}

		/// <summary>Clicks a link whose handler asks Yes or No, and answers Yes.</summary>
		void ClickYes(string handler)
		{
			Ui.WithDialog(box =>
			{
				foreach (Control c in box.Controls)
					if (c is Button && c.Text.Replace("&", "") == "Yes") ((Button)c).PerformClick();
			}, () => Click(handler));
		}

		/// <summary>Clicks a link that asks for a text in an input box, and types it.</summary>
		void ClickAndType(string handler, string text)
		{
			Ui.WithDialog(box =>
			{
				Ui.Find<TextBox>(box, "txtInput").Text = text;
				Ui.Find<Button>(box, "btnOK").PerformClick();
			}, () => Click(handler));
		}

		static string Log(string bot)
		{
			// The name is lowercased, so the bot "Log Bot" writes logs/log bot.log.
			return Application.StartupPath + "/logs/" + bot.ToLower() + ".log";
		}

		static string[] LogLines(string bot)
		{
			// A log not yet written gives no lines instead of an exception, so Until can keep
			// polling for it.
			return File.Exists(Log(bot)) ? File.ReadAllLines(Log(bot)) : new string[0];
		}

		static bool Until(Func<bool> condition)
		{
			// The condition is checked before each wait, so Until returns at once when it already
			// holds; otherwise it waits 50 ms steps and returns false on the first failed check
			// after ten seconds. DoEvents lets the window's queued work run on this thread between
			// checks.
			for (DateTime limit = DateTime.Now.AddSeconds(10); !condition(); Thread.Sleep(50))
			{
				if (DateTime.Now > limit) return false;
				Application.DoEvents();
			}
			return true;
		}

		Bot Connected(string name)
		{
			Bot b = NewBot(name);
			Window();
			Select(name, -1);
			Click("llConnecterBot_LinkClicked");
			// the plug-in hears of the connection last
			Assert.True(Until(() => ((ImsnBotPlugin)b.getPluginUserControl()).isBotConnected));
			return b;
		}

		string[] Emails()
		{
			List<string> mails = new List<string>();
			// Column 1 holds the address; sorting makes the comparison independent of the list's
			// order.
			foreach (ListViewItem i in Field<MyListView>("lvContacts").Items)
				mails.Add(i.SubItems[1].Text);
			mails.Sort();
			return mails.ToArray();
		}

		[Fact]
		public void TreeHasSevenCategoriesPerBotAndAClickChangesTaskPanelAndView()
		{
			NewBot("treeone");
			NewBot("treetwo");
			Window();
			TreeView tv = Ui.Find<TreeView>(f, "tvBots");
			foreach (TreeNode n in tv.Nodes)
				Assert.Equal(7, n.Nodes.Count);
			// The tree's last node names a bot in the registry.
			Assert.NotNull(Ui.Bot(appli.mb, tv.Nodes[tv.Nodes.Count - 1].Text));
			MyTaskPanel tasks = Field<MyTaskPanel>("xpTaskPanel");
			Panel right = Field<Panel>("panelDroit");

			Select("treetwo", -1);
			// Selecting the bot node shows the bot panel and puts the bot's name in task box 2;
			// category 6 shows the logs and adds task box 9, which category 0 removes again.
			Assert.True(right.Controls.Contains(Field<ucBot>("ucB")));
			Assert.Equal("treetwo", ((XPTaskBox)tasks.taskBoxList[2]).HeaderText);
			Select("treetwo", 6);
			Assert.True(right.Controls.Contains(Field<MyListView>("lvLogs")));
			Assert.True(tasks.Controls.Contains((Control)tasks.taskBoxList[9]));
			Select("treetwo", 0);
			Assert.True(right.Controls.Contains(Field<ucConnexion>("ucCon")));
			Assert.False(tasks.Controls.Contains((Control)tasks.taskBoxList[9]));
		}

		[Fact]
		public void DeletingABotAfterConfirmationRemovesItsSettingsAndOnlyItsLog()
		{
			NewBot("keptbot");
			NewBot("gonebot");
			// Both bots get a log, so the test shows that only the deleted bot's file goes.
			File.WriteAllText(Log("keptbot"), "");
			File.WriteAllText(Log("gonebot"), "");
			Window();
			Select("gonebot", -1);
			ClickYes("llSupprimerBot_LinkClicked");

			Assert.False(File.Exists(Log("gonebot")));
			Assert.True(File.Exists(Log("keptbot")));
			// The saved configuration is loaded again before the registry is checked.
			Ui.Start().mb.loadConfiguration("admin");
			Assert.Null(Ui.Bot(appli.mb, "gonebot"));
			Assert.NotNull(Ui.Bot(appli.mb, "keptbot"));
		}

		[Fact]
		public void ConnectAndDisconnectShowInTheBotPanelAndAreLoggedOnce()
		{
			// Expected label texts come from ucBot's resources, so the test holds in any culture.
			System.Resources.ResourceManager res = new System.Resources.ResourceManager(typeof(ucBot));
			Bot b = Connected("linkbot");
			Label state = Ui.Find<Label>(Field<ucBot>("ucB"), "lblState");
			Assert.True(Until(() => state.Text == res.GetString("lblStateCo.Text")));
			Assert.True(Until(() => Array.Exists(LogLines("linkbot"), l => l.Contains("\tConnection successful\t0"))));

			Click("llDeconnecterBots_LinkClicked");
			Assert.True(Until(() => state.Text == res.GetString("lblStateDeco.Text")));
			Assert.False(b.IsConnected);
			// The pause gives a second "Disconnected" line time to appear before exactly one is
			// required.
			Thread.Sleep(500);
			Assert.Single(Array.FindAll(LogLines("linkbot"), l => l.Contains("\tDisconnected\t0")));
		}

		[Fact]
		public void ContactMessageIsLoggedAndAnsweredByTheAnswerMachine()
		{
			Bot b = Connected("answerbot");
			UserControl plugin = b.getPluginUserControl();
			((CheckBox)plugin.Controls.Find("chk_enabled", true)[0]).Checked = true;
			plugin.Controls.Find("txt_text2send", true)[0].Text = "I am away";
			StreamWriter w;
			StreamReader r;
			using (Alice(out w, out r))
			{
				Assert.True(Online(b, "alice@localhost"));
				// The tab inside "hello\tbot" reaches the log as a space: "Message received from
				// Alice: hello bot".
				w.WriteLine("MSG bot@localhost hello\tbot");
				Assert.True(Until(() => Array.Exists(LogLines("answerbot"), l => l.Contains("\tMessage received from Alice: hello bot\t0"))));
				Assert.Equal("MSG bot@localhost I am away", FirstMessage(r));
			}
		}

		[Fact]
		public void LogsNodeListsTheLogAndClearsIt()
		{
			// named as the wizard names it; the registry gives it back as "log bot"
			NewBot("Log Bot");
			// a line cut short is passed over
			File.WriteAllLines(Log("log bot"), new[] { "12/15/2026\t10:00:00\tConnection successful\t0", "12/15/2026\t10:00:30", "12/15/2026\t10:01:00\tAuthentication error\t2" });
			Window();
			Select("Log Bot", 6);
			MyListView logs = Field<MyListView>("lvLogs");
			Assert.Equal(2, logs.Items.Count);
			Assert.Equal("10:01:00", logs.Items[1].SubItems[1].Text);
			Assert.Equal("Authentication error", logs.Items[1].SubItems[2].Text);
			Assert.Equal(2, logs.Items[1].ImageIndex);
			Click("llEffacerLogs_LinkClicked");
			Assert.Empty(logs.Items);
			Assert.False(File.Exists(Log("log bot")));
		}

		[Fact]
		public void ContactListsShowTheServersContactsOrAskToConnect()
		{
			NewBot("offbot");
			Window();
			string caption = null;
			// For a bot that is not connected, the contacts node opens a box captioned "MSNbot",
			// which is closed here; the window is then disposed because Connected opens another.
			Ui.WithDialog(box => { caption = box.Text; box.Close(); }, () => Select("offbot", 1));
			Assert.Equal("MSNbot", caption);
			f.Dispose();

			Connected("listbot");
			MyListView contacts = Field<MyListView>("lvContacts");
			Select("listbot", 1);
			// Categories 1 to 4 list different sets of the server's contacts; in category 3,
			// column 3 holds the group, "Friends" or "Work".
			Assert.Equal(new[] { "alice@localhost", "bob@localhost" }, Emails());
			Assert.True(Field<Panel>("panelDroit").Controls.Contains(contacts));
			Select("listbot", 2);
			Assert.Equal(new[] { "carol@localhost" }, Emails());
			Select("listbot", 3);
			Assert.Equal(new[] { "alice@localhost", "bob@localhost" }, Emails());
			Assert.Contains(contacts.Items[0].SubItems[3].Text, new[] { "Friends", "Work" });
			Select("listbot", 4);
			Assert.Equal(new[] { "alice@localhost", "bob@localhost", "carol@localhost" }, Emails());

			// The menu handlers switch the contact list to tiles, turn groups on, then turn them
			// off again by sorting by name.
			Click("miTiled_Click");
			Assert.Equal(ExtendedView.Tile, contacts.View);
			Click("miGroup_Click");
			Assert.True(contacts.ShowGroups);
			Click("miName_Click");
			Assert.False(contacts.ShowGroups);
		}

		[Fact]
		public void ContactActionsReachTheServer()
		{
			Bot b = Connected("actionbot");
			Select("actionbot", 3);
			ClickAndType("llAjouterContact_LinkClicked", "dave@localhost");
			Assert.True(Until(() => b.forwardList.ContainsKey("dave@localhost") && b.allowedList.ContainsKey("dave@localhost")));

			// The contact is chosen through the mediator instead of a click in the list.
			Field<Mediator>("mediator").selectedContact = "dave@localhost";
			Click("llBloquerContactF_LinkClicked");
			Assert.True(Until(() => b.blockedList.ContainsKey("dave@localhost")));
			Click("llDebloquerContact_LinkClicked");
			Assert.True(Until(() => !b.blockedList.ContainsKey("dave@localhost") && b.allowedList.ContainsKey("dave@localhost")));
			ClickYes("llSupprimerContactF_LinkClicked");
			Assert.True(Until(() => !b.forwardList.ContainsKey("dave@localhost")));

			StreamWriter w;
			StreamReader r;
			using (Alice(out w, out r))
			{
				Assert.True(Online(b, "alice@localhost"));
				Field<Mediator>("mediator").selectedContact = "alice@localhost";
				ClickAndType("llEnvoyerMessage_LinkClicked", "hi alice");
				Assert.Equal("MSG bot@localhost hi alice", FirstMessage(r));
			}
		}

		[Fact]
		public void PluginsNodeShowsThePluginAndAChangeIsSaved()
		{
			Bot b = NewBot("plugbot");
			// The saved plugin name does not match a plugin, yet the panel still shows a plugin
			// with its author and version, while task box 7 shows the saved name.
			b.setPlugin("noSuchPlugin");
			appli.mb.saveConfiguration("admin");
			Window();
			Select("plugbot", 5);
			Assert.Equal("Jean Dupont", Field<Label>("lblAuteur").Text);
			Assert.Equal("v1.0", Field<Label>("lblVersion").Text);
			Assert.True(Field<Panel>("panelDroit").Controls.Contains(b.getPluginUserControl()));
			Assert.Equal("noSuchPlugin", ((XPTaskBox)Field<MyTaskPanel>("xpTaskPanel").taskBoxList[7]).HeaderText);
			Ui.WithDialog(box => Ui.Find<Button>(box, "btnOK").PerformClick(), () => Click("llChangerPlugin_LinkClicked"));
			// Confirming the change dialog stores "defaultPlugin" as ActivePlugin under the bot's
			// key in the current user's registry.
			Assert.Equal("defaultPlugin", Microsoft.Win32.Registry.CurrentUser.OpenSubKey(@"Software\Lanlavia Technology\bots\plugbot").GetValue("ActivePlugin"));
		}

		[Fact]
		public void AboutOpensItsWindowAndTheHelpFileShipsBesideTheProgram()
		{
			NewBot("aboutbot");
			Window();
			Form about = null;
			Ui.WithDialog(box => { about = box; box.Close(); }, () => Click("menuAPropos_Click"));
			Assert.IsType<frmAPropos>(about);
			// The help file is only checked in the output folder; no window opens for it.
			Assert.True(File.Exists(AppDomain.CurrentDomain.BaseDirectory + "/SDK/documentation.chm"));
		}

		[Fact]
		public void ClosingOnlyHidesAndTheTrayMenuOpensAndMinimizes()
		{
			NewBot("traybot");
			Window();
			ContextMenu tray = Field<NotifyIcon>("notifyIcon").ContextMenu;
			f.Close();
			// Closing hides the window without disposing it.
			Assert.False(f.Visible);
			Assert.False(f.IsDisposed);
			Click("cmNotify_Popup");
			// The tray menu's items are set when it pops up: with the window hidden only item 0 is
			// checked, enabled; once shown, item 1 is enabled and item 0 disabled, and item 1's
			// handler hides the window again.
			Assert.True(tray.MenuItems[0].Enabled);
			Click("menuOpen_Click");
			Assert.True(f.Visible);
			Click("cmNotify_Popup");
			Assert.True(tray.MenuItems[1].Enabled);
			Assert.False(tray.MenuItems[0].Enabled);
			Click("menuMinimize_Click");
			Assert.False(f.Visible);
		}
	}
}
