' Stand-in for the name-server classes of the XihSolutions.DotMSN client library (no registry
' serves it): NSMessageProcessor holds the TCP connection to the stand-in server in
' stubs/MSNServer (directly, or through a SOCKS4, SOCKS5 or HTTP CONNECT proxy), and
' NSMessageHandler reads its lines and raises the events.

Public Class NSMessageProcessor
    Private pSettings As ConnectivitySettings
    Private pClient As TcpClient
    Private pWriter As StreamWriter
    Private pAttempt As Integer
    Friend Handler As NSMessageHandler

    Public Event ConnectionEstablished(ByVal sender As Object, ByVal e As EventArgs)
    Public Event ConnectionClosed(ByVal sender As Object, ByVal e As EventArgs)
    Public Event ConnectionException(ByVal sender As Object, ByVal e As ExceptionEventArgs)
    Public Event ConnectingException(ByVal sender As Object, ByVal e As ExceptionEventArgs)

    Friend Sub New(ByVal settings As ConnectivitySettings)
        pSettings = settings
    End Sub

    ''' <summary>Starts a connection attempt on its own thread</summary>
    Friend Sub start()
        Dim attempt As Integer
        SyncLock Me
            attempt = pAttempt
        End SyncLock
        Dim t As New System.Threading.Thread(Sub() run(attempt))
        t.IsBackground = True
        t.Start()
    End Sub

    Private Sub run(ByVal attempt As Integer)
        Dim client As TcpClient = Nothing
        Try
            client = open()
            SyncLock Me
                ' A Disconnect during the attempt cancels it.
                If attempt <> pAttempt Then Throw New IOException("Connection aborted.")
                pClient = client
                pWriter = New StreamWriter(client.GetStream(), New UTF8Encoding(False))
                pWriter.NewLine = vbLf
                pWriter.AutoFlush = True
            End SyncLock
        Catch ex As Exception
            If client IsNot Nothing Then client.Close()
            RaiseEvent ConnectingException(Me, New ExceptionEventArgs(ex))
            Return
        End Try
        RaiseEvent ConnectionEstablished(Me, EventArgs.Empty)
        Handler.connected()

        Dim reader As New StreamReader(client.GetStream(), New UTF8Encoding(False))
        Dim line As String
        Dim failure As Exception = New IOException("The server closed the connection.")
        Do
            Try
                line = reader.ReadLine()
            Catch ex As Exception
                failure = ex
                Exit Do
            End Try
            If line Is Nothing Then Exit Do
            Handler.process(line)
        Loop

        ' Only a connection that nobody closed on purpose is reported as lost.
        SyncLock Me
            If pClient IsNot client Then Return
            pClient = Nothing
            pWriter = Nothing
        End SyncLock
        client.Close()
        Handler.lost()
        RaiseEvent ConnectionException(Me, New ExceptionEventArgs(failure))
    End Sub

    Friend Sub Send(ByVal line As String)
        SyncLock Me
            If pWriter Is Nothing Then Return
            Try
                pWriter.WriteLine(line)
            Catch ex As Exception
                ' The reading thread reports the broken connection.
            End Try
        End SyncLock
    End Sub

    Friend Sub close()
        Dim client As TcpClient
        SyncLock Me
            pAttempt += 1
            client = pClient
            pClient = Nothing
            pWriter = Nothing
        End SyncLock
        If client IsNot Nothing Then
            client.Close()
            RaiseEvent ConnectionClosed(Me, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>Connects to the server, through the proxy the settings name</summary>
    Private Function open() As TcpClient
        Dim client As New TcpClient
        Try
            If pSettings.ProxyType <> ProxyType.None Then
                client.Connect(pSettings.ProxyHost, pSettings.ProxyPort)
                If pSettings.ProxyType = ProxyType.Socks4 Then
                    socks4(client.GetStream())
                Else
                    socks5(client.GetStream())
                End If
            ElseIf pSettings.WebProxy IsNot Nothing Then
                client.Connect(pSettings.WebProxy.Address.Host, pSettings.WebProxy.Address.Port)
                httpConnect(client.GetStream(), pSettings.WebProxy.Address)
            Else
                client.Connect(pSettings.Host, pSettings.Port)
            End If
        Catch
            client.Close()
            Throw
        End Try
        Return client
    End Function

    Private Function portBytes() As Byte()
        Return New Byte() {CByte(pSettings.Port >> 8), CByte(pSettings.Port And 255)}
    End Function

    Private Shared Function readBytes(ByVal s As Stream, ByVal count As Integer) As Byte()
        Dim buffer(count - 1) As Byte
        Dim done As Integer = 0
        While done < count
            Dim n As Integer = s.Read(buffer, done, count - done)
            If n <= 0 Then Throw New IOException("The proxy closed the connection.")
            done += n
        End While
        Return buffer
    End Function

    Private Sub socks4(ByVal s As Stream)
        Dim ip As System.Net.IPAddress = System.Net.Dns.GetHostAddresses(pSettings.Host).First(Function(a) a.AddressFamily = AddressFamily.InterNetwork)
        Dim request As New List(Of Byte)({4, 1})
        request.AddRange(portBytes())
        request.AddRange(ip.GetAddressBytes())
        request.AddRange(Encoding.ASCII.GetBytes(If(pSettings.ProxyUsername, "")))
        request.Add(0)
        s.Write(request.ToArray(), 0, request.Count)
        If readBytes(s, 8)(1) <> &H5A Then Throw New IOException("The SOCKS4 proxy refused the connection.")
    End Sub

    Private Sub socks5(ByVal s As Stream)
        Dim user As String = If(pSettings.ProxyUsername, "")
        Dim password As String = If(pSettings.ProxyPassword, "")
        If user = "" Then
            s.Write(New Byte() {5, 1, 0}, 0, 3)
        Else
            s.Write(New Byte() {5, 2, 0, 2}, 0, 4)
        End If
        Dim method As Byte = readBytes(s, 2)(1)
        If method = 2 And user <> "" Then
            Dim auth As New List(Of Byte)({1, CByte(user.Length)})
            auth.AddRange(Encoding.UTF8.GetBytes(user))
            auth.Add(CByte(password.Length))
            auth.AddRange(Encoding.UTF8.GetBytes(password))
            s.Write(auth.ToArray(), 0, auth.Count)
            If readBytes(s, 2)(1) <> 0 Then Throw New IOException("The SOCKS5 proxy refused the user name or password.")
        ElseIf method <> 0 Then
            Throw New IOException("The SOCKS5 proxy accepts none of the offered methods.")
        End If
        Dim host As Byte() = Encoding.ASCII.GetBytes(pSettings.Host)
        Dim request As New List(Of Byte)({5, 1, 0, 3, CByte(host.Length)})
        request.AddRange(host)
        request.AddRange(portBytes())
        s.Write(request.ToArray(), 0, request.Count)
        Dim reply As Byte() = readBytes(s, 4)
        If reply(1) <> 0 Then Throw New IOException("The SOCKS5 proxy refused the connection (" & reply(1) & ").")
        ' Skip the bound address and port.
        Select Case reply(3)
            Case 1
                readBytes(s, 4 + 2)
            Case 4
                readBytes(s, 16 + 2)
            Case Else
                readBytes(s, readBytes(s, 1)(0) + 2)
        End Select
    End Sub

    Private Sub httpConnect(ByVal s As Stream, ByVal proxy As Uri)
        Dim target As String = pSettings.Host & ":" & pSettings.Port
        Dim request As String = "CONNECT " & target & " HTTP/1.0" & vbCrLf & "Host: " & target & vbCrLf
        If proxy.UserInfo <> "" Then
            request &= "Proxy-Authorization: Basic " & Convert.ToBase64String(Encoding.UTF8.GetBytes(Uri.UnescapeDataString(proxy.UserInfo))) & vbCrLf
        End If
        Dim bytes As Byte() = Encoding.ASCII.GetBytes(request & vbCrLf)
        s.Write(bytes, 0, bytes.Length)
        ' Read the answer byte by byte up to the blank line, so that nothing of the server's
        ' own lines is taken.
        Dim answer As New StringBuilder
        While Not answer.ToString().EndsWith(vbCrLf & vbCrLf)
            answer.Append(ChrW(readBytes(s, 1)(0)))
        End While
        Dim status As String = answer.ToString().Split(" "c)(1)
        If status <> "200" Then Throw New IOException("The HTTP proxy refused the connection: " & answer.ToString().Split(CChar(vbCr))(0))
    End Sub
End Class

Public Class NSMessageHandler
    Private pMessenger As Messenger
    Private pProcessor As NSMessageProcessor
    Private pOwner As Owner
    Private pContactList As New ContactList
    Private pGroups As New Dictionary(Of String, ContactGroup)
    Private pJoins As New List(Of KeyValuePair(Of String, SBMessageHandler))
    Private pSignedIn As Boolean
    Public cultureInfo As cultureType

    Public Event SignedIn(ByVal sender As Object, ByVal e As EventArgs)
    Public Event SignedOff(ByVal sender As Object, ByVal e As SignedOffEventArgs)
    Public Event SynchronizationCompleted(ByVal sender As Object, ByVal e As EventArgs)
    Public Event AuthenticationError(ByVal sender As Object, ByVal e As ExceptionEventArgs)
    Public Event ExceptionOccurred(ByVal sender As Object, ByVal e As ExceptionEventArgs)
    Public Event ServerErrorReceived(ByVal sender As Object, ByVal e As MSNErrorEventArgs)
    Public Event ContactAdded(ByVal sender As Object, ByVal e As ListMutateEventArgs)
    Public Event ContactRemoved(ByVal sender As Object, ByVal e As ListMutateEventArgs)
    Public Event ReverseAdded(ByVal sender As Object, ByVal e As ContactEventArgs)
    Public Event ReverseRemoved(ByVal sender As Object, ByVal e As ContactEventArgs)
    Public Event ContactOnline(ByVal sender As Object, ByVal e As ContactEventArgs)
    Public Event ContactOffline(ByVal sender As Object, ByVal e As ContactEventArgs)
    Public Event ContactStatusChanged(ByVal sender As Object, ByVal e As ContactStatusChangeEventArgs)
    ' The stand-in server has no command that changes groups, so these are never raised.
    Public Event ContactGroupAdded(ByVal sender As Object, ByVal e As ContactGroupEventArgs)
    Public Event ContactGroupChanged(ByVal sender As Object, ByVal e As ContactGroupEventArgs)
    Public Event ContactGroupRemoved(ByVal sender As Object, ByVal e As ContactGroupEventArgs)

    Friend Sub New(ByVal messenger As Messenger, ByVal processor As NSMessageProcessor)
        pMessenger = messenger
        pProcessor = processor
        pProcessor.Handler = Me
        pOwner = New Owner(Me)
    End Sub

    Public ReadOnly Property IsSignedIn() As Boolean
        Get
            Return pSignedIn
        End Get
    End Property
    Public ReadOnly Property ContactList() As ContactList
        Get
            Return pContactList
        End Get
    End Property
    Friend ReadOnly Property Owner() As Owner
        Get
            Return pOwner
        End Get
    End Property

    Public Sub AddNewContact(ByVal mail As String)
        Send("ADD FL " & mail)
        Send("ADD AL " & mail)
    End Sub
    Public Sub RemoveContact(ByVal contact As Contact)
        Send("REM FL " & contact.Mail)
    End Sub
    Public Sub BlockContact(ByVal contact As Contact)
        ' The server keeps a contact off the allowed and blocked lists at once.
        If contact.OnAllowedList Then Send("REM AL " & contact.Mail)
        Send("ADD BL " & contact.Mail)
    End Sub
    Public Sub UnBlockContact(ByVal contact As Contact)
        Send("REM BL " & contact.Mail)
        Send("ADD AL " & contact.Mail)
    End Sub

    Friend Sub Send(ByVal line As String)
        pProcessor.Send(line)
    End Sub

    Friend Sub waitForJoin(ByVal sb As SBMessageHandler, ByVal mail As String)
        SyncLock pJoins
            pJoins.Add(New KeyValuePair(Of String, SBMessageHandler)(mail.ToLowerInvariant(), sb))
        End SyncLock
    End Sub

    ''' <summary>The oldest conversation waiting for mail, taken off the waiting list (Nothing if none)</summary>
    Private Function takeJoin(ByVal mail As String) As SBMessageHandler
        SyncLock pJoins
            Dim i As Integer = pJoins.FindIndex(Function(j) j.Key = mail.ToLowerInvariant())
            If i < 0 Then Return Nothing
            Dim sb As SBMessageHandler = pJoins(i).Value
            pJoins.RemoveAt(i)
            Return sb
        End SyncLock
    End Function

    Friend Sub connected()
        ' Sends the account and password as plain text on one LOGIN line, where the real library
        ' signs in with a ticket from the Passport service.
        Send("LOGIN " & pMessenger.Credentials.Account & " " & pMessenger.Credentials.Password)
    End Sub

    Friend Sub lost()
        pSignedIn = False
        pOwner.pStatus = PresenceStatus.Offline
    End Sub

    Friend Sub signOff(ByVal sayGoodbye As Boolean)
        ' Taken and cleared at once: the server answers OUT with OUT on the reading thread.
        Dim wasSignedIn As Boolean
        SyncLock pOwner
            wasSignedIn = pSignedIn
            lost()
        End SyncLock
        If wasSignedIn And sayGoodbye Then Send("OUT")
        pProcessor.close()
        If wasSignedIn Then RaiseEvent SignedOff(Me, New SignedOffEventArgs)
    End Sub

    Private Function contactOf(ByVal mail As String) As Contact
        SyncLock pContactList.pContacts
            If Not pContactList.pContacts.ContainsKey(mail) Then pContactList.pContacts(mail) = New Contact(Me, mail)
            Return pContactList.pContacts(mail)
        End SyncLock
    End Function

    Private Shared Function listOf(ByVal code As String) As MSNLists
        Select Case code
            Case "FL"
                Return MSNLists.ForwardList
            Case "AL"
                Return MSNLists.AllowedList
            Case "BL"
                Return MSNLists.BlockedList
            Case "RL"
                Return MSNLists.ReverseList
        End Select
        Throw New FormatException("Unknown list " & code)
    End Function

    ''' <summary>Handles one line from the server</summary>
    Friend Sub process(ByVal line As String)
        Try
            Dim p As String() = line.Split(" "c)
            Dim c As Contact
            Select Case p(0)
                Case "OK" ' OK mail name
                    p = line.Split(New Char() {" "c}, 3)
                    SyncLock pContactList.pContacts
                        pContactList.pContacts.Clear()
                    End SyncLock
                    pGroups.Clear()
                    pOwner.pMail = p(1)
                    pOwner.pName = p(2)
                    pSignedIn = True
                    RaiseEvent SignedIn(Me, EventArgs.Empty)
                Case "GROUP" ' GROUP name
                    pGroups(p(1)) = New ContactGroup(p(1))
                Case "CONTACT" ' CONTACT mail lists status group name
                    p = line.Split(New Char() {" "c}, 6)
                    c = contactOf(p(1))
                    For Each code As Char In p(2)
                        If "FABR".Contains(code) Then c.pLists(listOf(code & "L")) = True
                    Next
                    c.pStatus = FromCode(p(3))
                    If pGroups.ContainsKey(p(4)) Then c.pGroup = pGroups(p(4))
                    c.pName = p(5)
                Case "SYNC"
                    RaiseEvent SynchronizationCompleted(Me, EventArgs.Empty)
                Case "STATUS" ' STATUS code
                    pOwner.statusAnswered(FromCode(p(1)))
                Case "NAME" ' NAME name
                    pOwner.nameAnswered(line.Substring(Math.Min(5, line.Length)))
                Case "PRESENCE" ' PRESENCE mail code name
                    p = line.Split(New Char() {" "c}, 4)
                    c = contactOf(p(1))
                    Dim before As PresenceStatus = c.pStatus
                    c.pName = p(3)
                    c.pStatus = FromCode(p(2))
                    If c.pStatus <> before Then
                        If before = PresenceStatus.Offline Then RaiseEvent ContactOnline(Me, New ContactEventArgs(c))
                        If c.pStatus = PresenceStatus.Offline Then RaiseEvent ContactOffline(Me, New ContactEventArgs(c))
                        RaiseEvent ContactStatusChanged(Me, New ContactStatusChangeEventArgs(c))
                    End If
                Case "ADD", "REM" ' ADD list mail name / REM list mail
                    p = line.Split(New Char() {" "c}, 4)
                    Dim list As MSNLists = listOf(p(1))
                    c = contactOf(p(2))
                    If p.Length > 3 Then c.pName = p(3)
                    c.pLists(list) = (p(0) = "ADD")
                    If list = MSNLists.ReverseList And p(0) = "ADD" Then
                        RaiseEvent ReverseAdded(Me, New ContactEventArgs(c))
                    ElseIf list = MSNLists.ReverseList Then
                        RaiseEvent ReverseRemoved(Me, New ContactEventArgs(c))
                    ElseIf p(0) = "ADD" Then
                        RaiseEvent ContactAdded(Me, New ListMutateEventArgs(c, list))
                    Else
                        RaiseEvent ContactRemoved(Me, New ListMutateEventArgs(c, list))
                    End If
                Case "JOIN" ' JOIN mail name
                    p = line.Split(New Char() {" "c}, 3)
                    c = contactOf(p(1))
                    c.pName = p(2)
                    Dim sb As SBMessageHandler = takeJoin(p(1))
                    If sb IsNot Nothing Then sb.joined(c)
                ' Text from a contact comes over this one name-server connection here, whereas the
                ' real library receives it over a separate switchboard connection for each
                ' conversation.
                Case "MSG" ' MSG mail text
                    p = line.Split(New Char() {" "c}, 3)
                    pMessenger.messageArrived(contactOf(p(1)), If(p.Length > 2, p(2), ""))
                Case "ERR" ' ERR code name request
                    If Not pSignedIn And p.Length > 3 AndAlso p(3) = "LOGIN" Then
                        RaiseEvent AuthenticationError(Me, New ExceptionEventArgs(New UnauthorizedAccessException("Authentication failed for " & pMessenger.Credentials.Account)))
                    Else
                        ' A refused CALL: no one joins the conversation that waited for it.
                        If p.Length > 4 AndAlso p(3) = "CALL" Then takeJoin(p(4))
                        RaiseEvent ServerErrorReceived(Me, New MSNErrorEventArgs(CType(CInt(p(1)), MSNError)))
                    End If
                Case "OUT"
                    signOff(False)
            End Select
        Catch ex As Exception
            Try
                RaiseEvent ExceptionOccurred(Me, New ExceptionEventArgs(ex))
            Catch
            End Try
        End Try
    End Sub
End Class
