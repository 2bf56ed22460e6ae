' Stand-in for the enums and event-argument classes of the XihSolutions.DotMSN client library
' (no registry serves it). Only the members msnbot.vb uses; the codes are those of the stand-in
' server in stubs/MSNServer.

Public Enum PresenceStatus
    Unknown
    Offline
    Online
    Busy
    BRB
    Away
    Phone
    Lunch
    Hidden
    Idle
End Enum

Public Enum MSNLists
    ForwardList
    AllowedList
    BlockedList
    ReverseList
End Enum

Public Enum ProxyType
    None
    Socks4
    Socks5
End Enum

Public Enum cultureType
    en_US
    fr_FR
    es_AR
End Enum

''' <summary>Error codes the stand-in server answers with (ERR code name)</summary>
Public Enum MSNError
    SyntaxError = 200
    InvalidParameter = 201
    InvalidUser = 205
    MissingDomain = 206
    AlreadyLoggedIn = 207
    InvalidUsername = 208
    InvalidFullUsername = 209
    UserListFull = 210
    UserAlreadyOnList = 215
    UserAlreadyThere = 216
    UserNotOnline = 217
    AlreadyInMode = 218
    UserInOppositeList = 219
    SwitchboardFailed = 280
    SwitchboardTransferFailed = 281
    MissingRequiredField = 300
    NotLoggedIn = 302
    InternalServerError = 500
    DBServerError = 501
    FileOperationFailed = 510
    MemoryAllocationFailed = 520
    ServerIsBusy = 600
    ServerIsUnavailable = 601
    PeerNameServerDown = 602
    DatabaseConnectionFailed = 603
    ServerGoingDown = 604
    CreateConnectionFailed = 707
    WriteIsBlocking = 711
    SessionIsOverloaded = 712
    TooManyCalls = 713
    NotExpected = 715
    BadFriendFile = 717
    AuthenticationFailed = 911
    NotAllowedWhenOffline = 913
    NotAcceptingNewUsers = 920
    TooManySessions = 800
End Enum

Public Class ExceptionEventArgs
    Inherits EventArgs
    Private pException As Exception
    Public Sub New(ByVal ex As Exception)
        pException = ex
    End Sub
    Public ReadOnly Property Exception() As Exception
        Get
            Return pException
        End Get
    End Property
End Class

Public Class SignedOffEventArgs
    Inherits EventArgs
End Class

Public Class StatusChangeEventArgs
    Inherits EventArgs
End Class

Public Class ContactEventArgs
    Inherits EventArgs
    Private pContact As Contact
    Public Sub New(ByVal c As Contact)
        pContact = c
    End Sub
    Public ReadOnly Property Contact() As Contact
        Get
            Return pContact
        End Get
    End Property
End Class

Public Class ContactStatusChangeEventArgs
    Inherits ContactEventArgs
    Public Sub New(ByVal c As Contact)
        MyBase.New(c)
    End Sub
End Class

Public Class ListMutateEventArgs
    Inherits ContactEventArgs
    Private pList As MSNLists
    Public Sub New(ByVal c As Contact, ByVal list As MSNLists)
        MyBase.New(c)
        pList = list
    End Sub
    Public ReadOnly Property AffectedList() As MSNLists
        Get
            Return pList
        End Get
    End Property
End Class

Public Class ContactGroupEventArgs
    Inherits EventArgs
    Private pGroup As ContactGroup
    Public Sub New(ByVal g As ContactGroup)
        pGroup = g
    End Sub
    Public ReadOnly Property ContactGroup() As ContactGroup
        Get
            Return pGroup
        End Get
    End Property
End Class

Public Class MSNErrorEventArgs
    Inherits EventArgs
    Private pError As MSNError
    Public Sub New(ByVal err As MSNError)
        pError = err
    End Sub
    Public ReadOnly Property MSNError() As MSNError
        Get
            Return pError
        End Get
    End Property
End Class

Public Class ConversationCreatedEventArgs
    Inherits EventArgs
    Private pConversation As Conversation
    Private pInitiator As Object
    Public Sub New(ByVal conv As Conversation, ByVal initiator As Object)
        pConversation = conv
        pInitiator = initiator
    End Sub
    Public ReadOnly Property Conversation() As Conversation
        Get
            Return pConversation
        End Get
    End Property
    ''' <summary>Nothing when a contact opened the conversation</summary>
    Public ReadOnly Property Initiator() As Object
        Get
            Return pInitiator
        End Get
    End Property
End Class

Public Class TextMessageEventArgs
    Inherits EventArgs
    Private pSender As Contact
    Private pMessage As TextMessage
    Public Sub New(ByVal sender As Contact, ByVal message As TextMessage)
        pSender = sender
        pMessage = message
    End Sub
    Public ReadOnly Property Sender() As Contact
        Get
            Return pSender
        End Get
    End Property
    Public ReadOnly Property Message() As TextMessage
        Get
            Return pMessage
        End Get
    End Property
End Class

''' <summary>Presence codes of the stand-in server's protocol</summary>
Friend Module StatusCodes
    Private ReadOnly codes() As String = {"UNK", "FLN", "NLN", "BSY", "BRB", "AWY", "PHN", "LUN", "HDN", "IDL"}

    Public Function ToCode(ByVal status As PresenceStatus) As String
        Return codes(status)
    End Function

    Public Function FromCode(ByVal code As String) As PresenceStatus
        Dim i As Integer = Array.IndexOf(codes, code)
        If i < 0 Then Return PresenceStatus.Unknown
        Return CType(i, PresenceStatus)
    End Function
End Module
