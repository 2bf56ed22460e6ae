''' <summary>
''' Default Plugin implementation for MSNbot
''' </summary>
Public Class defaultPlugin
    Implements msnbotplugin.msnbotapp.ImsnBotPlugin

#Region " Private attributes "
    ''' <summary>
    ''' Bot account name as the host sets it. It is stored and returned as is, with no check or
    ''' default, so it stays Nothing until the host assigns it.
    ''' </summary>
    Private pBotName As String
    Private pBotOwnerEmail As String
    ''' <summary>
    ''' Holds the last status the host assigned through botStatus. This class never changes it by
    ''' itself.
    ''' </summary>
    Private pBotStatus As msnbotplugin.msnbotapp.ImsnBotPlugin.contactStatus
    ''' <summary>
    ''' The four contact lists are references to Hashtables the host hands over. Each stays Nothing
    ''' until its property is set, and no code in this class reads them.
    ''' </summary>
    Private pAllowedList As Hashtable
    Private pBlockedList As Hashtable
    Private pForwardList As Hashtable
    Private pReverseList As Hashtable
    ''' <summary>
    ''' Connection flags copied from the host. Only pIsBotConnected changes behaviour here:
    ''' MessageReceived stays silent while it is False, which is its value until the host sets it.
    ''' </summary>
    Private pIsbotConnecting As Boolean
    Private pIsbotautoReconnect As Boolean
    Private pApplicationPluginsDirectoryPath As String
    ''' <summary>
    ''' Paths handed over by the host. Nothing in this class opens or checks them, so the reply text
    ''' is not loaded from or saved to the configuration file here.
    ''' </summary>
    Private pMyConfigurationFilePath As String
    Private pDisplayName As String
    Private pIsBotConnected As Boolean

    'Constants
    Private Const pPluginName As String = "Default MSNBOT Plugin : answer machine"
    Private Const pPluginAuthor As String = "Jean Dupont"
    Private Const pPluginVersion As String = "v1.0"
#End Region

#Region " Ce code est obligatoire pour le concepteur Windows Form "

    ''' <summary>
    ''' The events are how the plugin asks the host to act; the plugin never sends anything over the
    ''' network itself. Raising an event with no handler attached does nothing in VB, so a request
    ''' is lost if the host has not subscribed.
    ''' </summary>
    <System.ComponentModel.CategoryAttribute("botDefault Events")> Public Event sendMessage(ByVal contact As String, ByVal message As String) Implements msnbotplugin.msnbotapp.ImsnBotPlugin.sendMessage
    <System.ComponentModel.CategoryAttribute("botDefault Events")> Public Event sendMessageToForwardList(ByVal message As String) Implements msnbotplugin.msnbotapp.ImsnBotPlugin.sendMessageToForwardList
    <System.ComponentModel.CategoryAttribute("botDefault Events")> Public Event requestAddContact(ByVal emailAddress As String) Implements msnbotplugin.msnbotapp.ImsnBotPlugin.requestAddContact
    ''' <summary>
    ''' Blocking and removal travel in one request: the second argument names the list the contact
    ''' is also to be taken off.
    ''' </summary>
    <System.ComponentModel.CategoryAttribute("botDefault Events")> Public Event requestBlockContact(ByVal emailAddress As String, ByVal removeContactFromList As msnbotplugin.msnbotapp.ImsnBotPlugin.msnlists) Implements msnbotplugin.msnbotapp.ImsnBotPlugin.requestBlockContact
    <System.ComponentModel.CategoryAttribute("botDefault Events")> Public Event requestBotStatusChange(ByVal newStatus As msnbotplugin.msnbotapp.ImsnBotPlugin.contactStatus) Implements msnbotplugin.msnbotapp.ImsnBotPlugin.requestBotStatusChange
    <System.ComponentModel.CategoryAttribute("botDefault Events")> Public Event requestConnect() Implements msnbotplugin.msnbotapp.ImsnBotPlugin.requestConnect
    <System.ComponentModel.CategoryAttribute("botDefault Events")> Public Event requestDisconnect() Implements msnbotplugin.msnbotapp.ImsnBotPlugin.requestDisconnect
    <System.ComponentModel.CategoryAttribute("botDefault Events")> Public Event requestDisplayNameModification(ByVal currentDisplayName As String, ByVal newDisplayName As String) Implements msnbotplugin.msnbotapp.ImsnBotPlugin.requestDisplayNameModification
    <System.ComponentModel.CategoryAttribute("botDefault Events")> Public Event requestAutoReconnectModeChange(ByVal autoReconnect As Boolean) Implements msnbotplugin.msnbotapp.ImsnBotPlugin.requestAutoReconnectModeChange
    <System.ComponentModel.CategoryAttribute("botDefault Events")> Public Event requestDisplayNameUpdate() Implements msnbotplugin.msnbotapp.ImsnBotPlugin.requestDisplayNameUpdate
    <System.ComponentModel.CategoryAttribute("botDefault Events")> Public Event requestListsUpdate(ByVal list As msnbotplugin.msnbotapp.ImsnBotPlugin.msnlists) Implements msnbotplugin.msnbotapp.ImsnBotPlugin.requestListsUpdate
    <System.ComponentModel.CategoryAttribute("botDefault Events")> Public Event requestRemoveContact(ByVal email As String) Implements msnbotplugin.msnbotapp.ImsnBotPlugin.requestRemoveContact
    <System.ComponentModel.CategoryAttribute("botDefault Events")> Public Event requestUnBlockContact(ByVal emailAddress As String) Implements msnbotplugin.msnbotapp.ImsnBotPlugin.requestUnBlockContact
    <System.ComponentModel.CategoryAttribute("botDefault Events")> Public Event requestRemoveContactFromList(ByVal emailAddress As String, ByVal list As msnbotplugin.msnbotapp.ImsnBotPlugin.msnlists) Implements msnbotplugin.msnbotapp.ImsnBotPlugin.requestRemoveContactFromList

#End Region

#Region " Interface Shared properties"

    ''' <summary>
    ''' The read-write properties below just pass values to and from the private fields, with no
    ''' validation or notification. Setting one raises none of the request events, so changing
    ''' botName here, for example, does not rename the bot on the network.
    ''' </summary>
    Public Property botName() As String Implements msnbotplugin.msnbotapp.ImsnBotPlugin.botName
        Get
            Return pBotName
        End Get
        Set(ByVal Value As String)
            pBotName = Value
        End Set
    End Property

    Public Property botOwnerEmail() As String Implements msnbotplugin.msnbotapp.ImsnBotPlugin.botOwnerEmail
        Get
            Return pBotOwnerEmail
        End Get
        Set(ByVal Value As String)
            pBotOwnerEmail = Value
        End Set
    End Property

    Public Property botStatus() As msnbotplugin.msnbotapp.ImsnBotPlugin.contactStatus Implements msnbotplugin.msnbotapp.ImsnBotPlugin.botStatus
        Get
            Return pBotStatus
        End Get
        Set(ByVal Value As msnbotplugin.msnbotapp.ImsnBotPlugin.contactStatus)
            pBotStatus = Value
        End Set
    End Property

    ''' <summary>
    ''' The setter keeps the host's Hashtable object itself. Changes the host later makes to that
    ''' table are therefore seen through this property without another assignment.
    ''' </summary>
    Public Property allowedList() As System.Collections.Hashtable Implements msnbotplugin.msnbotapp.ImsnBotPlugin.allowedList
        Get
            Return pAllowedList
        End Get
        Set(ByVal Value As System.Collections.Hashtable)
            pAllowedList = Value
        End Set
    End Property

    Public Property applicationPluginsDirectoryPath() As String Implements msnbotplugin.msnbotapp.ImsnBotPlugin.applicationPluginsDirectoryPath
        Get
            Return pApplicationPluginsDirectoryPath
        End Get
        Set(ByVal Value As String)
            pApplicationPluginsDirectoryPath = Value
        End Set
    End Property

    Public Property blockedList() As System.Collections.Hashtable Implements msnbotplugin.msnbotapp.ImsnBotPlugin.blockedList
        Get
            Return pBlockedList
        End Get
        Set(ByVal Value As System.Collections.Hashtable)
            pBlockedList = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored only. Setting it does not raise requestDisplayNameModification, which is the event
    ''' that asks the host for a new name.
    ''' </summary>
    Public Property displayName() As String Implements msnbotplugin.msnbotapp.ImsnBotPlugin.displayName
        Get
            Return pDisplayName
        End Get
        Set(ByVal Value As String)
            pDisplayName = Value
        End Set
    End Property

    Public Property forwardList() As System.Collections.Hashtable Implements msnbotplugin.msnbotapp.ImsnBotPlugin.forwardList
        Get
            Return pForwardList
        End Get
        Set(ByVal Value As System.Collections.Hashtable)
            pForwardList = Value
        End Set
    End Property

    ''' <summary>
    ''' The host keeps this flag up to date, and it gates auto-replies. If the host never sets it
    ''' back to False after a disconnect, MessageReceived keeps raising sendMessage.
    ''' </summary>
    Public Property isBotConnected() As Boolean Implements msnbotplugin.msnbotapp.ImsnBotPlugin.isBotConnected
        Get
            Return pIsBotConnected
        End Get
        Set(ByVal Value As Boolean)
            pIsBotConnected = Value
        End Set
    End Property

    Public Property myConfigurationFilePath() As String Implements msnbotplugin.msnbotapp.ImsnBotPlugin.myConfigurationFilePath
        Get
            Return pMyConfigurationFilePath
        End Get
        Set(ByVal Value As String)
            pMyConfigurationFilePath = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the constant pPluginAuthor; no setter exists.
    ''' </summary>
    Public ReadOnly Property PluginAuthor() As String Implements msnbotplugin.msnbotapp.ImsnBotPlugin.PluginAuthor
        Get
            Return pPluginAuthor
        End Get
    End Property

    Public ReadOnly Property PluginName() As String Implements msnbotplugin.msnbotapp.ImsnBotPlugin.PluginName
        Get
            Return pPluginName
        End Get
    End Property

    Public ReadOnly Property PluginVersion() As String Implements msnbotplugin.msnbotapp.ImsnBotPlugin.PluginVersion
        Get
            Return pPluginVersion
        End Get
    End Property

    Public Property reverseList() As System.Collections.Hashtable Implements msnbotplugin.msnbotapp.ImsnBotPlugin.reverseList
        Get
            Return pReverseList
        End Get
        Set(ByVal Value As System.Collections.Hashtable)
            pReverseList = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored only. Toggling it here does not raise requestAutoReconnectModeChange, the event that
    ''' asks the host to change the mode.
    ''' </summary>
    Public Property isAutoReconnectModeEnabled() As Boolean Implements msnbotplugin.msnbotapp.ImsnBotPlugin.isAutoReconnectModeEnabled
        Get
            Return pIsbotautoReconnect
        End Get
        Set(ByVal Value As Boolean)
            pIsbotautoReconnect = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored only, and nothing in this class reads it, so the connecting state neither allows nor
    ''' blocks replies.
    ''' </summary>
    Public Property isBotConnecting() As Boolean Implements msnbotplugin.msnbotapp.ImsnBotPlugin.isBotConnecting
        Get
            Return pIsbotConnecting
        End Get
        Set(ByVal Value As Boolean)
            pIsbotConnecting = Value
        End Set
    End Property
#End Region

#Region " Interface Subs/Functions "


    ''' <summary>
    ''' InitializeComponent is the Windows Forms designer's setup call. Any added initialization
    ''' that touches the checkbox or the text box belongs after it.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Runs when the control loads and does nothing, so the controls keep the state the designer
    ''' gave them.
    ''' </summary>
    Private Sub defaultPlugin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub


    ''' <summary>
    ''' This handler and the other notification handlers below, except MessageReceived, have empty
    ''' bodies and change no field. For example, the new name is not copied into displayName.
    ''' </summary>
    Public Sub BotDisplayNameChanged(ByVal newDisplayName As String) Implements msnbotplugin.msnbotapp.ImsnBotPlugin.BotDisplayNameChanged

    End Sub

    ''' <summary>
    ''' Does not copy newStatus into pBotStatus; botStatus changes only when the host sets it
    ''' directly.
    ''' </summary>
    Public Sub BotStatusChanged(ByVal newStatus As msnbotplugin.msnbotapp.ImsnBotPlugin.contactStatus) Implements msnbotplugin.msnbotapp.ImsnBotPlugin.BotStatusChanged

    End Sub

    ''' <summary>
    ''' Does not clear isBotConnected. The host must set that property itself after a failure, or
    ''' MessageReceived keeps raising sendMessage.
    ''' </summary>
    Public Sub ConnectionFailure() Implements msnbotplugin.msnbotapp.ImsnBotPlugin.ConnectionFailure

    End Sub

    Public Sub ContactAdded(ByVal contact As msnbotplugin.msnbotapp.ImsnBotPlugin.MSNContact, ByVal list As msnbotplugin.msnbotapp.ImsnBotPlugin.msnlists) Implements msnbotplugin.msnbotapp.ImsnBotPlugin.ContactAdded

    End Sub

    Public Sub ContactGroupAdded(ByVal ContactGroup As String) Implements msnbotplugin.msnbotapp.ImsnBotPlugin.ContactGroupAdded

    End Sub

    Public Sub ContactGroupChanged(ByVal ContactGroup As String) Implements msnbotplugin.msnbotapp.ImsnBotPlugin.ContactGroupChanged

    End Sub

    Public Sub ContactGroupRemoved(ByVal ContactGroup As String) Implements msnbotplugin.msnbotapp.ImsnBotPlugin.ContactGroupRemoved

    End Sub

    Public Sub ContactOffline(ByVal contact As msnbotplugin.msnbotapp.ImsnBotPlugin.MSNContact) Implements msnbotplugin.msnbotapp.ImsnBotPlugin.ContactOffline

    End Sub

    Public Sub ContactOnline(ByVal contact As msnbotplugin.msnbotapp.ImsnBotPlugin.MSNContact) Implements msnbotplugin.msnbotapp.ImsnBotPlugin.ContactOnline

    End Sub

    Public Sub ContactRemoved(ByVal contact As msnbotplugin.msnbotapp.ImsnBotPlugin.MSNContact, ByVal list As msnbotplugin.msnbotapp.ImsnBotPlugin.msnlists) Implements msnbotplugin.msnbotapp.ImsnBotPlugin.ContactRemoved

    End Sub

    Public Sub ContactStatusChange(ByVal contact As msnbotplugin.msnbotapp.ImsnBotPlugin.MSNContact, ByVal newStatus As msnbotplugin.msnbotapp.ImsnBotPlugin.contactStatus) Implements msnbotplugin.msnbotapp.ImsnBotPlugin.ContactStatusChange

    End Sub

    ''' <summary>
    ''' Returns this same instance, not a new control, so the host shows the very checkbox and text
    ''' box that MessageReceived reads. Every call returns the same object.
    ''' </summary>
    Public Function getVisualComponents() As System.Windows.Forms.UserControl Implements msnbotplugin.msnbotapp.ImsnBotPlugin.getVisualComponents
        Return Me
    End Function

    ''' <summary>
    ''' Auto-reply path: raises sendMessage only when the enable checkbox is ticked and the host has
    ''' marked the bot as connected.
    ''' </summary>
    Public Sub MessageReceived(ByVal message As String, ByVal contact As msnbotplugin.msnbotapp.ImsnBotPlugin.MSNContact) Implements msnbotplugin.msnbotapp.ImsnBotPlugin.MessageReceived
        ' Both tests must pass. Ticked but disconnected sends nothing, and unticked but connected
        ' sends nothing. VB's And evaluates both sides even when the first is False, which here
        ' costs only a property read and a field read.
        If Me.chk_enabled.Checked And Me.pIsBotConnected = True Then
            ' The text box is read on every message, so edits take effect on the next reply
            ' without re-enabling. An empty box still raises sendMessage, with an empty
            ' string.
            ' The reply goes to the sender's Email, so contact must not be Nothing. Sending is
            ' left to the host through the event.
            RaiseEvent sendMessage(contact.Email, txt_text2send.Text)
        End If
    End Sub

    ''' <summary>
    ''' Errors from the host are neither shown nor acted on, and the reply setting is left as it is.
    ''' </summary>
    Public Sub MSNErrorReceived(ByVal err As msnbotplugin.msnbotapp.ImsnBotPlugin.errorMessage) Implements msnbotplugin.msnbotapp.ImsnBotPlugin.MSNErrorReceived

    End Sub

    ''' <summary>
    ''' A contact adding the bot gets no greeting; only an incoming message produces a reply.
    ''' </summary>
    Public Sub ReverseAdded(ByVal contact As msnbotplugin.msnbotapp.ImsnBotPlugin.MSNContact) Implements msnbotplugin.msnbotapp.ImsnBotPlugin.ReverseAdded

    End Sub

    Public Sub ReverseRemoved(ByVal contact As msnbotplugin.msnbotapp.ImsnBotPlugin.MSNContact) Implements msnbotplugin.msnbotapp.ImsnBotPlugin.ReverseRemoved

    End Sub

    ''' <summary>
    ''' Nothing is refreshed after synchronization. The list properties still point to whatever
    ''' tables the host assigned.
    ''' </summary>
    Public Sub SynchronizationCompleted() Implements msnbotplugin.msnbotapp.ImsnBotPlugin.SynchronizationCompleted

    End Sub
#End Region

End Class
