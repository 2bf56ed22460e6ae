' Stand-in for the XihSolutions.DotMSN client library (no registry serves it, and the service it
' spoke to is gone): Messenger, its Credentials and ConnectivitySettings, and the conversations,
' talking to the stand-in server in stubs/MSNServer over its line protocol.

Public Class Credentials
    Public ClientID As String
    Public ClientCode As String
    Public Account As String
    Public Password As String
End Class

''' <summary>Where and how to reach the server; by default the stand-in on this machine</summary>
Public Class ConnectivitySettings
    Public Host As String = "localhost"
    Public Port As Integer = 1863
    Public ProxyType As ProxyType = ProxyType.None
    Public ProxyHost As String
    Public ProxyPort As Integer
    Public ProxyUsername As String
    Public ProxyPassword As String
    Public WebProxy As System.Net.WebProxy
End Class

Public Class Messenger
    Private pCredentials As New Credentials
    Private pSettings As New ConnectivitySettings
    Private pNS As NSMessageHandler
    Private pProcessor As NSMessageProcessor

    Public Event ConversationCreated(ByVal sender As Object, ByVal e As ConversationCreatedEventArgs)

    Public Sub New()
        pProcessor = New NSMessageProcessor(pSettings)
        pNS = New NSMessageHandler(Me, pProcessor)
    End Sub

    Public ReadOnly Property Credentials() As Credentials
        Get
            Return pCredentials
        End Get
    End Property
    Public ReadOnly Property ConnectivitySettings() As ConnectivitySettings
        Get
            Return pSettings
        End Get
    End Property
    Public ReadOnly Property Nameserver() As NSMessageHandler
        Get
            Return pNS
        End Get
    End Property
    Public ReadOnly Property NameserverProcessor() As NSMessageProcessor
        Get
            Return pProcessor
        End Get
    End Property
    Public ReadOnly Property Owner() As Owner
        Get
            Return pNS.Owner
        End Get
    End Property
    Public ReadOnly Property ContactList() As ContactList
        Get
            Return pNS.ContactList
        End Get
    End Property

    ''' <summary>Opens the connection and signs in on a thread of its own; the events tell how it went</summary>
    Public Sub Connect()
        pProcessor.start()
    End Sub

    ''' <summary>Signs off (raising SignedOff when signed in) and closes the connection</summary>
    Public Sub Disconnect()
        pNS.signOff(True)
    End Sub

    ''' <summary>A conversation the owner opens; Invite asks the server for the contact</summary>
    Public Function CreateConversation() As Conversation
        Dim conv As New Conversation(pNS, False)
        RaiseEvent ConversationCreated(Me, New ConversationCreatedEventArgs(conv, pNS.Owner))
        Return conv
    End Function

    ''' <summary>A contact's message: a conversation with no initiator, then its text</summary>
    Friend Sub messageArrived(ByVal sender As Contact, ByVal text As String)
        Dim conv As New Conversation(pNS, True)
        RaiseEvent ConversationCreated(Me, New ConversationCreatedEventArgs(conv, Nothing))
        conv.Switchboard.received(sender, text)
    End Sub
End Class

Public Class TextMessage
    Public Text As String
End Class

Public Class Conversation
    Private pSB As SBMessageHandler

    Friend Sub New(ByVal ns As NSMessageHandler, ByVal invited As Boolean)
        pSB = New SBMessageHandler(ns, invited)
    End Sub

    Public ReadOnly Property Switchboard() As SBMessageHandler
        Get
            Return pSB
        End Get
    End Property

    Public Sub Invite(ByVal mail As String)
        pSB.call(mail)
    End Sub
End Class

''' <summary>One conversation with one contact: CALL opens it, then MSG lines carry its text</summary>
Public Class SBMessageHandler
    Private pNS As NSMessageHandler
    Private pInvited As Boolean
    Private pMail As String
    Private pEstablished As Boolean

    Public Event TextMessageReceived(ByVal sender As Object, ByVal e As TextMessageEventArgs)
    Public Event ContactJoined(ByVal sender As Object, ByVal e As ContactEventArgs)

    Friend Sub New(ByVal ns As NSMessageHandler, ByVal invited As Boolean)
        pNS = ns
        pInvited = invited
    End Sub

    ''' <summary>True when a contact opened this conversation</summary>
    Public ReadOnly Property Invited() As Boolean
        Get
            Return pInvited
        End Get
    End Property
    Public ReadOnly Property IsSessionEstablished() As Boolean
        Get
            Return pEstablished
        End Get
    End Property

    Friend Sub [call](ByVal mail As String)
        pMail = mail
        pNS.waitForJoin(Me, mail)
        pNS.Send("CALL " & mail)
    End Sub

    Friend Sub joined(ByVal contact As Contact)
        pEstablished = True
        RaiseEvent ContactJoined(Me, New ContactEventArgs(contact))
    End Sub

    Friend Sub received(ByVal sender As Contact, ByVal text As String)
        pMail = sender.Mail
        pEstablished = True
        Dim msg As New TextMessage
        msg.Text = text
        RaiseEvent TextMessageReceived(Me, New TextMessageEventArgs(sender, msg))
    End Sub

    Public Sub SendTextMessage(ByVal message As TextMessage)
        ' The protocol carries one line per message.
        pNS.Send("MSG " & pMail & " " & message.Text.Replace(vbCr, " ").Replace(vbLf, " "))
    End Sub

    Public Sub Close()
        pEstablished = False
    End Sub
End Class
