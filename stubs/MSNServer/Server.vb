' Stand-in for the MSN messenger service, which no longer exists: accounts from a data file,
' sign-in with password check, contact lists, presence, display names and messages relayed
' between signed-in accounts, over a plain line protocol (see README, "Stand-in MSN server").

''' <summary>One account of the data file and its state</summary>
Public Class Account
    Public Mail As String
    Public Password As String
    Public Name As String
    Public Forward As New List(Of String)
    Public Allowed As New List(Of String)
    Public Blocked As New List(Of String)
    Public Groups As New Dictionary(Of String, String) ' forward contact -> group
    Public Status As String = "FLN"
    Friend Session As Session

    Public Function List(ByVal code As String) As List(Of String)
        Select Case code
            Case "FL"
                Return Forward
            Case "AL"
                Return Allowed
            Case "BL"
                Return Blocked
        End Select
        Return Nothing
    End Function
End Class

''' <summary>One client connection</summary>
Friend Class Session
    Private pServer As Server
    Private pClient As TcpClient
    Private pWriter As StreamWriter
    Public Account As Account

    Public Sub New(ByVal server As Server, ByVal client As TcpClient)
        pServer = server
        pClient = client
        pWriter = New StreamWriter(client.GetStream(), New UTF8Encoding(False))
        pWriter.NewLine = vbLf
        pWriter.AutoFlush = True
    End Sub

    Public Sub Run()
        Try
            Dim reader As New StreamReader(pClient.GetStream(), New UTF8Encoding(False))
            Dim line As String = reader.ReadLine()
            While line IsNot Nothing
                pServer.Handle(Me, line)
                line = reader.ReadLine()
            End While
        Catch ex As Exception
            ' The client went away.
        End Try
        pServer.Leave(Me)
    End Sub

    Public Sub Send(ByVal line As String)
        SyncLock pWriter
            Try
                pWriter.WriteLine(line)
            Catch ex As Exception
                ' Its reading thread ends the session.
            End Try
        End SyncLock
    End Sub

    Public Sub Close()
        pClient.Close()
    End Sub
End Class

Public Class Server
    Private Shared ReadOnly Statuses() As String = {"NLN", "BSY", "BRB", "AWY", "PHN", "LUN", "HDN", "IDL"}
    Private pAccounts As New Dictionary(Of String, Account)
    Private pSessions As New List(Of Session)
    Private pListener As TcpListener
    Private pLock As New Object
    ''' <summary>Where the server writes what it receives; Nothing for silence</summary>
    Public Log As TextWriter

    ''' <summary>Reads the accounts: mail|password|name|forward|allowed|blocked</summary>
    Public Sub New(ByVal dataFile As String)
        For Each line As String In File.ReadAllLines(dataFile)
            If line.Trim() = "" OrElse line.StartsWith("#") Then Continue For
            Dim f As String() = (line & "|||||").Split("|"c)
            Dim a As New Account
            a.Mail = f(0).Trim().ToLowerInvariant()
            a.Password = f(1)
            a.Name = f(2).Trim()
            For Each entry As String In f(3).Split(","c)
                Dim mailAndGroup As String() = entry.Trim().ToLowerInvariant().Split("/"c)
                If mailAndGroup(0) = "" Then Continue For
                a.Forward.Add(mailAndGroup(0))
                If mailAndGroup.Length > 1 Then a.Groups(mailAndGroup(0)) = entry.Trim().Split("/"c)(1)
            Next
            a.Allowed.AddRange(mails(f(4)))
            a.Blocked.AddRange(mails(f(5)))
            pAccounts(a.Mail) = a
        Next
    End Sub

    Private Shared Function mails(ByVal field As String) As IEnumerable(Of String)
        Return field.Split(","c).Select(Function(m) m.Trim().ToLowerInvariant()).Where(Function(m) m <> "")
    End Function

    Public ReadOnly Property Port() As Integer
        Get
            Return CType(pListener.LocalEndpoint, IPEndPoint).Port
        End Get
    End Property

    ''' <summary>Listens on the port (0 for any free one) and serves each client on its own thread</summary>
    Public Sub Start(ByVal port As Integer)
        pListener = New TcpListener(IPAddress.Any, port)
        pListener.Server.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
        pListener.Start()
        Dim t As New System.Threading.Thread(AddressOf accept)
        t.IsBackground = True
        t.Start()
    End Sub

    Private Sub accept()
        Try
            While True
                Dim s As New Session(Me, pListener.AcceptTcpClient())
                SyncLock pLock
                    pSessions.Add(s)
                End SyncLock
                Dim t As New System.Threading.Thread(AddressOf s.Run)
                t.IsBackground = True
                t.Start()
            End While
        Catch ex As Exception
            ' The listener was stopped.
        End Try
    End Sub

    ''' <summary>Stops listening and drops every client, as a server that goes away</summary>
    Public Sub [Stop]()
        pListener.Stop()
        SyncLock pLock
            For Each s As Session In pSessions
                s.Close()
            Next
        End SyncLock
    End Sub

    Private Function find(ByVal mail As String) As Account
        If pAccounts.ContainsKey(mail) Then Return pAccounts(mail)
        Return Nothing
    End Function

    ''' <summary>The status that viewer sees of a</summary>
    Private Shared Function visible(ByVal a As Account, ByVal viewer As String) As String
        If a.Session Is Nothing OrElse a.Status = "HDN" OrElse a.Blocked.Contains(viewer) Then Return "FLN"
        Return a.Status
    End Function

    Private Sub tell(ByVal target As Account, ByVal line As String)
        If target IsNot Nothing AndAlso target.Session IsNot Nothing Then target.Session.Send(line)
    End Sub

    ''' <summary>Tells the signed-in accounts that have a on their forward list how they now see it</summary>
    Private Sub presenceOf(ByVal a As Account)
        For Each w As Account In pAccounts.Values
            If w.Forward.Contains(a.Mail) Then tell(w, "PRESENCE " & a.Mail & " " & visible(a, w.Mail) & " " & a.Name)
        Next
    End Sub

    Private Shared Sub fail(ByVal s As Session, ByVal code As Integer, ByVal name As String, ByVal request As String)
        ' Errors go back as ERR with the number, the error name and the request text, while the
        ' MSN notification server answered with the bare three-digit code and the client's
        ' transaction ID.
        s.Send("ERR " & code & " " & name & " " & request)
    End Sub

    Friend Sub Handle(ByVal s As Session, ByVal line As String)
        SyncLock pLock
            ' Commands are plain words split on spaces and carry no transaction ID, whereas every
            ' MSN client command carried a TrID that the server echoed in its reply.
            Dim p As String() = line.Trim().Split(" "c)
            Dim cmd As String = p(0).ToUpperInvariant()
            If Log IsNot Nothing Then Log.WriteLine(If(s.Account Is Nothing, "?", s.Account.Mail) & ": " & If(cmd = "LOGIN", "LOGIN", line))
            If cmd = "" Then Return
            If s.Account Is Nothing And cmd <> "LOGIN" And cmd <> "OUT" Then
                fail(s, 302, "NotLoggedIn", line)
                Return
            End If
            Dim a As Account = s.Account
            Dim target As Account = Nothing
            If p.Length > 2 And (cmd = "ADD" Or cmd = "REM") Then target = find(p(2).ToLowerInvariant())
            If p.Length > 1 And cmd <> "ADD" And cmd <> "REM" Then target = find(p(1).ToLowerInvariant())
            Select Case cmd
                Case "LOGIN" ' LOGIN mail password
                    If p.Length < 2 Then
                        fail(s, 300, "MissingRequiredField", "LOGIN")
                    ElseIf a IsNot Nothing Then
                        fail(s, 207, "AlreadyLoggedIn", "LOGIN")
                    ElseIf target Is Nothing OrElse p.Length < 3 OrElse target.Password <> line.Trim().Split(New Char() {" "c}, 3)(2) Then
                        fail(s, 911, "AuthenticationFailed", "LOGIN " & p(1))
                    Else
                        login(s, target)
                    End If
                Case "STATUS" ' STATUS code
                    If p.Length < 2 OrElse Not Statuses.Contains(p(1)) Then
                        fail(s, 201, "InvalidParameter", line)
                    ElseIf a.Status = p(1) Then
                        fail(s, 218, "AlreadyInMode", line)
                    Else
                        a.Status = p(1)
                        s.Send("STATUS " & a.Status)
                        presenceOf(a)
                    End If
                Case "NAME" ' NAME display name
                    Dim name As String = line.Trim().Substring(4).Trim()
                    If name = "" Then
                        fail(s, 201, "InvalidParameter", line)
                    Else
                        a.Name = name
                        s.Send("NAME " & name)
                        presenceOf(a)
                    End If
                Case "ADD", "REM" ' ADD list mail / REM list mail
                    changeList(s, a, target, p, line)
                Case "CALL", "MSG" ' CALL mail / MSG mail text
                    If p.Length < 2 OrElse (cmd = "MSG" And p.Length < 3) Then
                        fail(s, 200, "SyntaxError", line)
                    ElseIf target Is Nothing Then
                        fail(s, 205, "InvalidUser", line)
                    ElseIf visible(target, a.Mail) = "FLN" Then
                        fail(s, 217, "UserNotOnline", line)
                    ElseIf cmd = "CALL" Then
                        ' This answers JOIN at once and tells the callee nothing, whereas in MSN a
                        ' conversation needed a switchboard server, where the caller's CAL invited
                        ' the contact and JOI arrived only once the contact joined.
                        s.Send("JOIN " & target.Mail & " " & target.Name)
                    Else
                        ' The text goes straight to the target's own connection, with no
                        ' switchboard session and none of the MIME headers that MSN's MSG carried.
                        tell(target, "MSG " & a.Mail & " " & line.Trim().Split(New Char() {" "c}, 3)(2))
                    End If
                Case "OUT"
                    s.Send("OUT")
                    Leave(s)
                Case Else
                    fail(s, 200, "SyntaxError", line)
            End Select
        End SyncLock
    End Sub

    Private Sub login(ByVal s As Session, ByVal a As Account)
        ' A second sign-in of the same account signs the first one off.
        If a.Session IsNot Nothing Then
            ' The displaced session gets a plain OUT, while MSN sent OUT OTH to say that the
            ' account had signed in elsewhere.
            a.Session.Send("OUT")
            Leave(a.Session)
        End If
        s.Account = a
        a.Session = s
        a.Status = "FLN"
        s.Send("OK " & a.Mail & " " & a.Name)
        For Each g As String In a.Groups.Values.Distinct()
            s.Send("GROUP " & g)
        Next
        Dim reverse As List(Of String) = pAccounts.Values.Where(Function(o) o.Forward.Contains(a.Mail)).Select(Function(o) o.Mail).ToList()
        For Each mail As String In a.Forward.Union(a.Allowed).Union(a.Blocked).Union(reverse)
            Dim other As Account = find(mail)
            Dim lists As String = If(a.Forward.Contains(mail), "F", "") & If(a.Allowed.Contains(mail), "A", "") & _
                If(a.Blocked.Contains(mail), "B", "") & If(reverse.Contains(mail), "R", "")
            s.Send("CONTACT " & mail & " " & lists & " " & If(other Is Nothing, "FLN", visible(other, a.Mail)) & " " & _
                If(a.Groups.ContainsKey(mail), a.Groups(mail), "-") & " " & If(other Is Nothing, mail, other.Name))
        Next
        s.Send("SYNC")
    End Sub

    Private Sub changeList(ByVal s As Session, ByVal a As Account, ByVal target As Account, ByVal p As String(), ByVal line As String)
        If p.Length < 3 Then
            fail(s, 200, "SyntaxError", line)
            Return
        End If
        Dim code As String = p(1).ToUpperInvariant()
        Dim mail As String = p(2).ToLowerInvariant()
        Dim list As List(Of String) = a.List(code)
        Dim adding As Boolean = (p(0).ToUpperInvariant() = "ADD")
        If list Is Nothing Then
            fail(s, 201, "InvalidParameter", line)
        ElseIf Not mail.Contains("@") Then
            fail(s, 208, "InvalidUsername", line)
        ElseIf target Is Nothing Then
            fail(s, 205, "InvalidUser", line)
        ElseIf adding And list.Contains(mail) Then
            fail(s, 215, "UserAlreadyOnList", line)
        ElseIf adding And ((code = "AL" And a.Blocked.Contains(mail)) Or (code = "BL" And a.Allowed.Contains(mail))) Then
            fail(s, 219, "UserInOppositeList", line)
        ElseIf Not adding And Not list.Contains(mail) Then
            fail(s, 201, "InvalidParameter", line)
        ElseIf adding Then
            list.Add(mail)
            s.Send("ADD " & code & " " & mail & " " & target.Name)
            If code = "FL" Then
                tell(target, "ADD RL " & a.Mail & " " & a.Name)
                s.Send("PRESENCE " & mail & " " & visible(target, a.Mail) & " " & target.Name)
            ElseIf target.Forward.Contains(a.Mail) Then
                tell(target, "PRESENCE " & a.Mail & " " & visible(a, mail) & " " & a.Name)
            End If
        Else
            list.Remove(mail)
            s.Send("REM " & code & " " & mail)
            If code = "FL" Then
                a.Groups.Remove(mail)
                tell(target, "REM RL " & a.Mail)
            ElseIf target.Forward.Contains(a.Mail) Then
                tell(target, "PRESENCE " & a.Mail & " " & visible(a, mail) & " " & a.Name)
            End If
        End If
    End Sub

    ''' <summary>Ends a session: its account goes offline for the others</summary>
    Friend Sub Leave(ByVal s As Session)
        SyncLock pLock
            pSessions.Remove(s)
            Dim a As Account = s.Account
            s.Account = Nothing
            If a IsNot Nothing AndAlso a.Session Is s Then
                a.Session = Nothing
                a.Status = "FLN"
                presenceOf(a)
            End If
        End SyncLock
        s.Close()
    End Sub
End Class
