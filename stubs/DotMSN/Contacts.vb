' Stand-in for the contact classes of the XihSolutions.DotMSN client library (no registry serves
' it): Contact, ContactGroup, Owner and the contact lists, kept from the answers of the stand-in
' server in stubs/MSNServer. Changing a list flag or the owner's name or status only asks the
' server; the value changes when its answer comes back.

Public Class ContactGroup
    Private pName As String
    Public Sub New(ByVal name As String)
        pName = name
    End Sub
    Public ReadOnly Property Name() As String
        Get
            Return pName
        End Get
    End Property
End Class

Public Class Contact
    Private pNS As NSMessageHandler
    Private pMail As String
    Friend pName As String
    Friend pStatus As PresenceStatus = PresenceStatus.Offline
    Friend pGroup As ContactGroup
    Friend pLists As New Dictionary(Of MSNLists, Boolean)

    Friend Sub New(ByVal ns As NSMessageHandler, ByVal mail As String)
        pNS = ns
        pMail = mail
        pName = mail
    End Sub

    Friend Function IsOn(ByVal list As MSNLists) As Boolean
        Return pLists.ContainsKey(list) AndAlso pLists(list)
    End Function

    Private Sub ask(ByVal list As String, ByVal value As Boolean, ByVal current As Boolean)
        If value <> current Then pNS.Send(If(value, "ADD ", "REM ") & list & " " & pMail)
    End Sub

    Public ReadOnly Property Mail() As String
        Get
            Return pMail
        End Get
    End Property
    Public ReadOnly Property Name() As String
        Get
            Return pName
        End Get
    End Property
    Public ReadOnly Property Status() As PresenceStatus
        Get
            Return pStatus
        End Get
    End Property
    Public ReadOnly Property ContactGroup() As ContactGroup
        Get
            Return pGroup
        End Get
    End Property
    Public ReadOnly Property Blocked() As Boolean
        Get
            Return IsOn(MSNLists.BlockedList)
        End Get
    End Property
    Public Property OnAllowedList() As Boolean
        Get
            Return IsOn(MSNLists.AllowedList)
        End Get
        Set(ByVal Value As Boolean)
            ask("AL", Value, OnAllowedList)
        End Set
    End Property
    Public Property OnForwardList() As Boolean
        Get
            Return IsOn(MSNLists.ForwardList)
        End Get
        Set(ByVal Value As Boolean)
            ask("FL", Value, OnForwardList)
        End Set
    End Property
    Public ReadOnly Property OnBlockedList() As Boolean
        Get
            Return IsOn(MSNLists.BlockedList)
        End Get
    End Property
    Public ReadOnly Property OnReverseList() As Boolean
        Get
            Return IsOn(MSNLists.ReverseList)
        End Get
    End Property
    ' The stand-in server keeps no phone numbers or mobile devices.
    Public ReadOnly Property HomePhone() As String
        Get
            Return ""
        End Get
    End Property
    Public ReadOnly Property WorkPhone() As String
        Get
            Return ""
        End Get
    End Property
    Public ReadOnly Property MobilePhone() As String
        Get
            Return ""
        End Get
    End Property
    Public ReadOnly Property MobileDevice() As Boolean
        Get
            Return False
        End Get
    End Property
End Class

''' <summary>The signed-in account itself</summary>
Public Class Owner
    Private pNS As NSMessageHandler
    Friend pMail As String
    Friend pName As String
    Friend pStatus As PresenceStatus = PresenceStatus.Offline

    Public Event ScreenNameChanged(ByVal sender As Object, ByVal e As EventArgs)
    Public Event StatusChanged(ByVal sender As Object, ByVal e As StatusChangeEventArgs)

    Friend Sub New(ByVal ns As NSMessageHandler)
        pNS = ns
    End Sub

    Public ReadOnly Property Mail() As String
        Get
            Return pMail
        End Get
    End Property
    Public Property Name() As String
        Get
            Return pName
        End Get
        Set(ByVal Value As String)
            pNS.Send("NAME " & Value)
        End Set
    End Property
    Public Property Status() As PresenceStatus
        Get
            Return pStatus
        End Get
        Set(ByVal Value As PresenceStatus)
            pNS.Send("STATUS " & ToCode(Value))
        End Set
    End Property

    Friend Sub nameAnswered(ByVal name As String)
        pName = name
        RaiseEvent ScreenNameChanged(Me, EventArgs.Empty)
    End Sub
    Friend Sub statusAnswered(ByVal status As PresenceStatus)
        pStatus = status
        RaiseEvent StatusChanged(Me, New StatusChangeEventArgs)
    End Sub
End Class

''' <summary>
''' The contacts of one list, taken when the property is read, so that the server's answers can
''' change the lists while a caller walks through them.
''' </summary>
Public Class ContactListEnumerator
    Implements IEnumerable, IEnumerator
    Private pItems As Contact()
    Private pIndex As Integer = -1

    Friend Sub New(ByVal items As Contact())
        pItems = items
    End Sub
    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Reset()
        Return Me
    End Function
    Public ReadOnly Property Current() As Object Implements IEnumerator.Current
        Get
            Return pItems(pIndex)
        End Get
    End Property
    Public Function MoveNext() As Boolean Implements IEnumerator.MoveNext
        pIndex += 1
        Return pIndex < pItems.Length
    End Function
    Public Sub Reset() Implements IEnumerator.Reset
        pIndex = -1
    End Sub
End Class

Public Class ContactList
    Friend ReadOnly pContacts As New Dictionary(Of String, Contact)(StringComparer.OrdinalIgnoreCase)

    Private Function onList(ByVal list As MSNLists) As ContactListEnumerator
        SyncLock pContacts
            Return New ContactListEnumerator(pContacts.Values.Where(Function(c) c.IsOn(list)).ToArray())
        End SyncLock
    End Function

    Public ReadOnly Property Forward() As ContactListEnumerator
        Get
            Return onList(MSNLists.ForwardList)
        End Get
    End Property
    Public ReadOnly Property Allowed() As ContactListEnumerator
        Get
            Return onList(MSNLists.AllowedList)
        End Get
    End Property
    Public ReadOnly Property BlockedList() As ContactListEnumerator
        Get
            Return onList(MSNLists.BlockedList)
        End Get
    End Property
    Public ReadOnly Property Reverse() As ContactListEnumerator
        Get
            Return onList(MSNLists.ReverseList)
        End Get
    End Property
End Class
