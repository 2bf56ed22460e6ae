using System;
using SteepValley.Windows.Forms;
using SteepValley.Windows.Forms.ThemedControls;
using System.Windows.Forms;
using msnbot;
using msnbot.msnbotapp;
using System.Drawing;
using System.Collections;
using msnbotplugin;
using msnbotplugin.msnbotapp;
using System.IO;

namespace MSNBotUI
{
	/// <summary>
	/// Resume de Mediator.
	/// </summary>
	public class Mediator
	{
		private MyTaskPanel taskPanel;
		private MyListView lvContacts;
		private MyListView lvLogs;
		private ucBot ucDef;
		private ucConnexion ucCon;
		private Panel rightPanel;
		private Panel leftPanel;
		private Splitter splitter;
		private StartUp appli;
		
		private msnbot.msnbotapp.msnbot.bot _selectedBot;
		private string _selectedContact;
		private int _selectedNode;
		private bool _selectedParentNode;
		
		
		public Mediator(MyTaskPanel tp,MyListView lvC,MyListView lvL,Panel rPanel,Splitter sp,Panel lPanel,ucConnexion ucC,ucBot ucB)
		{
			taskPanel=tp;
			lvContacts=lvC;
			lvLogs=lvL;
			rightPanel=rPanel;
			splitter=sp;
			leftPanel=lPanel;
			ucDef=ucB;
			ucCon=ucC;
			appli=StartUp.getInstance();
		}
		/// <summary>
		/// Méthode qui gére le clique d'un noeud dans le TreeView.
		/// </summary>
		/// <param name="selectedBot">le bot qui est selectionné.</param>
		/// <param name="selectedNode">le noeud qui a été selectionné.</param>
		/// <param name="parentNode">Indique si ce noeud est l'objet parent.</param>
		public void tvClicked(msnbot.msnbotapp.msnbot.bot selectedBot,int selectedNode,bool parentNode)
		{
			XPTaskBox tb;
			_selectedBot=selectedBot;
			_selectedNode=selectedNode;
			int[] indices;
			
			if(parentNode)
			{
				_selectedParentNode=true;
				// Task boxes 1 and 2 are shown for the account node. Box 2's header is then
				// renamed to the bot's name, so it must already be in the panel's list.
				indices=new int[]{1,2};
				taskPanel.modify(indices);
				taskPanel.Refresh();
				tb=(XPTaskBox)taskPanel.taskBoxList[2];
				tb.HeaderText=selectedBot.Name;
				modifyPanelDroit(ucDef);
			}
			else
			{
				_selectedParentNode=false;
				switch(selectedNode)
				{
					case 0:
						//Etat du compte
						indices=new int[]{1};
						taskPanel.modify(indices);
						taskPanel.Refresh();
						modifyPanelDroit(ucCon);
						break;
						
					case 1:
						//Contacts autorisés
						indices=new int[]{1};
						taskPanel.modify(indices);
						taskPanel.Refresh();
						if(selectedBot.IsConnected)
						{
							lvContacts.Items.Clear();
							modifyPanelDroit(lvContacts);
							IDictionaryEnumerator ie=selectedBot.allowedList.GetEnumerator();
							while(ie.MoveNext())
							{
								ImsnBotPlugin.MSNContact c=(ImsnBotPlugin.MSNContact)ie.Value;
								XPListViewItem itemC=new XPListViewItem(contactToStringArray(c),0);
								lvContacts.Items.Add(itemC);
							}
						}
						else
						{
							showMessageBox();
						}
						break;
						
					case 2:
						//Contacts bloqués
						indices=new int[]{1};
						taskPanel.modify(indices);
						taskPanel.Refresh();
						if(selectedBot.IsConnected)
						{
							lvContacts.Items.Clear();
							modifyPanelDroit(lvContacts);
							IDictionaryEnumerator ie=selectedBot.blockedList.GetEnumerator();
							while(ie.MoveNext())
							{
								ImsnBotPlugin.MSNContact c=(ImsnBotPlugin.MSNContact)ie.Value;
								XPListViewItem itemC=new XPListViewItem(contactToStringArray(c),1);
								lvContacts.Items.Add(itemC);
							}
						}
						else
						{
							showMessageBox();
						}
						break;
						
					case 3:
						//Contacts en surveillance
						if(selectedBot.IsConnected)
						{
							indices=new int[]{1,3};
							lvContacts.Items.Clear();
							modifyPanelDroit(lvContacts);
							IDictionaryEnumerator ie=selectedBot.forwardList.GetEnumerator();
							while(ie.MoveNext())
							{
								ImsnBotPlugin.MSNContact c=(ImsnBotPlugin.MSNContact)ie.Value;
								XPListViewItem itemC=new XPListViewItem(contactToStringArray(c),0);
								lvContacts.Items.Add(itemC);
							}
						}
						else
						{
							indices=new int[]{1};
							showMessageBox();
						}
						taskPanel.modify(indices);
						taskPanel.Refresh();
						break;
						
					case 4:
						//Contacts ayant ajouté le bot
						indices=new int[]{1};
						taskPanel.modify(indices);
						taskPanel.Refresh();
						if(selectedBot.IsConnected)
						{
							lvContacts.Items.Clear();
							modifyPanelDroit(lvContacts);
							IDictionaryEnumerator ie=selectedBot.reverseList.GetEnumerator();
							while(ie.MoveNext())
							{
								ImsnBotPlugin.MSNContact c=(ImsnBotPlugin.MSNContact)ie.Value;
								XPListViewItem itemC=new XPListViewItem(contactToStringArray(c),0);
								lvContacts.Items.Add(itemC);
							}
						}
						else
						{
							showMessageBox();
						}
						break;
						
					case 5:
						//Modules plugins
						if(!selectedBot.IsConnected)
						{
							// Box 7 is shown, with the active plugin in its header, only while the
							// bot is disconnected.
							indices=new int[]{1,7,8};
							tb=(XPTaskBox)taskPanel.taskBoxList[7];
							tb.HeaderText=selectedBot.activePlugin;
						}
						else
						{
							indices=new int[]{1,8};
						}
						tb=(XPTaskBox)taskPanel.taskBoxList[8];
						
						// This relies on the child order inside task box 8: controls 3, 2 and 1
						// hold the plugin's name, author and version.
						tb.Controls[3].Text=selectedBot.activePluginName;
						tb.Controls[2].Text=selectedBot.activePluginAuthor;
						tb.Controls[1].Text=selectedBot.activePluginVersion;
						// Box 8 goes lower (y 312) when box 7 sits above it, and higher (y 200)
						// when box 7 is hidden.
						if(!selectedBot.IsConnected)
						{
							tb.Location=new Point(8,312);
						}
						else
						{
							tb.Location=new Point(8,200);
						}
						UserControl u=selectedBot.getPluginUserControl();
						u.AutoScroll=true;
						modifyPanelDroit(u);
						taskPanel.modify(indices);
						taskPanel.Refresh();
						break;
						
					case 6:
						//Logs de connexion
						indices=new int[]{1,9};
						taskPanel.modify(indices);
						taskPanel.Refresh();
						lvLogs.Items.Clear();
						modifyPanelDroit(lvLogs);
						fillLvLogs();
						break;
				}
			}
		}
		/// <summary>
		/// Méthode qui gére le clique d'un item dans le ListView des contacts.
		/// </summary>
		/// <param name="contact">Le contact selectionné</param>
		public void lvContactsClicked(string contact)
		{
			int[] indices;
			_selectedContact=contact;
			
			if(contact!="")
			{
				// Only list nodes 1 to 3 have a contact-specific task box. For other nodes a
				// non-empty selection leaves the panel unchanged.
				switch(_selectedNode)
				{
					case 1:
						//Contacts autorisés
						indices=new int[]{1,6};
						taskPanel.modify(indices);
						break;
						
					case 2:
						//Contacts bloqués
						indices=new int[]{1,5};
						taskPanel.modify(indices);
						break;
						
					case 3:
						//Contacts en surveillance
						indices=new int[]{1,4};
						taskPanel.modify(indices);
						break;
				}
			}
			else
			{
				if(_selectedNode==3)
				{
					indices=new int[]{1,3};
					taskPanel.modify(indices);
				}
				else
				{
					indices=new int[]{1};
					taskPanel.modify(indices);
				}
			}
		}
		/// <summary>
		/// Méthode qui modifie le panel de l'usercontrol du bot correspondant au bot selectionné  :
		///		Status :	Connecting au lieu de Disconnected
		///		Boutons :	désactivés
		/// </summary>
		public void botIsConnecting()
		{
			// The bot's panel is updated only when the account node is the one displayed, because
			// ucDef is shown only for that node.
			if(_selectedParentNode)
			{
				// State codes passed to modifyState: 0 is disconnected, 1 is connected, 2 is
				// connecting.
				ucDef.modifyState(2);
				ucDef.Refresh();
				ucDef.Focus();
			}
		}
		/// <summary>
		/// Méthode qui modifie le panel de l'usercontrol du bot correspondant au bot selectionné  :
		///		Status :	Connected au lieu de Disconnected
		///		Boutons :	première désactivés, second activé
		/// </summary>
		public void botIsConnected()
		{
			if(_selectedParentNode)
			{
				ucDef.modifyState(1);
				ucDef.activateComboState();
				ucDef.activateDisplayName();
				ucDef.activateSaveButton();
				ucDef.Refresh();
				ucDef.Focus();
			}
		}
		/// <summary>
		/// Méthode qui modifie le panel de l'usercontrol du bot correspondant au bot selectionné  :
		///		Status :	Disconnected au lieu de Connected
		///		Boutons :	première activés, second désactivés
		/// </summary>
		public void botIsDisconnected()
		{
			if(_selectedParentNode)
			{
				ucDef.modifyState(0);
				ucDef.desactivateComboState();
				ucDef.desactivateDisplayName();
				ucDef.desactivateSaveButton();
				ucDef.Refresh();
				ucDef.Focus();
			}
		}
		/// <summary>
		/// Méthode qui retire l'usercontrol courrant du panel droit et qui le remplace par un autre.
		/// </summary>
		/// <param name="c">Le nouvel UC à placer dans le panel droit.</param>
		private void modifyPanelDroit(Control c)
		{
			// The right panel holds the current content plus the splitter and leftPanel, and its
			// first two or three controls are swapped out. The new content is added first, which
			// puts it at index 0, so it docks last and fills whatever space leftPanel and the
			// splitter leave. With any other control count nothing changes.
			if(rightPanel.Controls.Count==3)
			{
				rightPanel.Controls.RemoveAt(0);
				rightPanel.Controls.RemoveAt(0);
				rightPanel.Controls.RemoveAt(0);
				c.Dock=DockStyle.Fill;
				rightPanel.Controls.Add(c);
				rightPanel.Controls.Add(splitter);
				rightPanel.Controls.Add(leftPanel);
			}
			else
			{
				if(rightPanel.Controls.Count==2)
				{
					rightPanel.Controls.RemoveAt(0);
					rightPanel.Controls.RemoveAt(0);
					c.Dock=DockStyle.Fill;
					rightPanel.Controls.Add(c);
					rightPanel.Controls.Add(splitter);
					rightPanel.Controls.Add(leftPanel);
				}
			}
		}
		/// <summary>
		/// Méthode qui cree un tableau de string à partir d'un contact.
		/// </summary>
		/// <param name="contact">Le contact.</param>
		/// <returns>le tableau de string.</returns>
		private string[] contactToStringArray(ImsnBotPlugin.MSNContact contact)
		{
			// The column order must match the contact list view: name, email, status, group, home,
			// mobile, work, pager.
			string[] tabC={contact.Name,contact.Email,contact.Status.ToString(),contact.ContactGroup,
				contact.HomePhone,contact.MobilPhone,contact.WorkPhone,contact.MobilPager};
			return tabC;
		}
		/// <summary>
		/// Méthode qui remplie le ListView des logs d'après le contenu du fichier de logs du Bot.
		/// </summary>
		private void fillLvLogs()
		{
			StreamReader sr=null;
			// Each log line must have at least four tab-separated fields, the fourth being an
			// integer image index. For example, "a\tb\tc\t2" gives an item with columns a, b, c
			// and image 2. A shorter line or a non-numeric fourth field is passed over; a read
			// error shows the error and ends the process.
			try
			{
				// The path depends on the selectedBot property, so tvClicked must have set it
				// before this runs. A missing file leaves the list empty.
				string path=System.Windows.Forms.Application.StartupPath+"\\logs\\"+selectedBot.Name.ToLower()+".log";			
				if(File.Exists(path))
				{
					sr=new StreamReader(path);
					string line;
					while((line=sr.ReadLine())!=null)
					{
						string[] tab=line.Split('\t');
						int image;
						if(tab.Length<4 || !int.TryParse(tab[3],out image))
							continue;
						XPListViewItem lItem=new XPListViewItem(new string[]{tab[0],tab[1],tab[2]},image);
						lvLogs.Items.Add(lItem);
					}
					sr.Close();
				}
			}
			catch(Exception e)
			{
				System.Windows.Forms.MessageBox.Show(e.Message,"Erreur lors de la lecture du fichier de logs",MessageBoxButtons.OK,MessageBoxIcon.Error);
				System.Environment.Exit(0);
			}
		}
		/// <summary>
		/// Méthode qui affiche un message, suivant le language, signalant qu'il faut se connecter.
		/// </summary>
		public void showMessageBox()
		{
			// Any language code other than FR, ES or EN shows no message at all.
			switch(appli.mb.language)
			{
				case "FR":
					System.Windows.Forms.MessageBox.Show("Vous devez être connecté","MSNbot",MessageBoxButtons.OK,MessageBoxIcon.Warning);
					break;
				case "ES":
					System.Windows.Forms.MessageBox.Show("Se necesita ser conectado","MSNbot",MessageBoxButtons.OK,MessageBoxIcon.Warning);
					break;
				case "EN":
					System.Windows.Forms.MessageBox.Show("You need to be connected","MSNbot",MessageBoxButtons.OK,MessageBoxIcon.Warning);
					break;
			}
		}
		
		public msnbot.msnbotapp.msnbot.bot selectedBot
		{
			get{return _selectedBot;}
			set{_selectedBot=value;}
		}
		public string selectedContact
		{
			get{return _selectedContact;}
			set{_selectedContact=value;}
		}
		public int selectedNode
		{
			get{return _selectedNode;}
			set{_selectedNode=value;}
		}
		public bool selectedParentNode
		{
			get{return _selectedParentNode;}
			set{_selectedParentNode=value;}
		}
	}
}
