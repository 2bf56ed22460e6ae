''' <summary>
''' Interface every msnbot plugin implements. The bot loads plugins\&lt;name&gt;.dll, creates the type
''' &lt;name&gt;.msnbotapp.&lt;name&gt;, tells it of its events through the Subs and lets it drive the bot
''' through the events.
''' </summary>
Public Interface ImsnBotPlugin

    ''' <summary>
    ''' Both sides use contactStatus. Contacts' presence uses it (MSNContact.Status,
    ''' ContactStatusChange), and so does the bot's own status (botStatus, BotStatusChanged,
    ''' requestBotStatusChange). A member added here therefore reaches plugins through both paths.
    ''' </summary>
    Enum contactStatus
        Online
        Busy
        BRB
        Away
        Phone
        Lunch
        Offline
        Hidden
        Idle
        Unknown
    End Enum

    ''' <summary>
    ''' The four msnlists values match the four Hashtable properties allowedList, blockedList,
    ''' forwardList and reverseList. One of them names the list in each request that takes a list,
    ''' and in the ContactAdded and ContactRemoved notices.
    ''' </summary>
    Enum msnlists
        allowedList
        blockedList
        forwardList
        reverseList
    End Enum

    ''' <summary>
    ''' errorMessage reaches the plugin through MSNErrorReceived. With no explicit values, each
    ''' member's number is its position counted from zero, so inserting or reordering members
    ''' changes the number behind every later name.
    ''' </summary>
    Enum errorMessage
        Already_in_list
        Already_in_opposite_list
        Already_in_the_same_place
        Already_logged_in
        Already_there
        Authentification_failed
        Bad_friend_file
        Create_connection_failed
        Database_connection_failed
        Database_server_error
        Domain_name_missing
        File_operation
        Internal_server_error
        Invalid_full_username
        Invalid_parameter
        Invalid_user
        Invalid_username
        List_full
        Memory_allocation_failed
        Missing_required_field
        Not_Logged_In
        Not_accepting_new_customers
        Not_allowed_when_offline
        Not_expected
        Not_online
        Peer_notification_server_down
        Sending_too_fast
        Server_busy
        Server_going_down
        Server_unavailable
        Session_overload
        Switchboard_failed
        Switchboard_transfer_failed
        Syntax_error
        Too_many_sessions
        Write_is_blocking
    End Enum

    ''' <summary>A contact as the bot hands it to plugins and to the interface</summary>
    Class MSNContact
        ''' <summary>
        ''' All thirteen fields are set only by the constructor, and every property below is
        ''' read-only. A contact object never changes after it is built, so a plugin that keeps one
        ''' holds the state at the moment the bot made it.
        ''' </summary>
        Private pName As String
        Private pEmail As String
        Private pBlocked As Boolean
        Private pOnAllowedList As Boolean
        Private pOnBlockedList As Boolean
        Private pOnReverseList As Boolean
        Private pOnForwardList As Boolean
        Private pContactGroup As String
        Private pStatus As contactStatus
        Private pHomePhone As String
        Private pMobilPager As String
        Private pMobilPhone As String
        Private pWorkPhone As String

        ''' <summary>
        ''' The thirteen arguments are positional, and several adjacent ones share a type: five
        ''' Booleans after email, and four phone strings at the end. Swapping two of them still
        ''' compiles, so every caller must keep exactly this order.
        ''' </summary>
        Public Sub New(ByVal name As String, ByVal email As String, ByVal blocked As Boolean, _
                ByVal onAllowedList As Boolean, ByVal onBlockedList As Boolean, ByVal onReverseList As Boolean, _
                ByVal onForwardList As Boolean, ByVal contactGroup As String, ByVal status As contactStatus, _
                ByVal homePhone As String, ByVal mobilPager As String, ByVal mobilPhone As String, ByVal workPhone As String)
            pName = name
            pEmail = email
            pBlocked = blocked
            pOnAllowedList = onAllowedList
            pOnBlockedList = onBlockedList
            pOnReverseList = onReverseList
            pOnForwardList = onForwardList
            pContactGroup = contactGroup
            pStatus = status
            pHomePhone = homePhone
            pMobilPager = mobilPager
            pMobilPhone = mobilPhone
            pWorkPhone = workPhone
        End Sub

        Public ReadOnly Property Name() As String
            Get
                Return pName
            End Get
        End Property

        Public ReadOnly Property Email() As String
            Get
                Return pEmail
            End Get
        End Property

        ''' <summary>
        ''' This is the status given at construction. Later presence changes do not update an
        ''' existing contact; they arrive as new calls such as ContactStatusChange.
        ''' </summary>
        Public ReadOnly Property Status() As contactStatus
            Get
                Return pStatus
            End Get
        End Property

        Public ReadOnly Property ContactGroup() As String
            Get
                Return pContactGroup
            End Get
        End Property

        Public ReadOnly Property HomePhone() As String
            Get
                Return pHomePhone
            End Get
        End Property

        Public ReadOnly Property MobilPhone() As String
            Get
                Return pMobilPhone
            End Get
        End Property

        Public ReadOnly Property WorkPhone() As String
            Get
                Return pWorkPhone
            End Get
        End Property

        Public ReadOnly Property MobilPager() As String
            Get
                Return pMobilPager
            End Get
        End Property
    End Class

    ' Requests from the plugin to the bot
    Event sendMessage(ByVal contact As String, ByVal message As String)
    ''' <summary>
    ''' Each event is the plugin's way to ask the bot to act. The plugin raises it and the bot, as
    ''' the subscriber, decides what to do, so raising one changes nothing unless the bot has
    ''' attached a handler.
    ''' </summary>
    Event sendMessageToForwardList(ByVal message As String)
    Event requestAddContact(ByVal emailAddress As String)
    ''' <summary>
    ''' Blocking also names, as an msnlists value, a list for the contact. Unblocking in
    ''' requestUnBlockContact takes only the address.
    ''' </summary>
    Event requestBlockContact(ByVal emailAddress As String, ByVal removeContactFromList As msnlists)
    Event requestBotStatusChange(ByVal newStatus As contactStatus)
    Event requestConnect()
    Event requestDisconnect()
    ''' <summary>
    ''' The request carries the current display name as well as the new one.
    ''' </summary>
    Event requestDisplayNameModification(ByVal currentDisplayName As String, ByVal newDisplayName As String)
    Event requestAutoReconnectModeChange(ByVal autoReconnect As Boolean)
    Event requestDisplayNameUpdate()
    Event requestListsUpdate(ByVal list As msnlists)
    Event requestRemoveContact(ByVal email As String)
    Event requestUnBlockContact(ByVal emailAddress As String)
    Event requestRemoveContactFromList(ByVal emailAddress As String, ByVal list As msnlists)

    ' State the bot hands to the plugin
    Property botName() As String
    ''' <summary>
    ''' These properties are read and written through the interface with no rule on who sets them
    ''' first. A plugin reading one before it is set sees the type's default: Nothing for strings
    ''' and Hashtables, False for Booleans, Online for botStatus.
    ''' </summary>
    Property botOwnerEmail() As String
    Property botStatus() As contactStatus
    ''' <summary>
    ''' The lists are plain untyped Hashtables, so the interface fixes neither key nor value type. A
    ''' plugin must already know what the bot stores in them.
    ''' </summary>
    Property allowedList() As Hashtable
    Property blockedList() As Hashtable
    Property forwardList() As Hashtable
    Property reverseList() As Hashtable
    Property applicationPluginsDirectoryPath() As String
    Property myConfigurationFilePath() As String
    Property displayName() As String
    Property isBotConnected() As Boolean
    Property isBotConnecting() As Boolean
    Property isAutoReconnectModeEnabled() As Boolean
    ''' <summary>
    ''' These three are the only read-only properties, so the plugin supplies its own name, author
    ''' and version, and the bot can only read them.
    ''' </summary>
    ReadOnly Property PluginName() As String
    ReadOnly Property PluginAuthor() As String
    ReadOnly Property PluginVersion() As String

    ' Events of the bot told to the plugin
    Sub BotDisplayNameChanged(ByVal newDisplayName As String)
    Sub BotStatusChanged(ByVal newStatus As contactStatus)
    Sub ConnectionFailure()
    Sub ContactAdded(ByVal contact As MSNContact, ByVal list As msnlists)
    Sub ContactRemoved(ByVal contact As MSNContact, ByVal list As msnlists)
    Sub ContactGroupAdded(ByVal ContactGroup As String)
    Sub ContactGroupChanged(ByVal ContactGroup As String)
    Sub ContactGroupRemoved(ByVal ContactGroup As String)
    Sub ContactOnline(ByVal contact As MSNContact)
    Sub ContactOffline(ByVal contact As MSNContact)
    ''' <summary>
    ''' Because an MSNContact is fixed once built, the new status comes as its own argument. A
    ''' plugin should not rely on contact.Status already being equal to newStatus.
    ''' </summary>
    Sub ContactStatusChange(ByVal contact As MSNContact, ByVal newStatus As contactStatus)
    ''' <summary>
    ''' The arguments are message then contact, the reverse of sendMessage's contact then message.
    ''' </summary>
    Sub MessageReceived(ByVal message As String, ByVal contact As MSNContact)
    Sub MSNErrorReceived(ByVal err As errorMessage)
    Sub ReverseAdded(ByVal contact As MSNContact)
    Sub ReverseRemoved(ByVal contact As MSNContact)
    Sub SynchronizationCompleted()
    ''' <summary>
    ''' This is the only Function in the interface. It returns a Windows Forms UserControl, so every
    ''' plugin depends on Windows Forms even if it has nothing to show.
    ''' </summary>
    Function getVisualComponents() As UserControl

End Interface
