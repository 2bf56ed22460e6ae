using System;
using System.Drawing;
using System.Collections;
using System.Windows.Forms;
using System.IO;
using System.Resources;
using Microsoft.VisualBasic;
using SteepValley.Windows.Forms.ThemedControls;
using msnbot;
using msnbot.msnbotapp;
using msnbotplugin;
using msnbotplugin.msnbotapp;

namespace MSNBotUI
{
	/// <summary>
	/// Fenetre principale de l'application.
	/// </summary>
	public partial class frmPrincipale : System.Windows.Forms.Form
	{
		/// <summary>
		/// Rempli l'ArrayList contenant la liste des bots configurés
		/// </summary>
		private void InitializeBots()
		{
			IEnumerator myEnumerator = appli.mb.botEnumerator;
			
			// Reset places the enumerator before the first bot, in case botEnumerator hands back
			// an enumerator that was used earlier.
			myEnumerator.Reset();
			
			while(myEnumerator.MoveNext())
			{
				msnbot.msnbotapp.msnbot.bot currentBot = (msnbot.msnbotapp.msnbot.bot)myEnumerator.Current;
				
				// Handlers are attached once per bot here, and for new bots in
				// llAjouterBot_LinkClicked. Attaching them twice would log every event twice.
				addBotHandlers(currentBot);
			}
		}
		
		/// <summary>
		/// Remplissage du treeview
		/// </summary>
		private void InitializeTreeView()
		{
			IEnumerator monEnum;
			msnbot.msnbotapp.msnbot.bot currentBot;
			
			tvBots.BeginUpdate();
			// The node list is cleared first, so counter i always matches the index of the bot
			// node just added.
			tvBots.Nodes.Clear(); //Vide le contenu du treeView
			
			monEnum = appli.mb.botEnumerator;
			monEnum.Reset();
			
			int i = 0;
			while(monEnum.MoveNext()) //On parcourt la collection de bots
			{
				currentBot = (msnbot.msnbotapp.msnbot.bot)monEnum.Current;
				tvBots.Nodes.Add(new TreeNode(currentBot.Name, 0, 0)); //On ajoute le bot courant dans la TreeView
				
				// The seven category nodes have fixed positions 0..6, and each uses its own
				// position as its image index. tvBots_AfterSelect passes e.Node.Index to the
				// mediator, so this order decides which category a click means.
				tvBots.Nodes[i].Nodes.Add(new TreeNode(resources.GetString("tv.Node1"), 1, 1));
				tvBots.Nodes[i].Nodes.Add(new TreeNode(resources.GetString("tv.Node2"), 2, 2));
				tvBots.Nodes[i].Nodes.Add(new TreeNode(resources.GetString("tv.Node3"), 3, 3));
				tvBots.Nodes[i].Nodes.Add(new TreeNode(resources.GetString("tv.Node4"), 4, 4));
				tvBots.Nodes[i].Nodes.Add(new TreeNode(resources.GetString("tv.Node5"), 5, 5));
				tvBots.Nodes[i].Nodes.Add(new TreeNode(resources.GetString("tv.Node6"), 6, 6));
				tvBots.Nodes[i].Nodes.Add(new TreeNode(resources.GetString("tv.Node7"), 7, 7));
				i++;
			}
			
			appli.mb.botEnumerator.Reset();
			// The enumerator is rewound only to test whether any bot exists, so that Nodes[0] is
			// not indexed on an empty tree. Setting SelectedNode raises AfterSelect.
			if(appli.mb.botEnumerator.MoveNext()) //S'il y a au moins 1 bot dans la liste
			{  
				tvBots.SelectedNode = tvBots.Nodes[0];
			}
			
			tvBots.EndUpdate();
			tvBots.Refresh();
		}
		
		/// <summary>
		/// Initialise les icones et evenement handler de la listView
		/// </summary>
		private void InitializeListViewContacts()
		{
			lvContacts = new MyListView();
			
			//configuration de la liste
			lvContacts.View = SteepValley.Windows.Forms.ExtendedView.Details;
			lvContacts.ContextMenu = cmListView;
			lvContacts.SmallImageList = smImg;
			lvContacts.LargeImageList = lrgImg;
			
			lvContacts.BeginUpdate();
			lvContacts.Columns.Add(resources.GetString("lvContacts.Col1"),120,System.Windows.Forms.HorizontalAlignment.Left); //Display Name
			lvContacts.Columns.Add(resources.GetString("lvContacts.Col2"),120,System.Windows.Forms.HorizontalAlignment.Left); //E-Mail
			lvContacts.Columns.Add(resources.GetString("lvContacts.Col3"),55,System.Windows.Forms.HorizontalAlignment.Left); //Status
			lvContacts.Columns.Add(resources.GetString("lvContacts.Col4"),70,System.Windows.Forms.HorizontalAlignment.Left); //FL
			lvContacts.Columns.Add(resources.GetString("lvContacts.Col5"),70,System.Windows.Forms.HorizontalAlignment.Left); //AL
			lvContacts.Columns.Add(resources.GetString("lvContacts.Col6"),65,System.Windows.Forms.HorizontalAlignment.Left); //BL
			lvContacts.Columns.Add(resources.GetString("lvContacts.Col7"),65,System.Windows.Forms.HorizontalAlignment.Left); //RL
			lvContacts.Columns.Add(resources.GetString("lvContacts.Col8"),70,System.Windows.Forms.HorizontalAlignment.Left); //Group
			
			lvContacts.Sort();
			lvContacts.EndUpdate();
			
			lvContacts.SelectedIndexChanged += new System.EventHandler(this.lvContacts_SelectedIndexChanged);
		}
		
		/// <summary>
		/// Initialise la listView pour les logs
		/// </summary>
		private void InitializeListViewLogs()
		{
			lvLogs = new MyListView();
			
			//configuration de la liste
			lvLogs.View = SteepValley.Windows.Forms.ExtendedView.Details;
			lvLogs.SmallImageList = lvLogsImg;
			lvLogs.LargeImageList = lvLogsImg;
			lvLogs.AllowColumnReorder = true;
			lvLogs.FullRowSelect = true;
			
			lvLogs.BeginUpdate();
			lvLogs.Columns.Add(resources.GetString("lvLogs.Col1"),90,System.Windows.Forms.HorizontalAlignment.Left);
			lvLogs.Columns.Add(resources.GetString("lvLogs.Col2"),70,System.Windows.Forms.HorizontalAlignment.Left);
			lvLogs.Columns.Add(resources.GetString("lvLogs.Col3"),200,System.Windows.Forms.HorizontalAlignment.Left);
			
			lvLogs.Sort();
			lvLogs.EndUpdate();
		}
		
		/// <summary>
		/// Remplit une ArrayList contenant les composants xpTaskBox du xpTaskPanel
		/// </summary>
		private void InitializeTaskPanel()
		{
			lstTaskBox = new ArrayList();
			lstTaskBox.Add(taskBoxComptes1);
			lstTaskBox.Add(taskBoxComptes2);
			lstTaskBox.Add(taskBoxBot);
			lstTaskBox.Add(taskBoxContactsF1);
			lstTaskBox.Add(taskBoxContactsF2);
			lstTaskBox.Add(taskBoxContactsB);
			lstTaskBox.Add(taskBoxContactsA);
			lstTaskBox.Add(taskBoxPlugin1);
			lstTaskBox.Add(taskBoxPlugin2);
			lstTaskBox.Add(taskBoxLogs);
			this.xpTaskPanel.taskBoxList = lstTaskBox;
		}
		
		/// <summary>
		/// Ouvre l'application (agrandie)
		/// </summary>
		private void menuOpen_Click(object sender, System.EventArgs e)
		{
			this.WindowState = FormWindowState.Maximized;
			this.Show();
		}
		
		/// <summary>
		/// Minimise l'application
		/// </summary>
		private void menuMinimize_Click(object sender, System.EventArgs e)
		{
			this.WindowState = FormWindowState.Minimized;
			this.Close();
		}
		
		/// <summary>
		/// Quitte l'application
		/// </summary>
		private void menuQuit_Click(object sender, System.EventArgs e)
		{
			quitAll();
		}
		
		/// <summary>
		/// Evenement popup du menu contextuel de la notifcationArea
		/// </summary>
		private void cmNotify_Popup(object sender, System.EventArgs e)
		{
			// A shown window that is not minimized counts as open (Mono reads a maximized window
			// back as Normal). A hidden or minimized one offers Open.
			if(this.Visible && this.WindowState != FormWindowState.Minimized)
			{
				cmNotify.MenuItems[0].Enabled = false; //Ouvrir
				cmNotify.MenuItems[1].Enabled = true; //Reduire
			}
			else
			{
				cmNotify.MenuItems[1].Enabled = false; //Reduire
				cmNotify.MenuItems[0].Enabled = true; //Ouvrir
			}
		}
		
		#region evenement du menu contextuel de la listView
		private void miSmallIcons_Click(object sender, System.EventArgs e)
		{
			// This removes the bold style set for tile view on column 0.
			lvContacts.ResetColumnStyle(0);
			lvContacts.View = SteepValley.Windows.Forms.ExtendedView.SmallIcon;
		}
		
		private void miLargeIcons_Click(object sender, System.EventArgs e)
		{
			lvContacts.ResetColumnStyle(0);
			lvContacts.View = SteepValley.Windows.Forms.ExtendedView.Icon;
		}

		private void miList_Click(object sender, System.EventArgs e)
		{
			lvContacts.ResetColumnStyle(0);
			lvContacts.View = SteepValley.Windows.Forms.ExtendedView.List;
		}
		
		private void miDetails_Click(object sender, System.EventArgs e)
		{
			lvContacts.ResetColumnStyle(0);
			lvContacts.View = SteepValley.Windows.Forms.ExtendedView.Details;
		}

		private void miTiled_Click(object sender, System.EventArgs e)
		{
			// In tile view the E-Mail and Status columns appear under the name, and the name is
			// shown in bold.
			lvContacts.TileColumns = new Int32[2]{1, 2};
			lvContacts.SetColumnStyle(0, new Font(lvContacts.Font, FontStyle.Bold), lvContacts.ForeColor, lvContacts.BackColor);
			lvContacts.View = SteepValley.Windows.Forms.ExtendedView.Tile;
		}
		
		private void miName_Click(object sender, System.EventArgs e)
		{
			lvContacts.ShowGroups = false;
			lvContacts.Sort();
			lvContacts.Refresh();
		}

		private void miStatus_Click(object sender, System.EventArgs e)
		{
			lvContacts.ShowGroups = true;
			// Column 2 is Status.
			lvContacts.AutoGroupByColumn(2);
			lvContacts.Refresh(); //Affiche bien les headers des groupes!
		}

		private void miGroup_Click(object sender, System.EventArgs e)
		{
			lvContacts.ShowGroups = true;
			lvContacts.AutoGroupByColumn(3);
			lvContacts.Refresh(); //Affiche bien les headers des groupes!
		}
		#endregion
		
		#region evenement de la partie 'comptes' du xpTaskPanel
		/// <summary>
		/// Evenement click de la taskbox "Add bot"
		/// </summary>
		private void llAjouterBot_LinkClicked(object sender, System.EventArgs e)
		{
			// The flag is cleared before the dialog opens, so a true value left from an earlier
			// add is not taken as a new bot.
			appli.botAdded = false;
			
			frm = new frmAjoutBot();
			frm.ShowDialog(this);
			
			if(appli.botAdded)
			{
				// The new bot gets its handlers before the tree is rebuilt, so no event from it is
				// missed once it can be selected.
				addBotHandlers(appli.mb.getLastBot());
				InitializeTreeView();
			}
		}

		/// <summary>
		/// Evenement click de la taskbox "Connect bots"
		/// </summary>
		private void llConnecterBots_LinkClicked(object sender, System.EventArgs e)
		{
			IEnumerator myEnumerator = appli.mb.botEnumerator;
			
			myEnumerator.Reset();
			
			while(myEnumerator.MoveNext())
			{
				msnbot.msnbotapp.msnbot.bot currentBot = (msnbot.msnbotapp.msnbot.bot)myEnumerator.Current;
				if(!currentBot.IsConnected)
				{
					currentBot.connect();
				}
			}
		}

		/// <summary>
		/// Evenement click de la taskbox "Disconnect bots"
		/// </summary>
		private void llDeconnecterBots_LinkClicked(object sender, System.EventArgs e)
		{
			IEnumerator myEnumerator = appli.mb.botEnumerator;
			
			myEnumerator.Reset();
			
			while(myEnumerator.MoveNext())
			{
				msnbot.msnbotapp.msnbot.bot currentBot = (msnbot.msnbotapp.msnbot.bot)myEnumerator.Current;
				if(currentBot.IsConnected)
				{
					currentBot.disconnect();
				}
			}
		}
		#endregion
		
		#region evenement de la partie 'bot' du xpTaskPanel
		/// <summary>
		/// Evenement click de la taskbox "Connect the bot"
		/// </summary>
		private void llConnecterBot_LinkClicked(object sender, System.EventArgs e)
		{
			if(!mediator.selectedBot.IsConnected)
			{
				mediator.selectedBot.connect();
			}
		}
		
		/// <summary>
		/// Evenement click de la taskbox "Disconnect the bot"
		/// </summary>
		private void llDeconnecterBot_LinkClicked(object sender, System.EventArgs e)
		{
			if(mediator.selectedBot.IsConnected)
			{
				mediator.selectedBot.disconnect();
			}
		}

		/// <summary>
		/// Evenement click de la taskbox "Delete the bot"
		/// </summary>
		private void llSupprimerBot_LinkClicked(object sender, System.EventArgs e)
		{
			DialogResult res = MessageBox.Show(resources.GetString("msgBoxDelAccount.Text"),resources.GetString("msgBoxWarning.Title"),MessageBoxButtons.YesNo,MessageBoxIcon.Warning);
			
			if(res == DialogResult.Yes)
			{
				// A connected bot is disconnected before it is removed, so its disconnection is
				// done while the bot is still in the collection.
				if(mediator.selectedBot.IsConnected)
				{
					mediator.selectedBot.disconnect();
				}
				
				appli.mb.deleteBot(mediator.selectedBot.Name); //suppresion du bot
				// The log file is removed before the tree is rebuilt: selecting its first node
				// makes another bot mediator.selectedBot.
				File.Delete(Application.StartupPath + "\\logs\\" + mediator.selectedBot.Name.ToLower() + ".log"); //suppression du fichier log associe au bot
				InitializeTreeView(); //actualisation de l'arbre
				
				appli.mb.botEnumerator.Reset();
				// After deletion, the first remaining bot is selected, which raises AfterSelect
				// and rebuilds the panel. With no bot left, only task box 0 is shown.
				if(appli.mb.botEnumerator.MoveNext()) //S'il y a au moins 1 bot dans la liste
				{
					tvBots.SelectedNode = tvBots.Nodes[0]; //selectionne le premier node du treeView
				}
				else //sinon ... on recharge simplement le xpTaskPanel
				{
					int[] arrayShow = new int[1] {0};
					this.xpTaskPanel.modify(arrayShow);
					this.xpTaskPanel.Refresh();
				}
			}
		}
		#endregion
		
		#region evenement de la partie 'contactF' du xpTaskPanel
		/// <summary>
		/// Evenement click de la taskbox "Delete this contact"   --------  concerne les node du FL
		/// </summary>
		private void llSupprimerContactF_LinkClicked(object sender, System.EventArgs e)
		{
			DialogResult res = MessageBox.Show(resources.GetString("msgBoxDelContact.Text"),resources.GetString("msgBoxWarning.Title"),MessageBoxButtons.YesNo,MessageBoxIcon.Warning);
			
			if(res == DialogResult.Yes)
			{
				mediator.selectedBot.removeContact(mediator.selectedContact);
			}
			
			// The list is refreshed whether or not deletion was confirmed.
			mediator.tvClicked(mediator.selectedBot, mediator.selectedNode, false); //ici on reclique sur le node de la tv du bot courant pour réafficher la liste de ses contacts...
		}
		#endregion
		
		#region evenement de la partie 'contactA' du xpTaskPanel
		/// <summary>
		/// Evenement click de la taskbox "Delete this contact"   --------  concerne les node du AL
		/// </summary>
		private void llSupprimerContactA_LinkClicked(object sender, System.EventArgs e)
		{
			DialogResult res = MessageBox.Show(resources.GetString("msgBoxDelContact.Text"),resources.GetString("msgBoxWarning.Title"),MessageBoxButtons.YesNo,MessageBoxIcon.Warning);
			
			if(res == DialogResult.Yes)
			{
				mediator.selectedBot.removeContactFromList(mediator.selectedContact, msnbotplugin.msnbotapp.ImsnBotPlugin.msnlists.allowedList);
			}
			
			mediator.tvClicked(mediator.selectedBot, mediator.selectedNode, false); //ici on reclique sur le node de la tv du bot courant pour réafficher la liste de ses contacts...
		}
		#endregion
		
		#region evenement de la partie 'plugin' du xpTaskPanel
		/// <summary>
		/// Evenement click de la taskbox "Send a message"
		/// </summary>
		private void llEnvoyerMessage_LinkClicked(object sender, System.EventArgs e)
		{
			Icon iconInputBox = new Icon(Application.StartupPath + "\\Appli.ico");
			
			InputBoxResult res = InputBox.Show(
				resources.GetString("inputBoxSend.Text"), 
				resources.GetString("inputBoxSend.Title"), 
				iconInputBox,
				"",
				null);
			iconInputBox.Dispose();
			
			if(res.OK)
			{
				mediator.selectedBot.sendMessage(mediator.selectedContact, res.Text);
			}
		}
		
		/// <summary>
		/// Evenement click de la taskbox "Block selected contact"
		/// </summary>
		private void llBloquerContactA_LinkClicked(object sender, System.EventArgs e)
		{
			mediator.selectedBot.blockContact(mediator.selectedContact);
			mediator.tvClicked(mediator.selectedBot, mediator.selectedNode, false); //ici on reclique sur le node de la tv du bot courant pour réafficher la liste de ses contacts...
		}

		/// <summary>
		/// Evenement click de la taskbox "Block selected contact"
		/// </summary>
		private void llBloquerContactF_LinkClicked(object sender, System.EventArgs e)
		{
			mediator.selectedBot.blockContact(mediator.selectedContact);
			mediator.tvClicked(mediator.selectedBot, mediator.selectedNode, false); //ici on reclique sur le node de la tv du bot courant pour réafficher la liste de ses contacts...
		}
		
		/// <summary>
		/// Evenement click de la taskbox "Unblock selected contact"
		/// </summary>
		private void llDebloquerContact_LinkClicked(object sender, System.EventArgs e)
		{
			mediator.selectedBot.unBlockContact(mediator.selectedContact);
			mediator.tvClicked(mediator.selectedBot, mediator.selectedNode, false); //ici on reclique sur le node de la tv du bot courant pour réafficher la liste de ses contacts...
		}
		#endregion
		
		#region evenement du xpTaskPanel commun au deux parties
		/// <summary>
		/// Evenement click de la taskbox "Clear logs"
		/// </summary>
		private void llEffacerLogs_LinkClicked(object sender, System.EventArgs e)
		{
			// Only the selected bot's log file is removed. The next event of that bot creates a
			// new one.
			File.Delete(Application.StartupPath + "\\logs\\" + mediator.selectedBot.Name.ToLower() + ".log");
			
			lvLogs.Items.Clear();
		}

		/// <summary>
		/// Evenement click de la taskbox "Add new contact"
		/// </summary>
		private void llAjouterContact_LinkClicked(object sender, System.EventArgs e)
		{
			Icon iconInputBox = new Icon(Application.StartupPath + "\\Appli.ico");
			
			InputBoxResult res = InputBox.Show(
				resources.GetString("inputBoxAddContact.Text"), 
				resources.GetString("inputBoxAddContact.Title"), 
				iconInputBox,
				"",
				null);
			iconInputBox.Dispose();
			
			if(res.OK)
			{
				mediator.selectedBot.addContact(res.Text);
			}
			
			mediator.tvClicked(mediator.selectedBot, mediator.selectedNode, false); //ici on reclique sur le node de la tv du bot courant pour réafficher la liste de ses contacts...
		}
		
		/// <summary>
		/// Evenement click de la taskbox "Change plugin"		
		/// </summary>
		private void llChangerPlugin_LinkClicked(object sender, System.EventArgs e)
		{
			Icon iconPluginInputBox = new Icon(Application.StartupPath + "\\Appli.ico");
			
			InputBoxPluginResult resPlugin = InputBoxPlugin.Show(
				resources.GetString("inputBoxPlugin.HeaderText"),
				resources.GetString("inputBoxPlugin.Text"), 
				resources.GetString("inputBoxPlugin.Title"), 
				iconPluginInputBox);
			iconPluginInputBox.Dispose();
			
			if(resPlugin.OK)
			{
				mediator.selectedBot.setPlugin(resPlugin.Text);
				// The plugin change is saved to the configuration right away, with the current
				// login password.
				appli.mb.saveConfiguration(appli.passLogin);
				
				mediator.tvClicked(mediator.selectedBot, mediator.selectedNode, false); //ici on reclique sur le node de la tv du bot courant pour réafficher les plugins...
			}
		}
		#endregion
		
		#region comportement de l'expandé-collapsé des xpTaskBox
		private void taskBoxComptes2_Collapsed(object sender, EventArgs e)
		{
			// With the accounts box collapsed, the boxes below start at Y=70. Only one of them is
			// shown at a time, so they can share that spot.
			taskBoxBot.Location = new System.Drawing.Point(8, 70);
			taskBoxContactsA.Location = new System.Drawing.Point(8, 70);
			taskBoxContactsF1.Location = new System.Drawing.Point(8, 70);
			taskBoxContactsF2.Location = new System.Drawing.Point(8, 70);
			taskBoxContactsB.Location = new System.Drawing.Point(8, 70);
			taskBoxPlugin1.Location = new System.Drawing.Point(8, 70);
			taskBoxLogs.Location = new System.Drawing.Point(8, 70);
			
			if(mediator.selectedBot.IsConnected) //le bot est connecté
			{
				taskBoxPlugin2.Location = new System.Drawing.Point(8, 70);
			}
			else
			{
				// For a bot that is not connected, plugin box 2 sits below plugin box 1. It is 110
				// below when box 1 is expanded (180-70) and 40 below when box 1 is collapsed
				// (110-70).
				if(taskBoxPlugin1.IsExpanded) //le bot n'est pas connecté et son menu plugin est étendu
				{
					taskBoxPlugin2.Location = new System.Drawing.Point(8, 180);
				}
				else
				{
					taskBoxPlugin2.Location = new System.Drawing.Point(8, 110);
				}
			}
		}

		private void taskBoxComptes2_Expanded(object sender, EventArgs e)
		{
			taskBoxBot.Location = new System.Drawing.Point(8, 200);
			taskBoxContactsA.Location = new System.Drawing.Point(8, 200);
			taskBoxContactsF1.Location = new System.Drawing.Point(8, 200);
			taskBoxContactsF2.Location = new System.Drawing.Point(8, 200);
			taskBoxContactsB.Location = new System.Drawing.Point(8, 200);
			taskBoxPlugin1.Location = new System.Drawing.Point(8, 200);
			taskBoxLogs.Location = new System.Drawing.Point(8, 200);
			
			if(mediator.selectedBot.IsConnected) //le bot est connecté
			{
				taskBoxPlugin2.Location = new System.Drawing.Point(8, 200);
			}
			else
			{
				if(taskBoxPlugin1.IsExpanded) //le bot n'est pas connecté et son menu plugin est étendu
				{
					// This uses the same offsets from Y=200: 312 when plugin box 1 is expanded,
					// 240 when it is collapsed.
					taskBoxPlugin2.Location = new System.Drawing.Point(8, 312);
				}
				else
				{
					taskBoxPlugin2.Location = new System.Drawing.Point(8, 240);
				}
			}
		}
		
		private void taskBoxPlugin1_Collapsed(object sender, EventArgs e)
		{
			// This keeps plugin box 2 right below plugin box 1 (240 or 110) as the accounts box is
			// expanded or collapsed.
			if(taskBoxComptes2.IsExpanded) //partie 'comptes' étendue
			{
				taskBoxPlugin2.Location = new System.Drawing.Point(8, 240);
			}
			else
			{
				taskBoxPlugin2.Location = new System.Drawing.Point(8, 110);
			}
		}
		
		private void taskBoxPlugin1_Expanded(object sender, EventArgs e)
		{
			if(taskBoxComptes2.IsExpanded) //cas de la partie 'comptes' étendue
			{
				taskBoxPlugin2.Location = new System.Drawing.Point(8, 312);
			}
			else
			{
				taskBoxPlugin2.Location = new System.Drawing.Point(8, 180);
			}
		}
		#endregion
		
		/// <summary>
		/// Evenement afterSelect de la treeView
		/// fonction appelee uniquement utilisant la souris
		/// </summary>
		private void tvBots_AfterSelect(object sender, System.Windows.Forms.TreeViewEventArgs e)
		{
			/* pour eviter la levee intempestive de l'expcetion ( à cause du GetBot(...) )
			 * (on a besoin du nom du bot sur le node[0] du catégory) */
			if(e.Node.Parent == null)
			{
				string node = tvBots.SelectedNode.Text; //son nom
				// getBot returns null when no bot has this name, and that null goes to the
				// mediator as is.
				msnbot.msnbotapp.msnbot.bot currentBot = getBot(node); //obtention du bot courant
				this.mediator.tvClicked(currentBot, e.Node.Index, true); //on passe les infos à la fction du mediateur
			}
			else
			{
				string node = tvBots.SelectedNode.Parent.Text; //son nom
				msnbot.msnbotapp.msnbot.bot currentBot = getBot(node); //obtention du bot courant
				this.mediator.tvClicked(currentBot, e.Node.Index, false); //on passe les infos à la fction du mediateur
			}
		}
		
		/// <summary>
		/// Evenement SelectedIndexChanged de la listView der contact
		/// </summary>
		private void lvContacts_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			if (lvContacts.SelectedItems.Count == 1)
			{
				// SubItems[1] is the E-Mail column. An empty string is sent when no contact, or
				// more than one, is selected.
				mediator.lvContactsClicked(lvContacts.SelectedItems[0].SubItems[1].Text);
			}
			else
			{
				mediator.lvContactsClicked("");
			}
		}
		
		#region evenement du menu Principal
		/// <summary>
		/// Evenement click du menu Quitter
		/// </summary>
		private void menuQuitter_Click(object sender, System.EventArgs e)
		{
			quitAll();
		}

		/// <summary>
		/// Evenement click du menu Langue
		/// </summary>
		private void menuLangue_Click(object sender, System.EventArgs e)
		{
			frm = new frmLangue();
			frm.ShowDialog(this);
		}

		/// <summary>
		/// Evenement click du menu Compte
		/// </summary>
		private void menuCompte_Click(object sender, System.EventArgs e)
		{
			frm = new frmComptes();
			frm.ShowDialog(this);
		}
	
		/// <summary>
		/// Evenement click du menu SDK
		/// </summary>
		private void menuSDK_Click(object sender, System.EventArgs e)
		{
			// xdg-open opens the help file with the program the desktop links to .chm files (Mono
			// cannot shell-open a document itself).
			System.Diagnostics.Process.Start("xdg-open", "\"" + Application.StartupPath + "/SDK/documentation.chm\"");
		}

		/// <summary>
		/// Evenement click du menu A propos
		/// </summary>
		private void menuAPropos_Click(object sender, System.EventArgs e)
		{
			frm = new frmAPropos();
			frm.ShowDialog(this);
		}
		#endregion
		
		/// <summary>
		/// Obtient un bot de la collection de bot a l'aide de son nom
		/// </summary>
		public msnbot.msnbotapp.msnbot.bot getBot(string name)
		{
			System.Collections.IEnumerator monEnum = appli.mb.botEnumerator;
			monEnum.Reset();

			while(monEnum.MoveNext())
			{
				msnbot.msnbotapp.msnbot.bot currentBot = (msnbot.msnbotapp.msnbot.bot)monEnum.Current;
				if(currentBot.Name == name)
				{
					return currentBot;
				}
			}
			return null;
		}
		
		/// <summary>
		/// Rajoute tous les gestionnaires d'evenements à un objet bot specifique
		/// </summary>
		public void addBotHandlers(msnbot.msnbotapp.msnbot.bot myBot)
		{
			//Evenement associé au msnbotapp.dll
			myBot.connected += new msnbot.msnbotapp.msnbot.bot.connectedEventHandler(currentBot_connected);
			myBot.isConnecting += new msnbot.msnbotapp.msnbot.bot.isConnectingEventHandler(currentBot_isConnecting);
			myBot.connectionFailure += new msnbot.msnbotapp.msnbot.bot.connectionFailureEventHandler(currentBot_connectionFailure);
			myBot.botStatusChanged += new msnbot.msnbotapp.msnbot.bot.botStatusChangedEventHandler(currentBot_botStatusChanged);
			myBot.statusChange += new msnbot.msnbotapp.msnbot.bot.statusChangeEventHandler(currentBot_statusChange);
			myBot.disconnected += new msnbot.msnbotapp.msnbot.bot.disconnectedEventHandler(currentBot_disconnected);
			myBot.authenticationError += new msnbot.msnbotapp.msnbot.bot.authenticationErrorEventHandler(currentBot_authenticationError);
			myBot.errorReceived += new msnbot.msnbotapp.msnbot.bot.errorReceivedEventHandler(currentBot_errorReceived);
			myBot.exceptionOccured += new msnbot.msnbotapp.msnbot.bot.exceptionOccuredEventHandler(currentBot_exceptionOccured);
			myBot.messageReceived += new msnbot.msnbotapp.msnbot.bot.messageReceivedEventHandler(currentBot_messageReceived);
		}

		/// <summary>
		/// sauvegarde des actions des bots dans des fichiers logs
		/// </summary>
		private void saveToLogFile(string botName, string message, int iconIndex)
		{
			
			// Append mode creates the file if it is missing, but not the logs folder. Each bot has
			// its own file, named after the bot in lower case, the form the registry gives back.
			StreamWriter monStreamW = new StreamWriter(Application.StartupPath + "\\logs\\" + botName.ToLower() + ".log", true);
			
			string[] heureEnSec;
			// TimeOfDay.ToString() gives "hh:mm:ss.fffffff", for example "14:03:27.1234567".
			// Splitting on '.' keeps "14:03:27". When there are no fractional seconds there is no
			// dot, and element 0 is still the whole time.
			heureEnSec = DateTime.Now.TimeOfDay.ToString().Split('.');
			
			// Each line has tab-separated fields: date, time, message and icon index (0 normal, 2
			// error). Messages from outside pass through replaceInvalidChar, so a tab or line
			// break in them cannot add fields or break a line.
			monStreamW.WriteLine(DateTime.Now.Date.ToShortDateString() + "\t" + heureEnSec[0] + "\t" + message + "\t" + iconIndex); 
			monStreamW.Close();
		}
		
		/// <summary>
		/// Les évenements du bot
		/// </summary>
		private void currentBot_isConnecting(msnbot.msnbotapp.msnbot.bot sender)
		{
			mediator.botIsConnecting();
		}
		
		private void currentBot_connected(msnbot.msnbotapp.msnbot.bot sender)
		{
			mediator.botIsConnected();
			saveToLogFile(sender.Name, "Connection successful", 0);
		}
		
		private void currentBot_connectionFailure(msnbot.msnbotapp.msnbot.bot sender, string errorMessage)
		{
			mediator.botIsDisconnected();
			saveToLogFile(sender.Name, "Connection failure: " + replaceInvalidChar(errorMessage), 2);
		}
		
		private void currentBot_authenticationError(msnbot.msnbotapp.msnbot.bot sender)
		{
			mediator.botIsDisconnected();
			saveToLogFile(sender.Name, "Authentication error", 2);
		}
		
		private void currentBot_disconnected(msnbot.msnbotapp.msnbot.bot sender)
		{
			mediator.botIsDisconnected();
			saveToLogFile(sender.Name, "Disconnected", 0);
		}
		
		private void currentBot_botStatusChanged(msnbot.msnbotapp.msnbot.bot sender, msnbotplugin.msnbotapp.ImsnBotPlugin.contactStatus statut)
		{
			saveToLogFile(sender.Name, "Status changed: " + statut, 0);
		}
		
		private void currentBot_errorReceived(msnbot.msnbotapp.msnbot.bot sender, msnbotplugin.msnbotapp.ImsnBotPlugin.errorMessage errorMessage)
		{
			saveToLogFile(sender.Name, "Error received: " + replaceInvalidChar(errorMessage.ToString()), 2);
		}
		
		private void currentBot_exceptionOccured(msnbot.msnbotapp.msnbot.bot sender, System.Exception exception)
		{
			saveToLogFile(sender.Name, "Exception occured", 2);
		}
		
		private void currentBot_messageReceived(msnbot.msnbotapp.msnbot.bot sender, string message, msnbotplugin.msnbotapp.ImsnBotPlugin.MSNContact contact)
		{
			saveToLogFile(sender.Name, "Message received from " + contact.Name + ": " + replaceInvalidChar(message), 0);
		}
		
		private void currentBot_statusChange(msnbot.msnbotapp.msnbot.bot sender, msnbotplugin.msnbotapp.ImsnBotPlugin.MSNContact contact, msnbotplugin.msnbotapp.ImsnBotPlugin.contactStatus statut)
		{
		}

		protected override void OnClosing(System.ComponentModel.CancelEventArgs e)
		{
			// The close box never closes the form: it cancels and only hides it, so the
			// application keeps running in the tray. Only quitAll ends the process, which is why
			// the Minimize menu can call Close() safely.
			e.Cancel = true;
			Hide();
		}

		/// <summary>
		/// Retire les caractères invalides d'un string (pour l'ecriture dans un fichier logs)		
		/// </summary>
		private string replaceInvalidChar(string text)
		{
			char[] tabChar;
			string messageFinal = "";
			tabChar = text.ToCharArray();
			
			foreach(char i in tabChar)
			{
				if(!char.IsControl(i))
				{
					messageFinal += i.ToString();
				}
				else
				{
					messageFinal += " ";
				}
			}
			return messageFinal;
		}
		
		/// <summary>
		/// Evenement de fermeture d'une appli Winform
		/// quitte A TOUTE ALLURE l'app (meme s'il y a des threads en arriere-plan)
		/// </summary>
		private void quitAll()
		{
			//Deconnexion des bots
			IEnumerator myEnumerator = appli.mb.botEnumerator;
			myEnumerator.Reset();
			while(myEnumerator.MoveNext())
			{
				msnbot.msnbotapp.msnbot.bot currentBot = (msnbot.msnbotapp.msnbot.bot)myEnumerator.Current;
				if(currentBot.IsConnected)
				{
					currentBot.disconnect();
				}
			}
			
			notifyIcon.Visible = false;
			notifyIcon.Dispose();
			
			// Environment.Exit ends the process even while background threads are still running,
			// so the bots are disconnected above first. The tray icon is also hidden first,
			// because a NotifyIcon left visible at exit can stay in the notification area until
			// the mouse passes over it.
			System.Environment.Exit(0);
		}
		
		/// <summary>
		/// Evenement double click sur le logo dansla notification area
		/// </summary>
		private void notifyIcon_DoubleClick(object sender, System.EventArgs e)
		{
			this.WindowState = FormWindowState.Maximized;
			this.Show();
		}
	}
}
