/*
 * Drives the login window, the add-bot wizard, the administrator panels and the input boxes
 * through Ui's helpers, then checks what each one saved by calling Ui.Start again and reloading
 * the configuration. Tests that add a bot delete it at the end, and the administrator change is
 * undone and saved, so the registry keeps the admin/admin login the other tests use.
 */
using System.Windows.Forms;
using MSNBotUI;
using SteepValley.Windows.Forms;
using Xunit;

namespace MSNBotUI.Tests
{
	public class UiTests
	{
		[Fact]
		public void LoginTakesTheFirstAdministratorAndRefusesAWrongPassword()
		{
			StartUp appli = Ui.Start();
			// Cleared first so a refused login can be seen to leave it unset.
			appli.passLogin = null;
			Assert.False(Ui.Login("admin", "wrong"));
			Assert.Null(appli.passLogin);
			Assert.True(Ui.Login("admin", "admin"));
			Assert.Equal("admin", appli.passLogin);
		}

		[Fact]
		public void WizardAddsASavedBotAndACancelledWizardLeavesNone()
		{
			StartUp appli = Ui.Start();
			appli.passLogin = "admin";
			appli.mb.loadConfiguration("admin");
			string caption = null;
			// A wizard closed after its first step must leave no half-built bot behind.
			Ui.WithDialog(f =>
			{
				Ui.Find<XPTextBox>(f, "txtMail").Text = "gone@example.com";
				Ui.Find<XPTextBox>(f, "txtPass").Text = "x";
				Ui.Find<Button>(f, "btnSuivant").PerformClick();
				f.Close();
			}, () => new frmAjoutBot().ShowDialog());
			Assert.Null(Ui.Bot(appli.mb, "#BotUnderConstruction#"));

			Ui.WithDialog(f =>
			{
				Ui.Find<XPTextBox>(f, "txtMail").Text = "wizard@example.com";
				Ui.Find<XPTextBox>(f, "txtPass").Text = "secret";
				Ui.Find<Button>(f, "btnSuivant").PerformClick();
				Ui.Find<XPTextBox>(f, "txtIP").Text = "127.0.0.1";
				// A port that is not a number is answered by a message box; its caption is kept
				// and checked once ShowDialog returns.
				Ui.Find<XPTextBox>(f, "txtPort").Text = "port";
				caption = Ui.ClickAndClose(f, "btnSuivant");
				Ui.Find<XPTextBox>(f, "txtPort").Text = "1863";
				Ui.Find<Button>(f, "btnSuivant").PerformClick();
				Ui.Find<XPTextBox>(f, "txtNom").Text = "wizardbot";
				Ui.Find<XPTextBox>(f, "txtNomAff").Text = "Wizard";
				Ui.Find<Button>(f, "btnSuivant").PerformClick();
				// with no plug-in to pick, finishing asks for one
				ListBox plugins = Ui.Find<ListBox>(f, "lstPlugins");
				plugins.Items.Clear();
				Assert.Equal("No plug-in", Ui.ClickAndClose(f, "btnTerminer"));
				plugins.Items.Add("defaultPlugin");
				plugins.SelectedIndex = 0;
				Ui.Find<Button>(f, "btnTerminer").PerformClick();
			}, () => new frmAjoutBot().ShowDialog());
			Assert.Equal("Invalid port", caption);
			Assert.True(appli.botAdded);

			// The next start reads the bot back, its password under the login's key.
			Ui.Start().mb.loadConfiguration("admin");
			msnbot.msnbotapp.msnbot.bot b = Ui.Bot(appli.mb, "wizardbot");
			// The owner password comes back as typed, so what was saved under the admin login
			// reads back under it.
			Assert.Equal("secret", b.ownerPassword);
			Assert.Equal(1863, b.botPort);
			Assert.Null(Ui.Bot(appli.mb, "#BotUnderConstruction#"));
			appli.mb.deleteBot("wizardbot");
		}

		[Fact]
		public void AStoredBotWithoutAWebProxyHostIsLoadedAndSavedAgain()
		{
			StartUp appli = Ui.Start();
			Ui.NewBot(appli, "older", 1863);
			// The stored web proxy host is removed so the bot is loaded without that value.
			using (Microsoft.Win32.RegistryKey k = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(@"Software\Lanlavia Technology\bots\older", true))
				k.DeleteValue("WebProxyHost");

			appli = Ui.Start();
			bool loaded = false;
			System.Exception error = null;
			// Both handlers are attached before loading, so a failure reported through fatalError
			// rather than thrown is still caught.
			appli.mb.configurationLoaded += () => loaded = true;
			appli.mb.fatalError += ex => error = ex;
			appli.mb.loadConfiguration("admin");
			appli.mb.saveConfiguration("admin");
			// The bot is deleted before the asserts, so a failed check leaves no stray bot behind.
			appli.mb.deleteBot("older");
			Assert.True(loaded);
			Assert.Null(error);
		}

		[Fact]
		public void AdministratorChangeIsTakenAtNextLoginAndBotPasswordsStillDecrypt()
		{
			StartUp appli = Ui.Start();
			appli.passLogin = "admin";
			appli.mb.loadConfiguration("admin");
			appli.mb.addBot();
			msnbot.msnbotapp.msnbot.bot b = appli.mb.getLastBot();
			b.Name = "keeper";
			b.setOwner("keeper@example.com", "botpass");
			b.setConnection("127.0.0.1", 1863);
			b.setPlugin("defaultPlugin");
			appli.mb.saveConfiguration(appli.passLogin);

			using (Form host = new Form())
			{
				ucNom nom = new ucNom();
				ucPass pass = new ucPass();
				host.Controls.Add(nom);
				host.Show();
				Ui.Find<XPTextBox>(nom, "txtNewNom").Text = "chef";
				// NotNull only shows that validating answered with a message box; ClickAndClose
				// closes it.
				Assert.NotNull(Ui.ClickAndClose(nom, "btnValider"));
				host.Controls.Remove(nom);
				host.Controls.Add(pass);
				Ui.Find<XPTextBox>(pass, "txtNewPass").Text = "nouveau";
				Assert.NotNull(Ui.ClickAndClose(pass, "btnValider"));
			}

			appli = Ui.Start();
			// After a fresh start the old name is refused and the new one accepted; the bot saved
			// under the old administrator still gives back its owner password.
			Assert.False(Ui.Login("admin", "admin"));
			Assert.True(Ui.Login("chef", "nouveau"));
			Assert.Equal("botpass", Ui.Bot(appli.mb, "keeper").ownerPassword);

			// Restores admin/admin and saves, since the other tests log in and load as admin.
			appli.mb.setAdminName("admin");
			appli.mb.setAdminPassword("admin");
			appli.mb.deleteBot("keeper");
			appli.mb.saveConfiguration("admin");
		}

		[Fact]
		public void InputBoxesHandBackWhatWasTypedOrPicked()
		{
			Ui.Start();
			InputBoxResult res = null;
			Ui.WithDialog(f =>
			{
				Ui.Find<TextBox>(f, "txtInput").Text = "hello";
				Ui.Find<Button>(f, "btnOK").PerformClick();
			}, () => res = InputBox.Show("Message:", "Send a message", null, "", null));
			Assert.True(res.OK);
			Assert.Equal("hello", res.Text);

			InputBoxPluginResult plugin = null;
			// Pressing OK without picking anything hands back "defaultPlugin".
			Ui.WithDialog(f => Ui.Find<Button>(f, "btnOK").PerformClick(),
				() => plugin = InputBoxPlugin.Show("Plug-ins", "Pick one:", "Change plug-in", null));
			Assert.True(plugin.OK);
			Assert.Equal("defaultPlugin", plugin.Text);
		}
	}
}
