/*
 * Checks two things drawn from resources: the connection panel's proxy picture differs for each
 * proxy type and for the proxy switched off, and three windows show the texts of the thread's UI
 * culture, which the second test restores whatever happens.
 */
using System.Collections;
using System.Drawing;
using System.Globalization;
using System.Threading;
using System.Windows.Forms;
using MSNBotUI;
using Xunit;

namespace MSNBotUI.Tests
{
	public class ResourcesTests
	{
		[Fact]
		public void ProxyPictureFollowsTheProxyType()
		{
			StartUp appli = Ui.Start();
			appli.mb.addBot();
			msnbot.msnbotapp.msnbot.bot b = appli.mb.getLastBot();
			b.Name = "picturebot";
			// as the wizard's last step leaves a new bot
			b.proxyHost = "";
			b.webProxyHost = "";
			using (frmPrincipale f = new frmPrincipale())
			{
				f.Show();
				TreeView tv = Ui.Find<TreeView>(f, "tvBots");
				tv.SelectedNode = tv.Nodes[0].Nodes[0];
				ucConnexion uc = Ui.Find<ucConnexion>(f, "ucConnexion");
				PictureBox picture = Ui.Find<PictureBox>(uc, "pictureBox");
				ComboBox type = Ui.Find<ComboBox>(uc, "comboProxyType");
				CheckBox proxy = Ui.Find<CheckBox>(uc, "cbProxyEnable");
				ArrayList seen = new ArrayList();
				// The proxy is switched on first so each type chosen below shows its own picture;
				// switching it off afterwards adds the direct picture.
				proxy.Checked = true;
				for (int i = 0; i < type.Items.Count; i++)
				{
					type.SelectedIndex = i;
					seen.Add(Centre(picture));
				}
				proxy.Checked = false;
				seen.Add(Centre(picture));
				// direct, HTTP, SOCKS4, SOCKS5 and the two SOCKS-and-HTTP pictures, each its own
				for (int i = 0; i < seen.Count; i++)
					Assert.Equal(i, seen.IndexOf(seen[i]));
				// Five types plus the proxy-off picture give six, so a combo holding another
				// number of types fails here too.
				Assert.Equal(6, seen.Count);
			}
		}

		/// <summary>
		/// The centre pixel stands for the whole picture: two images are told apart only when their
		/// centres differ in colour.
		/// </summary>
		static Color Centre(PictureBox p)
		{
			Bitmap b = (Bitmap)p.Image;
			return b.GetPixel(b.Width / 2, b.Height / 2);
		}

		[Fact]
		public void WindowsShowTheTextsOfTheSavedLanguage()
		{
			Ui.Start();
			CultureInfo before = Thread.CurrentThread.CurrentUICulture;
			string[][] cases = {
				new[] { "fr-FR", "Compte administrateur", "Langue", "Utiliser un proxy" },
				new[] { "es-ES", "Cuenta de administrador", "Idioma", "Usar un proxy" },
				new[] { "en-GB", "Administrator account", "Language", "Use a proxy" } };
			try
			{
				foreach (string[] c in cases)
				{
					// Each window is built after the culture is set, so the texts it shows are
					// those of that culture.
					Thread.CurrentThread.CurrentUICulture = new CultureInfo(c[0]);
					using (frmComptes comptes = new frmComptes())
						Assert.Equal(c[1], comptes.Text);
					using (frmLangue langue = new frmLangue())
						Assert.Equal(c[2], langue.Text);
					using (ucConnexion uc = new ucConnexion())
						Assert.Equal(c[3], Ui.Find<CheckBox>(uc, "cbProxyEnable").Text);
				}
			}
			finally
			{
				Thread.CurrentThread.CurrentUICulture = before;
			}
		}
	}
}
