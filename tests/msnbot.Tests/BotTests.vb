''' <summary>
''' What a bot does, through msnbot's own code, against the stand-in server started on a free port
''' with the accounts shipped beside it (bot@localhost and its contacts alice, bob, carol, dave).
''' </summary>
Public Class BotTests
    Implements IDisposable

    Private ReadOnly server As MSNServer.Server
    Private ReadOnly port As Integer
    Private ReadOnly appPath As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
    Private bots As New List(Of Bot)

    Public Sub New()
        server = New MSNServer.Server(Path.Combine(appPath, "accounts.txt"))
        server.Start(0)
        port = server.Port
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each b As Bot In bots
            b.autoReconnect = False
            b.disconnect()
        Next
        server.Stop()
    End Sub

    Private Function newBot(Optional ByVal password As String = "botpass") As Bot
        Dim b As New Bot
        bots.Add(b)
        b.applicationPath = appPath
        b.Name = "tester"
        b.setOwner("bot@localhost", password)
        b.setConnection("localhost", port)
        b.setPlugin("defaultPlugin")
        Return b
    End Function

    Private Function connected(ByVal b As Bot) As Bot
        b.connect()
        ' The plug-in hears of the connection last, once lists, name and spooler are ready.
        Assert.True(Wait.Until(Function() CType(b.getPluginUserControl(), ImsnBotPlugin).isBotConnected))
        Return b
    End Function

    Private Shared Function answerMachine(ByVal b As Bot, ByVal enabled As Boolean, ByVal text As String) As ImsnBotPlugin
        Dim plugin As UserControl = b.getPluginUserControl()
        CType(plugin.Controls.Find("chk_enabled", True)(0), CheckBox).Checked = enabled
        CType(plugin.Controls.Find("txt_text2send", True)(0), TextBox).Text = text
        Return CType(plugin, ImsnBotPlugin)
    End Function

    <Fact>
    Public Sub PluginIsLoadedByNameAndListedFromThePluginsFolder()
        Dim loaded As String = Nothing
        Dim b As New Bot
        b.applicationPath = appPath
        AddHandler b.pluginLoaded, Sub(s, name) loaded = name
        b.setPlugin("defaultPlugin")
        Assert.Equal("Default MSNBOT Plugin : answer machine", loaded)
        Assert.Equal("Default MSNBOT Plugin : answer machine", b.activePluginName)
        Assert.Equal("Jean Dupont", b.activePluginAuthor)
        Assert.Equal("v1.0", b.activePluginVersion)

        ' A missing plug-in falls back to the default one but keeps the requested name.
        b.setPlugin("noSuchPlugin")
        Assert.Equal("Default MSNBOT Plugin : answer machine", b.activePluginName)
        Assert.Equal("noSuchPlugin", b.activePlugin)

        Dim manager As New msnbot.msnbotapp.msnbot
        manager.applicationPath = appPath
        Dim names As New List(Of String)
        Dim e As IEnumerator = manager.pluginEnumerator
        While e.MoveNext()
            names.Add(e.Current)
        End While
        Assert.Equal({"defaultPlugin.dll"}, names)
    End Sub

    <Fact>
    Public Sub AnswerMachineRepliesOnlyWhenEnabledAndConnected()
        Dim b As Bot = newBot()
        Dim replies As New List(Of String)
        Dim plugin As ImsnBotPlugin = answerMachine(b, True, "I am away")
        AddHandler plugin.sendMessage, Sub(mail, text) replies.Add(mail & ":" & text)
        Dim alice As New ImsnBotPlugin.MSNContact("Alice", "alice@localhost", False, True, False, True, True, "", ImsnBotPlugin.contactStatus.Online, "", "", "", "")

        plugin.MessageReceived("hello", alice)
        Assert.Empty(replies)

        connected(b)
        plugin.MessageReceived("hello", alice)
        Assert.Equal({"alice@localhost:I am away"}, replies)

        answerMachine(b, False, "I am away")
        plugin.MessageReceived("hello", alice)
        Assert.Single(replies)
    End Sub

    <Fact>
    Public Sub SignsInWithTheListsOfTheDataFile()
        Dim b As Bot = newBot()
        Dim signedIn As Boolean
        AddHandler b.connected, Sub(s) signedIn = True
        connected(b)
        Assert.True(signedIn)
        Assert.Equal({"alice@localhost", "bob@localhost"}, b.forwardList.Keys.Cast(Of String).OrderBy(Function(k) k))
        Assert.Equal({"alice@localhost", "bob@localhost"}, b.allowedList.Keys.Cast(Of String).OrderBy(Function(k) k))
        Assert.Equal({"carol@localhost"}, b.blockedList.Keys.Cast(Of String))
        Assert.Equal({"alice@localhost", "bob@localhost", "carol@localhost"}, b.reverseList.Keys.Cast(Of String).OrderBy(Function(k) k))
        Dim alice As ImsnBotPlugin.MSNContact = b.forwardList("alice@localhost")
        Assert.Equal("Alice", alice.Name)
        Assert.Equal("Friends", alice.ContactGroup)
        Assert.Equal(ImsnBotPlugin.contactStatus.Offline, alice.Status)
    End Sub

    <Fact>
    Public Sub ContactPresenceReachesTheBot()
        Dim b As Bot = connected(newBot())
        Dim seen As New List(Of String)
        AddHandler b.contactOnline, Sub(s, c) seen.Add("online " & c.Email)
        AddHandler b.statusChange, Sub(s, c, st) seen.Add(st.ToString() & " " & c.Email)
        AddHandler b.contactOffline, Sub(s, c) seen.Add("offline " & c.Email)
        Dim bob As New LineClient(port, "bob@localhost", "bob")
        bob.Send("STATUS BSY")
        Assert.True(Wait.Until(Function() b.forwardList("bob@localhost").Status = ImsnBotPlugin.contactStatus.Busy))
        bob.Dispose()
        Assert.True(Wait.Until(Function() seen.Contains("Offline bob@localhost")))
        Assert.Equal({"online bob@localhost", "Online bob@localhost", "Busy bob@localhost", "offline bob@localhost", "Offline bob@localhost"}, seen)
    End Sub

    <Fact>
    Public Sub ContactMessageReachesTheBotAndTheAnswerComesBack()
        Using alice As New LineClient(port, "alice@localhost", "alice")
            Dim b As Bot = newBot()
            answerMachine(b, True, "The bot is away")
            Dim received As String = Nothing
            AddHandler b.messageReceived, Sub(s, text, contact) received = contact.Email & ":" & text
            connected(b)
            alice.Send("MSG bot@localhost Hello bot")
            Assert.True(Wait.Until(Function() received IsNot Nothing))
            Assert.Equal("alice@localhost:Hello bot", received)
            Assert.True(alice.Received("MSG bot@localhost The bot is away"))
        End Using
    End Sub

    <Fact>
    Public Sub AMessageToAContactWhoNeverJoinsDoesNotHoldBackTheNextOne()
        Using alice As New LineClient(port, "alice@localhost", "alice")
            Dim b As Bot = connected(newBot())
            Dim errors As New List(Of ImsnBotPlugin.errorMessage)
            AddHandler b.errorReceived, Sub(s, err) errors.Add(err)
            Assert.True(Wait.Until(Function() b.forwardList("alice@localhost").Status = ImsnBotPlugin.contactStatus.Online))
            b.sendMessage("alice@localhost", "first")
            b.sendMessage("alice@localhost", "unanswered")
            Assert.True(alice.Received("MSG bot@localhost first"))
            ' hidden when the second conversation opens: the server refuses it, alice never joins
            alice.Send("STATUS HDN")
            Assert.True(Wait.Until(Function() errors.Count >= 1))
            alice.Send("STATUS NLN")
            Assert.True(Wait.Until(Function() b.forwardList("alice@localhost").Status = ImsnBotPlugin.contactStatus.Online))
            b.sendMessage("alice@localhost", "next")
            Assert.True(alice.Received("MSG bot@localhost next", 20))
        End Using
    End Sub

    <Fact>
    Public Sub StatusAndDisplayNameReachTheContact()
        Using alice As New LineClient(port, "alice@localhost", "alice")
            Dim b As Bot = connected(newBot())
            Dim status As ImsnBotPlugin.contactStatus
            AddHandler b.botStatusChanged, Sub(s, st) status = st
            b.changeBotStatus(ImsnBotPlugin.contactStatus.Away)
            Assert.True(alice.Received("PRESENCE bot@localhost AWY"))
            Assert.True(Wait.Until(Function() status = ImsnBotPlugin.contactStatus.Away))
            Assert.Equal(ImsnBotPlugin.contactStatus.Away, b.status)

            b.modifyDisplayName("Robot Answer")
            Assert.True(alice.Received("PRESENCE bot@localhost AWY Robot Answer"))
            Assert.True(Wait.Until(Function() b.displayName = "Robot Answer"))
        End Using
    End Sub

    <Fact>
    Public Sub DisplayNameSetOfflineIsAppliedOnSignIn()
        Using alice As New LineClient(port, "alice@localhost", "alice")
            Dim b As Bot = newBot()
            b.modifyDisplayName("Waiting Name")
            connected(b)
            Assert.True(alice.Received("PRESENCE bot@localhost NLN Waiting Name"))
        End Using
    End Sub

    <Fact>
    Public Sub AddRemoveBlockAndUnblockChangeBothSides()
        Using dave As New LineClient(port, "dave@localhost", "dave"), alice As New LineClient(port, "alice@localhost", "alice")
            Dim b As Bot = connected(newBot())

            b.addContact("dave@localhost")
            Assert.True(dave.Received("ADD RL bot@localhost"))
            Assert.True(Wait.Until(Function() b.forwardList.ContainsKey("dave@localhost") And b.allowedList.ContainsKey("dave@localhost")))

            b.removeContact("dave@localhost")
            Assert.True(dave.Received("REM RL bot@localhost"))
            Assert.True(Wait.Until(Function() Not b.forwardList.ContainsKey("dave@localhost")))

            b.blockContact("alice@localhost")
            Assert.True(Wait.Until(Function() b.blockedList.ContainsKey("alice@localhost") And Not b.allowedList.ContainsKey("alice@localhost")))
            Assert.True(alice.Received("PRESENCE bot@localhost FLN"))

            b.unBlockContact("alice@localhost")
            Assert.True(Wait.Until(Function() b.allowedList.ContainsKey("alice@localhost") And Not b.blockedList.ContainsKey("alice@localhost")))
            Assert.True(alice.Received("PRESENCE bot@localhost NLN"))
        End Using
    End Sub

    <Fact>
    Public Sub ServerErrorsReachTheBot()
        Dim b As Bot = connected(newBot())
        Dim errors As New List(Of ImsnBotPlugin.errorMessage)
        AddHandler b.errorReceived, Sub(s, err) errors.Add(err)
        b.addContact("nobody@localhost")
        ' refused twice: on the forward and on the allowed list
        Assert.True(Wait.Until(Function() errors.Count >= 2))
        Assert.Equal(ImsnBotPlugin.errorMessage.Invalid_user, errors(0))
        errors.Clear()
        b.changeBotStatus(ImsnBotPlugin.contactStatus.Online)
        Assert.True(Wait.Until(Function() errors.Count >= 1))
        Assert.Equal(ImsnBotPlugin.errorMessage.Already_in_the_same_place, errors(0))
    End Sub

    <Fact>
    Public Sub ProxySettingsAreUsedToReachTheServer()
        Using proxy As New TestProxy
            Dim b As Bot = newBot()
            b.proxyHost = "localhost"
            b.proxyPort = proxy.Port
            b.proxyUsername = "socksuser"
            b.proxyPassword = "sockspass"
            b.webProxyHost = "localhost"
            b.webProxyPort = proxy.Port
            b.webProxyUsername = "webuser"
            b.webProxyPassword = "webpass"
            For Each type As Bot.proxyTypes In {Bot.proxyTypes.Socks5Only, Bot.proxyTypes.Socks4andHTTP, Bot.proxyTypes.HTTPOnly}
                b.proxyType = type
                b.proxyEnabled = True
                connected(b)
                b.disconnect()
                Assert.True(Wait.Until(Function() Not b.IsConnected))
            Next
            Assert.Equal({"socks5 socksuser:sockspass", "socks4 socksuser", "http webuser:webpass"}, proxy.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub WrongPasswordRaisesAuthenticationError()
        Dim b As Bot = newBot("wrong")
        Dim failed As Boolean
        AddHandler b.authenticationError, Sub(s) failed = True
        b.connect()
        Assert.True(Wait.Until(Function() failed))
        Assert.False(b.IsConnected)
        Assert.False(b.IsBotConnecting)
    End Sub

    <Fact>
    Public Sub ConnectingWithoutServerGivesConnectionFailure()
        server.Stop()
        Dim b As Bot = newBot()
        Dim failure As String = Nothing
        AddHandler b.connectionFailure, Sub(s, message) failure = message
        b.connect()
        Assert.True(Wait.Until(Function() failure IsNot Nothing))
        Assert.False(b.IsBotConnecting)
    End Sub

    <Fact>
    Public Sub AutoReconnectSignsInAgainOnceTheServerIsBack()
        Dim b As Bot = connected(newBot())
        b.autoReconnect = True
        Dim lost As Boolean
        AddHandler b.connectionFailure, Sub(s, message) lost = True
        server.Stop()
        Assert.True(Wait.Until(Function() lost And Not b.IsConnected))
        Dim again As New MSNServer.Server(Path.Combine(appPath, "accounts.txt"))
        again.Start(port)
        Try
            Assert.True(Wait.Until(Function() b.IsConnected And b.forwardList.Count = 2, 30))
        Finally
            b.autoReconnect = False
            b.disconnect()
            again.Stop()
        End Try
    End Sub
End Class
