' Manages a set of MSN bots. The outer class reads each bot's settings from the current user's
' registry, builds bot objects, and writes them back, encrypting stored passwords with a key
' derived from the caller's key string. Each nested bot wraps a DotMSN Messenger and keeps local
' tables of its four contact lists. It relays network events both as its own .NET events and as
' calls on a plug-in loaded by name from the plugins folder under applicationPath; plug-ins drive
' the bot back through request events that map onto its public methods. Outgoing text is queued to
' a spooler thread that opens one conversation per message, while a one-second check timer and a
' ten-second reconnect timer, gated by the connecting, first-connection and abort flags, decide
' when a dropped bot reconnects.
Imports msnbotplugin.msnbotapp

''' <summary>
''' Admin name, hashed password and language live on this object and go to the Configuration subkey.
''' Each bot's settings sit in a subkey of bots named after the bot, so bot names double as registry
''' key names. Two bots with the same name would both be found as the first by findBot, and both
''' written into one key by saveConfiguration.
''' </summary>
Public Class msnbot

       ''' <summary>
       ''' The load, save and plug-in scan methods report registry and file errors only through this
       ''' event, from their catch blocks. A caller that does not handle it never learns that
       ''' loading or saving stopped part-way.
       ''' </summary>
       Event fatalError(ByVal ex As Exception)
       ''' <summary>
       ''' Raised only at the end of a successful loadConfiguration. An exception part-way raises
       ''' fatalError instead and leaves the bots built so far in the list.
       ''' </summary>
       Event configurationLoaded()

       ''' <summary>
       ''' Bots are kept in insertion order. getLastBot, findBot's returned index and the per-bot
       ''' setup in loadConfiguration all rely on a new bot being appended at the end.
       ''' </summary>
       Private pBotsList As New ArrayList
       Private pAppPath As String
       Private pAdminName As String
       Private pAdminPassword As String
       Private pLanguage As String
       ''' <summary>
       ''' Holds bare file names with extension, such as "echo.dll", not full paths. It is refilled
       ''' by updatePluginList, and loadConfiguration checks membership by appending ".dll" to the
       ''' stored plug-in name.
       ''' </summary>
       Private pPluginsList As New ArrayList

       ''' <summary>Bot Enumerator</summary>
       Public ReadOnly Property botEnumerator() As IEnumerator
           Get
               ' The enumerator runs over the live ArrayList, so adding or deleting a bot while a
               ' caller is still enumerating makes the next MoveNext throw
               ' InvalidOperationException.
               Return pBotsList.GetEnumerator()
           End Get
       End Property

       ''' <summary>Plugin enumerator</summary>
       Public ReadOnly Property pluginEnumerator() As IEnumerator
           Get
               ' The plugins directory is rescanned on every read, so the enumeration reflects the
               ' files on disk at that moment. If the scan fails, fatalError is raised and the
               ' previous list is enumerated instead.
               updatePluginList()
               Return pPluginsList.GetEnumerator
           End Get
       End Property

       ''' <summary>The application path</summary>
       Public Property applicationPath() As String
           Get
               Return pAppPath
           End Get
           Set(ByVal Value As String)
               ' addBot copies this into each bot only when the bot is created, so a later change
               ' does not reach existing bots. It must be set before loadConfiguration, because
               ' both the plug-in scan and plug-in loading build their paths from it.
               pAppPath = Value
           End Set
       End Property

       ''' <summary>The administrator name</summary>
       Public ReadOnly Property adminName() As String
           Get
               Return pAdminName
           End Get
       End Property

       ''' <summary>The administrator password hashed with MD5</summary>
       Public ReadOnly Property adminPassword() As String
           Get
               ' Holds the Base64 text produced by cryptAdminPassword, or whatever was read from
               ' the registry, and never the clear password.
               Return pAdminPassword
           End Get
       End Property

       ''' <summary>The application language</summary>
       Public Property language() As String
           Get
               Return pLanguage
           End Get
           Set(ByVal Value As String)
               ' Passed to each bot as its culture. The bot's culture setter understands "EN",
               ' "FR" and "ES" and treats any other value, Nothing included, as "EN".
               pLanguage = Value
           End Set
       End Property

       ' *********************************************************************************
       ' *********************************************************************************
       ' ***************************    METHODS    ***************************************
       ' *********************************************************************************
       ' *********************************************************************************

       ''' <summary>New msnbot</summary>
       Public Sub addBot()

           ' The bot constructor already creates the messenger, the lists, the timers and the
           ' spooler thread. The two copies that follow reach the new bot through getLastBot,
           ' which works only because Add appended it. The bot has no plug-in yet, and connect and
           ' every network handler dereference the plug-in, so setPlugin must run before the bot
           ' connects.
           pBotsList.Add(New bot())
           getLastBot.applicationPath = Me.applicationPath
           getLastBot.culture = pLanguage
       End Sub

       ''' <summary>Delete a bot</summary>
       ''' <param name="botName">The bot name to delete</param>
       Public Sub deleteBot(ByVal botName As String)

           Dim botPosition As Integer

           ' findBot returns the index of the first bot whose name matches, or -1. For an unknown
           ' name nothing happens here: neither the list nor the registry is touched.
           botPosition = findBot(botName)
           If botPosition <> -1 Then

               ' The bot leaves the list before its registry key is deleted.
               ' deleteBotConfiguration swallows its own errors, so the bot is gone from memory
               ' even if the key could not be removed. The removed bot object is not told to
               ' disconnect.
               pBotsList.RemoveAt(botPosition)
               deleteBotConfiguration(botName)
           End If
       End Sub

       ''' <summary>
       ''' Load administrator configuration from the registry
       ''' </summary>
       ''' <remarks>Admin configuration key is HKCU\Software\Lanlavia Technology\Configuration</remarks>
       Public Sub loadAdminConfiguration()

           Dim configKey As Microsoft.Win32.RegistryKey
           Dim softwareKey As Microsoft.Win32.RegistryKey

           Try

               ' The key is opened read-only. If the key or its Configuration subkey is missing,
               ' OpenSubKey yields Nothing and the next call throws, which reaches fatalError with
               ' the three fields unchanged.
               softwareKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Lanlavia Technology")
               configKey = softwareKey.OpenSubKey("Configuration")

               ' GetValue returns Object and is assigned by implicit conversion, so an absent
               ' value stores Nothing in the field.
               pAdminName = configKey.GetValue("name")
               pAdminPassword = configKey.GetValue("password")
               ' The language read here is what loadConfiguration later gives to every bot.
               ' Calling this method first is therefore what gives loaded bots the stored
               ' language; without it they fall back to "EN".
               pLanguage = configKey.GetValue("language")

               softwareKey.Close()
               configKey.Close()

           Catch ex As Exception
               RaiseEvent fatalError(ex)
           End Try
       End Sub

       ''' <summary>
       ''' Load bots configuration from the registry
       ''' </summary>
       ''' <remarks>Bots are stored under HKCU\Software\Lanlavia Technology\bots</remarks>
       Public Sub loadConfiguration(ByVal key As String)

           ' The plug-in list is refreshed first so the existence check further down sees the
           ' files currently on disk. The bot list is then cleared, so a reload replaces the bots
           ' rather than appending copies. The previous bot objects are dropped without being
           ' disconnected.
           Dim k As Integer

           'plugin list initialization
           updatePluginList()

           'Bots list initialization
           pBotsList.Clear()

           Try

               Dim softwareKey As Microsoft.Win32.RegistryKey
               Dim configKey As Microsoft.Win32.RegistryKey
               Dim botsKey As Microsoft.Win32.RegistryKey
               Dim botNameList() As String

               Dim botOwner As String
               Dim botName As String
               Dim botPassword As String
               Dim botDisplayName As String
               Dim botServer As String
               Dim botConnectionPort As Integer
               Dim botPlugin As String
               Dim botAutoReconnect As Boolean

               Dim botProxyHost As String
               Dim botProxyPort As Integer
               Dim botProxySocksPassword As String
               Dim botProxyWebPassword As String
               Dim botProxyType As String
               Dim botProxyState As Boolean

               Dim botProxySocksUsername As String
               Dim botProxyWebHost As String
               Dim botProxyWebPort As Integer
               Dim botProxyWebUsername As String

               ' The key path is the same one used by loadAdminConfiguration. A missing bots
               ' subkey makes GetSubKeyNames throw, so no bot is created and only fatalError is
               ' raised.
               softwareKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Lanlavia Technology")
               configKey = softwareKey.OpenSubKey("Configuration")
               botsKey = softwareKey.OpenSubKey("bots")
               ' Subkey names become bot names. saveConfiguration later uses bot.Name to find the
               ' same subkey again.
               botNameList = botsKey.GetSubKeyNames()

               ' With no bot subkeys the loop is skipped, but the keys are still closed and
               ' configurationLoaded is raised with an empty list.
               If botNameList.Length <> 0 Then
                   For k = 0 To botNameList.Length - 1

                       Dim botKey As Microsoft.Win32.RegistryKey = botsKey.OpenSubKey(botNameList(k))
                       botName = botNameList(k)
                       botDisplayName = botKey.GetValue("DisplayName")
                       botOwner = botKey.GetValue("Owner")
                       ' A missing value arrives as Nothing, which VB compares equal to "", so
                       ' decryptPassword returns "". Malformed text and a wrong key also end in
                       ' its catch and return "". A bad key therefore produces blank passwords
                       ' rather than an error.
                       botPassword = decryptPassword(botKey.GetValue("Password"), key)


                       'get the good address and the port
                       botServer = botKey.GetValue("Server")
                       ' Implicit conversion turns a missing Port value (Nothing) into 0.
                       ' saveConfiguration writes ports as Integer, so they come back as numbers.
                       botConnectionPort = botKey.GetValue("Port")

                       botPlugin = botKey.GetValue("ActivePlugin")
                       ' saveConfiguration writes Booleans through SetValue, which stores them as
                       ' the strings "True" or "False". VB conversion turns those back into
                       ' Booleans here, and a missing value becomes False.
                       botAutoReconnect = botKey.GetValue("AutoReconnect")

                       'Load proxy configuration
                       ' A missing host is read as "", since the hosts are later written back with
                       ' ToString.
                       botProxyHost = botKey.GetValue("ProxyHost", "")
                       botProxyWebHost = botKey.GetValue("WebProxyHost", "")
                       ' A missing port converts to 0. The proxyEnabled setter treats 0 as unset
                       ' and skips that proxy when it applies the settings.
                       botProxyPort = botKey.GetValue("ProxyPort")
                       botProxyWebPort = botKey.GetValue("WebProxyPort")

                       botProxySocksUsername = botKey.GetValue("ProxyUsername")
                       botProxyWebUsername = botKey.GetValue("WebProxyUsername")

                       ' Both proxy passwords use the same key and the same empty-on-failure rule
                       ' as the owner password.
                       botProxySocksPassword = decryptPassword(botKey.GetValue("ProxyPassword"), key)
                       botProxyWebPassword = decryptPassword(botKey.GetValue("WebProxyPassword"), key)

                       ' ProxyType holds an enum member name written by saveConfiguration through
                       ' ToString. ProxyEnabled holds a Boolean stored as text.
                       botProxyType = botKey.GetValue("ProxyType")
                       botProxyState = botKey.GetValue("ProxyEnabled")

                       'Create bots objects
                       addBot()


                       'Do the job
                       getLastBot.Name = botName
                       ' The name set just above, the owner email set here and the applicationPath
                       ' copied by addBot must all be in place before setPlugin. setPlugin builds
                       ' the plug-in's configuration path from the application path and bot name
                       ' and hands the owner email to the plug-in.
                       getLastBot.setOwner(botOwner, botPassword)

                       ' The messenger's host and port are overwritten only when they differ from
                       ' the literals setConnection compares against.
                       getLastBot.setConnection(botServer, botConnectionPort)


                       'is plugin exist ?

                       If pPluginsList.Contains(botPlugin + ".dll") = True Then
                           ' Contains compares exact, case-sensitive strings. A stored plug-in
                           ' "Echo" with a file echo.dll falls back to defaultPlugin, and so does
                           ' a missing ActivePlugin, since Nothing + ".dll" gives ".dll".
                           getLastBot.setPlugin(botPlugin)
                       Else
                           getLastBot.setPlugin("defaultPlugin")
                       End If
                       ' The bot is not connected yet, so this only records the waiting name. It
                       ' is sent to the server in the synchronization handler.
                       getLastBot.modifyDisplayName(botDisplayName)
                       ' The setter also forwards the mode to the plug-in, which exists now
                       ' because setPlugin ran above.
                       getLastBot.autoReconnect = botAutoReconnect

                       'Operate proxy configuration
                       getLastBot.proxyHost = botProxyHost
                       getLastBot.webProxyHost = botProxyWebHost
                       getLastBot.proxyPort = botProxyPort
                       ' These assignments only fill the bot's fields. Nothing reaches the
                       ' messenger until proxyEnabled is assigned below, and that setter reads all
                       ' of them.
                       getLastBot.webProxyPort = botProxyWebPort

                       getLastBot.proxyUsername = botProxySocksUsername
                       getLastBot.webProxyUsername = botProxyWebUsername

                       getLastBot.proxyPassword = botProxySocksPassword
                       getLastBot.webProxyPassword = botProxyWebPassword

                       ' Unknown or missing names map to None. This must come before the
                       ' proxyEnabled assignment, because that setter switches on the stored type.
                       Select Case botProxyType
                           Case "None"
                               getLastBot.proxyType = bot.proxyTypes.None
                           Case "HTTPOnly"
                               getLastBot.proxyType = bot.proxyTypes.HTTPOnly
                           Case "Socks5Only"
                               getLastBot.proxyType = bot.proxyTypes.Socks5Only
                           Case "Socks4Only"
                               getLastBot.proxyType = bot.proxyTypes.Socks4Only
                           Case "Socks4andHTTP"
                               getLastBot.proxyType = bot.proxyTypes.Socks4andHTTP
                           Case "Socks5andHTTP"
                               getLastBot.proxyType = bot.proxyTypes.Socks5andHTTP
                           Case Else
                               getLastBot.proxyType = bot.proxyTypes.None
                       End Select
                       ' True pushes the settings into the messenger according to the type. False
                       ' clears them and forces the type to None, so "Socks5Only" stored with
                       ' ProxyEnabled "False" reloads as None.
                       getLastBot.proxyEnabled = botProxyState
                       ' Same value addBot already applied. It is set again after all other
                       ' settings, just before the key is closed.
                       getLastBot.culture = pLanguage

                       botKey.Close()
                   Next
               End If
               ' The registry keys are closed only on this success path; an exception jumps
               ' straight to the catch.
               softwareKey.Close()
               botsKey.Close()
               configKey.Close()

               ' Reached only after every subkey has produced a fully configured bot.
               RaiseEvent configurationLoaded()

           Catch ex As Exception
               RaiseEvent fatalError(ex)
           End Try

       End Sub

       ''' <summary>
       ''' Save configuration to the registry
       ''' </summary>
       ''' <remarks>Bots are stored under HKCU\Software\Lanlavia Technology\bots</remarks>
       Public Sub saveConfiguration(ByVal key As String)

           ' Writes the admin values, then every in-memory bot. Subkeys of bots that were deleted
           ' from the list are left here, because only deleteBot removes registry keys.
           Dim configKey As Microsoft.Win32.RegistryKey
           Dim botsKey As Microsoft.Win32.RegistryKey
           Dim softwareKey As Microsoft.Win32.RegistryKey
           Dim botKey As Microsoft.Win32.RegistryKey
           Dim botList() As String
           Dim botInList As Boolean
           Dim i As Integer

           Try

               ' The parent key is opened read-only while the two subkeys are opened writable,
               ' which is all the writes below need. A missing key throws and stops the save for
               ' all remaining bots.
               softwareKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Lanlavia Technology")
               configKey = softwareKey.OpenSubKey("Configuration", True)
               botsKey = softwareKey.OpenSubKey("bots", True)

               configKey.SetValue("name", pAdminName)
               ' Writes the hash held in memory, not a clear password.
               configKey.SetValue("password", pAdminPassword)
               configKey.SetValue("language", pLanguage)

               ' The names are read once. Each in-memory bot is compared against this array to
               ' decide between updating an existing subkey and creating a new one.
               botList = botsKey.GetSubKeyNames()

               For Each currentBot As bot In pBotsList

                   botInList = False

                   ' The scan continues after a match; botInList only records whether some subkey
                   ' had the same name.
                   For i = 0 To botList.Length - 1 'search current bot into registry
                       If currentBot.Name = botList(i) Then
                           botInList = True
                       End If
                   Next

                   If botInList = True Then 'bot is already in registry

                       ' The existing subkey is reopened writable. Every value is overwritten and
                       ' none is removed.
                       botKey = botsKey.OpenSubKey(currentBot.Name, True)

                       botKey.SetValue("Owner", currentBot.ownerEmail)
                       ' cryptPassword draws a fresh IV on each call, so the stored text changes
                       ' on every save even when the password has not. An empty password is stored
                       ' as "".
                       botKey.SetValue("Password", cryptPassword(currentBot.ownerPassword, key))
                       'get the good address and the port
                       botKey.SetValue("Server", currentBot.botServer)
                       ' Server and port are read back from the messenger's connectivity settings.
                       ' What is saved is whatever the messenger holds, including values
                       ' setConnection chose not to override.
                       botKey.SetValue("Port", currentBot.botPort)

                       botKey.SetValue("ActivePlugin", currentBot.activePlugin)

                       botKey.SetValue("AutoReconnect", currentBot.autoReconnect)
                       ' The displayName getter returns the live name while connected and the
                       ' waiting name otherwise.
                       botKey.SetValue("DisplayName", currentBot.displayName)

                       'save proxy configuration
                       botKey.SetValue("ProxyHost", currentBot.proxyHost.ToString)
                       botKey.SetValue("ProxyPort", currentBot.proxyPort)


                       botKey.SetValue("ProxyUsername", currentBot.proxyUsername)
                       botKey.SetValue("ProxyPassword", cryptPassword(currentBot.proxyPassword, key))
                       ' The proxyType getter derives the value from the messenger settings, not
                       ' from the stored field. For example, Socks5Only with an empty host leaves
                       ' the messenger at None without a web proxy, so "None" is saved.
                       botKey.SetValue("ProxyType", currentBot.proxyType.ToString)

                       botKey.SetValue("WebProxyHost", currentBot.webProxyHost.ToString)
                       botKey.SetValue("WebProxyPort", currentBot.webProxyPort)

                       botKey.SetValue("WebProxyUsername", currentBot.webProxyUsername)
                       botKey.SetValue("WebProxyPassword", cryptPassword(currentBot.webProxyPassword, key))

                       ' proxyEnabled is True exactly when the stored proxy type is not None.
                       botKey.SetValue("ProxyEnabled", currentBot.proxyEnabled)

                   Else 'bot is not in registry
                       ' CreateSubKey's returned key is not kept, so the new subkey is reopened
                       ' writable on the next line before the same set of values is written.
                       botsKey.CreateSubKey(currentBot.Name)


                       botKey = botsKey.OpenSubKey(currentBot.Name, True)

                       botKey.SetValue("Owner", currentBot.ownerEmail)
                       botKey.SetValue("Password", cryptPassword(currentBot.ownerPassword, key))
                       'get the good address and the port
                       botKey.SetValue("Server", currentBot.botServer)
                       botKey.SetValue("Port", currentBot.botPort)

                       botKey.SetValue("ActivePlugin", currentBot.activePlugin)

                       botKey.SetValue("AutoReconnect", currentBot.autoReconnect)
                       botKey.SetValue("DisplayName", currentBot.displayName)

                       'save proxy configuration
                       botKey.SetValue("ProxyHost", currentBot.proxyHost.ToString)
                       botKey.SetValue("ProxyPort", currentBot.proxyPort)


                       botKey.SetValue("ProxyUsername", currentBot.proxyUsername)
                       botKey.SetValue("ProxyPassword", cryptPassword(currentBot.proxyPassword, key))
                       botKey.SetValue("ProxyType", currentBot.proxyType.ToString)

                       botKey.SetValue("WebProxyHost", currentBot.webProxyHost.ToString)
                       botKey.SetValue("WebProxyPort", currentBot.webProxyPort)

                       botKey.SetValue("WebProxyUsername", currentBot.webProxyUsername)
                       botKey.SetValue("WebProxyPassword", cryptPassword(currentBot.webProxyPassword, key))

                       botKey.SetValue("ProxyEnabled", currentBot.proxyEnabled)

                   End If

                   ' Each bot's key is closed inside the loop, and the flush asks the registry to
                   ' commit before the next bot is written.
                   botKey.Close()
                   softwareKey.Flush()
               Next

               softwareKey.Close()
               botsKey.Close()
               configKey.Close()

           Catch ex As Exception
               ' An exception here can leave a partial save: admin values and earlier bots
               ' written, later ones not.
               RaiseEvent fatalError(ex)
           End Try

       End Sub

       ''' <summary>Set the administrator name</summary>
       ''' <param name="AdminName">The admin name</param>
       Public Sub setAdminName(ByVal AdminName As String)
           pAdminName = AdminName
       End Sub

       ''' <summary>Set the administrator password</summary>
       ''' <param name="AdminPassword">The password, stored hashed with MD5</param>
       Public Sub setAdminPassword(ByVal AdminPassword As String)
           ' Only the hash is kept, so adminPassword and saveConfiguration both see the hash and
           ' the clear text is not retained on this object.
           pAdminPassword = cryptAdminPassword(AdminPassword)
       End Sub

       Public Sub updatePluginList()
           Dim pluginFiles() As String
           Dim j As Integer

           Try
               ' A missing plugins directory makes GetFiles throw, which reaches fatalError before
               ' the Clear below, so the previous list survives.
               pluginFiles = System.IO.Directory.GetFiles(pAppPath & "\plugins\", "*.dll")

               ' The list is cleared only after a successful scan, then refilled with names in
               ' GetFiles order.
               pPluginsList.Clear()

               For j = 0 To pluginFiles.Length - 1
                   ' Keeps only the file name after the last backslash or slash. For example,
                   ' "C:\bots\plugins\echo.dll" is 24 characters long with its last backslash at
                   ' position 16, so Right takes 8 characters: "echo.dll".
                   pPluginsList.Add(Right(pluginFiles(j), pluginFiles(j).Length - InStrRev(pluginFiles(j).Replace("/", "\"), "\", -1, CompareMethod.Text)))
               Next

           Catch ex As Exception
               RaiseEvent fatalError(ex)
           End Try

       End Sub

       ''' <summary>Find a bot in memory</summary>
       ''' <param name="botName">bot name</param>
       ''' <returns>bot position, if bot not found return -1</returns>
       Private Function findBot(ByVal botName As String) As Integer

           ' For Each gives no index, so i counts positions by hand to return the bot's place in
           ' pBotsList.
           Dim i As Integer

           i = 0
           If pBotsList.Count <> 0 Then
               For Each currentBot As bot In pBotsList
                   If currentBot.Name = botName Then
                       ' Returns at the first match. A later bot with the same name cannot be
                       ' found or deleted by name until the first one is gone.
                       Return i
                   End If
                   i += 1
               Next
           End If
           Return -1 'bot is not in the list
       End Function

       ''' <summary>Remove bot from registry</summary>
       ''' <param name="botName">Bot name</param>
       Private Shared Sub deleteBotConfiguration(ByVal botName As String)

           ' This method is Shared and touches only the registry, never the in-memory list.
           ' DeleteSubKeyTree removes the bot's subkey with all its values. A missing key or any
           ' other failure is ignored silently by the empty catch.
           Dim botsKey As Microsoft.Win32.RegistryKey
           Dim softwareKey As Microsoft.Win32.RegistryKey

           Try
               softwareKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Lanlavia Technology", True)
               botsKey = softwareKey.OpenSubKey("bots", True)

               botsKey.DeleteSubKeyTree(botName)
               botsKey.Flush()

               botsKey.Close()
               softwareKey.Close()

           Catch ex As Exception

           End Try

       End Sub

       ''' <summary>Encrypt password with AES/Rijndael</summary>
       ''' <param name="passwd">the password to encrypt</param>
       ''' <param name="key">the key to prevent cracking, it's the administrator password</param>
       ''' <returns>the encrypted password</returns>
       Private Shared Function cryptPassword(ByVal passwd As String, ByVal key As String) As String

           ' The output is Base64 of a 16-byte IV followed by the ciphertext. decryptPassword
           ' splits the text at that same offset, so the two methods must change together.
           Dim crypted As Byte()
           Dim passwordBytes As Byte()
           Dim rawBlock As Byte() 'concatenate 16 bytes with crypted password
           Dim MyRijndael As New System.Security.Cryptography.RijndaelManaged
           Dim keyBytes As Byte()
           keyBytes = System.Text.Encoding.UTF8.GetBytes(key)
           Dim MySHA256 As New System.Security.Cryptography.SHA256Managed

           ' A blank password bypasses encryption and is stored as "". decryptPassword maps ""
           ' back to "", so blank round-trips as blank.
           If passwd = "" Then
               Return ""
           End If

           Try
               ' SHA-256 of the UTF-8 key gives 32 bytes, hence a 256-bit key whatever the key
               ' string's length. Block size, mode and padding stay at RijndaelManaged's defaults:
               ' 128-bit blocks, CBC, PKCS7.
               MyRijndael.Key = MySHA256.ComputeHash(keyBytes)
               ' A new random IV on every call makes two encryptions of the same password differ.
               ' The IV travels in clear at the front of the result, where decryptPassword reads
               ' it back.
               MyRijndael.GenerateIV()

               Dim encryptor As System.Security.Cryptography.ICryptoTransform = MyRijndael.CreateEncryptor(MyRijndael.Key, MyRijndael.IV)
               Dim msEncrypt As New System.IO.MemoryStream()
               Dim csEncrypt As New System.Security.Cryptography.CryptoStream(msEncrypt, encryptor, System.Security.Cryptography.CryptoStreamMode.Write)

               passwordBytes = System.Text.Encoding.UTF8.GetBytes(passwd)

               csEncrypt.Write(passwordBytes, 0, passwordBytes.Length)
               ' FlushFinalBlock writes the padded last block. A 5-byte password yields 16 cipher
               ' bytes, and a 16-byte password yields 32, because PKCS7 then adds a full block of
               ' padding.
               csEncrypt.FlushFinalBlock()
               crypted = msEncrypt.ToArray()

               ' An upper bound of crypted.Length + 15 gives crypted.Length + 16 elements: bytes 0
               ' to 15 for the IV, the ciphertext from 16. For 16 cipher bytes that is 32 bytes,
               ' which Base64 renders as 44 characters.
               ReDim rawBlock(crypted.Length + 15)

               MyRijndael.IV.CopyTo(rawBlock, 0)
               crypted.CopyTo(rawBlock, 16)

               Return (System.Convert.ToBase64String(rawBlock))

           Catch ex As Exception
               ' Any exception yields "", which loadConfiguration later reads back as an empty
               ' password.
               Return "" ' return void string if crypt error
           End Try
       End Function

       ''' <summary>Decrypt password with AES/Rijndael</summary>
       ''' <param name="passwd">the crypted password</param>
       ''' <param name="key">the key which encrypt password, it's the administrator password</param>
       ''' <returns>the decrypted password</returns>
       Private Shared Function decryptPassword(ByVal passwd As String, ByVal key As String) As String

           ' This reverses cryptPassword: it decodes Base64, takes the first 16 bytes as IV and
           ' decrypts the rest with the same SHA-256-derived key.
           Dim Block As Byte()
           Dim decodedPasswd As String
           Dim i As Integer
           Dim cipherBytes As Byte() 'encrypted bytes following the 16 bytes of initialisation vector
           Dim MyRijndael As New System.Security.Cryptography.RijndaelManaged
           Dim IV As Byte()
           ReDim IV(15)

           ' Nothing takes this branch too, because VB compares a Nothing string equal to "".
           If passwd = "" Then
               Return ""
           End If

           Try
               Block = System.Convert.FromBase64String(passwd)
               ' An upper bound of Block.Length - 17 gives Block.Length - 16 elements, everything
               ' after the IV; a 32-byte block gives 16 cipher bytes. A block shorter than 16
               ' bytes makes this ReDim or the IV copy throw, and the catch returns "".
               ReDim cipherBytes(Block.Length - 17)

               Array.Copy(Block, 0, IV, 0, 16)
               Array.Copy(Block, 16, cipherBytes, 0, cipherBytes.Length)

               Dim plainBytes As Byte()
               Dim keyBytes As Byte()
               keyBytes = System.Text.Encoding.UTF8.GetBytes(key)
               Dim MySHA256 As New System.Security.Cryptography.SHA256Managed
               ' The key is derived exactly as in cryptPassword. A different key string gives a
               ' different AES key, and any resulting exception, such as a padding error, is
               ' turned into "".
               MyRijndael.Key = MySHA256.ComputeHash(keyBytes)

               Dim decryptor As System.Security.Cryptography.ICryptoTransform = MyRijndael.CreateDecryptor(MyRijndael.Key, IV)
               Dim msPassword As New System.IO.MemoryStream(cipherBytes)
               Dim csDecrypt As New System.Security.Cryptography.CryptoStream(msPassword, decryptor, System.Security.Cryptography.CryptoStreamMode.Read)

               ' The buffer is one byte longer than the ciphertext, and padding removal makes the
               ' plain text shorter still, so the tail stays zero. Sixteen cipher bytes from a
               ' 5-byte password give a 17-byte buffer with 5 bytes filled and 12 zeros.
               ReDim plainBytes(cipherBytes.Length)
               csDecrypt.Read(plainBytes, 0, plainBytes.Length)
               Dim plainChars As Char()
               plainChars = System.Text.Encoding.UTF8.GetString(plainBytes).ToCharArray

               ' Comparing a Char with Nothing compares it with Chr(0). The zero tail of the
               ' buffer is dropped here, and so would be any NUL inside a real password.
               For i = 0 To plainChars.Length - 1
                   If plainChars(i) <> Nothing Then
                       decodedPasswd = decodedPasswd & plainChars(i).ToString
                   End If
               Next

           Catch ex As Exception
               Return "" ' return void string if decrypt error
           End Try

           Return decodedPasswd
       End Function

       ''' <summary>Convert string to MD5 string</summary>
       ''' <param name="passwd">The string to hash</param>
       ''' <returns>MD5 string</returns>
       Public Shared Function cryptAdminPassword(ByVal passwd As String) As String

           Dim passwordBytes As Byte() = System.Text.Encoding.UTF8.GetBytes(passwd)
           Dim ProvMD5 As New System.Security.Cryptography.MD5CryptoServiceProvider

           ' MD5 yields 16 bytes, always 24 Base64 characters ending in "==". The same input
           ' always gives the same string, so stored and freshly computed hashes can be compared
           ' as text.
           Return System.Convert.ToBase64String(ProvMD5.ComputeHash(passwordBytes))
           'use system.convert to convert byte in string
       End Function

       ''' <summary>Return the bot located at the last array position</summary>
       ''' <returns>bot object</returns>
       Public Function getLastBot() As bot

           ' This returns the bot at the highest index, which is the one just added by addBot. On
           ' an empty list the index is -1 and ArrayList throws ArgumentOutOfRangeException.
           Return pBotsList.Item(pBotsList.Count - 1)
       End Function

       ''' <summary>
       ''' One MSN account with its DotMSN messenger, connection state, proxy settings, contact
       ''' tables, spooler and plug-in. It is configured through setOwner, setConnection, setPlugin
       ''' and the proxy properties, then started with connect. After that, messenger callbacks, the
       ''' two timers and plug-in requests all update the same state.
       ''' </summary>
       Public Class bot

           ' *********************************************************************************
           ' *********************************************************************************
           ' ***************************      EVENTS   ***************************************
           ' *********************************************************************************
           ' *********************************************************************************
           Event errorReceived(ByVal sender As bot, ByVal errorMessage As ImsnBotPlugin.errorMessage)

           ''' <summary>
           ''' Some events come from timer threads. isConnecting, for instance, can be raised inside
           ''' the reconnect timer's Elapsed handler, so a UI subscriber has to marshal to its own
           ''' thread.
           ''' </summary>
           Event reverseAdded(ByVal sender As bot, ByVal contact As ImsnBotPlugin.MSNContact)
           Event reverseRemoved(ByVal sender As bot, ByVal contact As ImsnBotPlugin.MSNContact)

           Event displayNameChanged(ByVal sender As bot, ByVal newDisplayName As String)
           Event botStatusChanged(ByVal sender As bot, ByVal newStatus As ImsnBotPlugin.contactStatus)

           Event messageReceived(ByVal sender As bot, ByVal message As String, ByVal contact As ImsnBotPlugin.MSNContact)

           Event authenticationError(ByVal sender As bot)
           Event exceptionOccured(ByVal sender As bot, ByVal exception As Exception)

           Event disconnected(ByVal sender As bot)
           Event statusChange(ByVal sender As bot, ByVal contact As ImsnBotPlugin.MSNContact, ByVal status As ImsnBotPlugin.contactStatus)
           Event contactOnline(ByVal sender As bot, ByVal contact As ImsnBotPlugin.MSNContact)
           Event contactOffline(ByVal sender As bot, ByVal contact As ImsnBotPlugin.MSNContact)

           Event connected(ByVal sender As bot)
           Event isConnecting(ByVal sender As bot)
           Event pluginLoaded(ByVal sender As bot, ByVal pluginName As String)
           ''' <summary>
           ''' After a failed connection, this event or disconnected is raised depending on pAbort:
           ''' disconnected when disconnect was called during a connect attempt, connectionFailure
           ''' otherwise.
           ''' </summary>
           Event connectionFailure(ByVal sender As bot, ByVal errorMessage As String)

           Event contactAdded(ByVal sender As bot, ByVal contact As ImsnBotPlugin.MSNContact, ByVal list As ImsnBotPlugin.msnlists)
           Event contactRemoved(ByVal sender As bot, ByVal contact As ImsnBotPlugin.MSNContact, ByVal list As ImsnBotPlugin.msnlists)

           ' *********************************************************************************
           ' *********************************************************************************
           ' ***************************    VARIABLES  ***************************************
           ' *********************************************************************************
           ' *********************************************************************************
           'Used objects
           Private WithEvents pCheckCnxTimer As System.Timers.Timer
           ''' <summary>
           ''' These fields are declared WithEvents, so assigning a new object moves the Handles
           ''' clauses to it. Assigning pOwner in the SignedIn handler is what wires the owner's
           ''' name and status handlers.
           ''' </summary>
           Private WithEvents pMessenger As XihSolutions.DotMSN.Messenger
           Private WithEvents pOwner As XihSolutions.DotMSN.Owner
           Private WithEvents pNSprocessor As XihSolutions.DotMSN.NSMessageProcessor
           Private WithEvents pNS As XihSolutions.DotMSN.NSMessageHandler
           ''' <summary>
           ''' setPlugin assigns this field, and most handlers dereference it without a check, so it
           ''' must be set before the bot connects.
           ''' </summary>
           Private WithEvents pPlugin As ImsnBotPlugin
           Private WithEvents pReconnectTimer As System.Timers.Timer

           ''' <summary>
           ''' Each bot owns its spooler and the background thread that runs it, both started in the
           ''' constructor.
           ''' </summary>
           Private pSpooler As New Spooler()
           Private spoolerThread As System.Threading.Thread

           'Used in connection system
           Private pFirstCnx As Boolean ' Is it the bot first connexion
           ''' <summary>
           ''' pFirstCnx stays True until the first synchronization completes, which keeps the check
           ''' timer from scheduling reconnects for a bot that has never signed in. pIsConnecting is
           ''' set when a Connect call starts and cleared by synchronization or a failure handler;
           ''' while set, it blocks another Connect.
           ''' </summary>
           Private pIsConnecting As Boolean ' It true indicate that bot is connecting but not connected yet
           Private pName As String
           Private pAppPath As String
           Private pBotEmail As String
           Private pInternPluginName As String
           ''' <summary>
           ''' pConnected is refreshed from IsSignedIn by the check timer every second and by the
           ''' handlers. The list updates, display-name changes and contact methods act only while
           ''' it is True.
           ''' </summary>
           Private pConnected As Boolean
           Private pAutoReconnect As Boolean
           ''' <summary>
           ''' pDisplayName is the name confirmed while connected; pWaitingDisplayName holds one
           ''' chosen while offline or before sign-in.
           ''' </summary>
           Private pDisplayName As String
           Private pStatus As ImsnBotPlugin.contactStatus


           'Lists
           Private pAllowedList As Hashtable
           ''' <summary>
           ''' All four tables map a contact's mail address to an MSNContact. The same Hashtable
           ''' instances are given to the plug-in and are cleared and refilled in place, so the
           ''' plug-in's reference stays current.
           ''' </summary>
           Private pBlockedList As Hashtable
           Private pForwardList As Hashtable
           Private pReverseList As Hashtable

           'Connexion config/status
           Private pWaitingDisplayName As String 'Display name to put in when first connexion is established
           ''' <summary>
           ''' Holds the DotMSN culture chosen by the culture setter, which also pushes it to the
           ''' nameserver.
           ''' </summary>
           Private pLanguage As XihSolutions.DotMSN.cultureType
           ''' <summary>
           ''' The proxy fields are only stored values. They take effect in the messenger when
           ''' proxyEnabled is set to True.
           ''' </summary>
           Private pProxyHost As String
           Private pProxyPort As Integer
           Private pProxyType As proxyTypes
           Private pProxyUsername As String
           Private pProxyPassword As String
           Private pWebProxyHost As String
           Private pWebProxyPort As Integer
           Private pWebProxyUsername As String
           Private pWebProxyPassword As String
           ''' <summary>
           ''' A new WebProxy is built each time proxyEnabled is set True for one of the HTTP types.
           ''' </summary>
           Private pWebProxy As System.Net.WebProxy

           'Used for disconnection
           Private pAbort As Boolean

           ' *********************************************************************************
           ' *********************************************************************************
           ' ***************************    PROPERTIES ***************************************
           ' *********************************************************************************
           ' *********************************************************************************

           ''' <summary>The Enumeration of different proxy configuration which can be operate</summary>
           Enum proxyTypes
               ''' <summary>
               ''' The DotMSN settings carry a SOCKS type plus an optional web proxy. None is
               ''' neither, HTTPOnly is a web proxy with SOCKS type None, the Only types are SOCKS
               ''' with no web proxy, and the and types are both.
               ''' </summary>
               None
               Socks4Only
               Socks5Only
               HTTPOnly
               Socks4andHTTP
               Socks5andHTTP
           End Enum

           ''' <summary>The bot name</summary>
           Public Property Name() As String
               Get
                   Return pName
               End Get
               Set(ByVal Value As String)
                   pName = Value
               End Set
           End Property

           ''' <summary>Is bot connected ?</summary>
           ''' <remarks>When bot is connected IsConnected return True</remarks>
           Public ReadOnly Property IsConnected() As Boolean
               Get
                   ' This returns a cached flag rather than asking the messenger, so it can lag
                   ' the real sign-in state by up to one check-timer tick.
                   Return pConnected
               End Get
           End Property

           Public ReadOnly Property IsBotConnecting() As Boolean
               Get
                   ' True from the start of a connect attempt until synchronization or a failure
                   ' handler clears it.
                   Return pIsConnecting
               End Get
           End Property

           ''' <summary>The application path</summary>
           Public Property applicationPath() As String
               Get
                   Return pAppPath
               End Get
               Set(ByVal Value As String)
                   pAppPath = Value
               End Set
           End Property

           ''' <summary>Allowed people on MSN</summary>
           ReadOnly Property allowedList() As Hashtable
               Get
                   ' This returns the live table. Enumerating it while a handler refreshes it on
                   ' another thread can throw InvalidOperationException, so callers wanting a
                   ' stable view should copy it.
                   Return pAllowedList
               End Get
           End Property

           ''' <summary>Blocked people on MSN</summary>
           ReadOnly Property blockedList() As Hashtable
               Get
                   Return pBlockedList
               End Get
           End Property

           ''' <summary>Forward people on MSN</summary>
           ReadOnly Property forwardList() As Hashtable
               Get
                   Return pForwardList
               End Get
           End Property

           ''' <summary>Reverse people on MSN</summary>
           ReadOnly Property reverseList() As Hashtable
               Get
                   Return pReverseList
               End Get
           End Property

           ''' <summary>Owner email property</summary>
           Public ReadOnly Property ownerEmail() As String
               Get
                   ' The email given to setOwner. saveConfiguration stores it under Owner.
                   Return pBotEmail
               End Get
           End Property

           ''' <summary>Return active plugin</summary>
           Public ReadOnly Property activePlugin() As String
               Get
                   ' The name passed to setPlugin. It is saved as ActivePlugin and forms the
                   ' suffix of the plug-in's configuration file path.
                   Return pInternPluginName
               End Get
           End Property

           Public ReadOnly Property activePluginAuthor() As String
               Get
                   ' With no plug-in loaded, the getter falls through without a Return and yields
                   ' Nothing; the two properties below behave the same way.
                   If pPlugin Is Nothing = False Then
                       Return pPlugin.PluginAuthor
                   End If
               End Get
           End Property
           Public ReadOnly Property activePluginVersion() As String
               Get
                   If pPlugin Is Nothing = False Then
                       Return (pPlugin.PluginVersion)
                   End If
               End Get
           End Property
           Public ReadOnly Property activePluginName() As String
               Get
                   If pPlugin Is Nothing = False Then
                       Return (pPlugin.PluginName)
                   End If
               End Get
           End Property

           ''' <summary>Bot display name</summary>
           Public ReadOnly Property displayName() As String
               Get
                   ' While connected, the name confirmed by the server is returned. Otherwise the
                   ' one waiting to be applied at the next synchronization is returned.
                   If pConnected = True Then
                       Return pDisplayName
                   End If
                   Return pWaitingDisplayName
               End Get
           End Property

           Public ReadOnly Property status()
               Get
                   ' This is the last presence set by synchronization or the owner status handler.
                   ' The disconnect handlers do not reset it.
                   Return (pStatus)
               End Get
           End Property

           ''' <summary>Forward when plugin crash</summary>
           ''' <value>True to reconnect when plugins crash</value>
           ''' <returns>true if auto reconnect mode is activated</returns>
           Public Property autoReconnect() As Boolean
               Get
                   Return pAutoReconnect
               End Get
               Set(ByVal Value As Boolean)
                   ' setPlugin also pushes the current mode to a newly loaded plug-in, so it does
                   ' not matter whether this setter runs before or after the plug-in exists.
                   pAutoReconnect = Value
                   'signal to the plugin than the autoreconnect state has changed
                   If pPlugin Is Nothing = False Then
                       pPlugin.isAutoReconnectModeEnabled = Value
                   End If
               End Set
           End Property

           ''' <summary>The owner password</summary>
           Public ReadOnly Property ownerPassword() As String
               Get
                   ' Reads the clear password that setOwner put into the messenger's credentials;
                   ' saveConfiguration encrypts it on save.
                   Return (pMessenger.Credentials.Password)
               End Get
           End Property

           ''' <summary>The MSN notification server connexion network port</summary>
           Public ReadOnly Property botPort() As Integer
               Get
                   ' Read straight from the messenger, so it reflects setConnection's override or
                   ' the messenger's own value.
                   Return (pMessenger.ConnectivitySettings.Port)
               End Get
           End Property

           ''' <summary>The MSN notification sever</summary>
           Public ReadOnly Property botServer() As String
               Get
                   Return pMessenger.ConnectivitySettings.Host
               End Get
           End Property

           ''' <summary>The SOCKS connexion Host</summary>
           Public Property proxyHost() As String
               Get
                   Return pProxyHost
               End Get
               Set(ByVal Value As String)
                   pProxyHost = Value
               End Set
           End Property

           ''' <summary>THe SOCKS connection port</summary>
           Public Property proxyPort() As Integer
               Get
                   Return pProxyPort
               End Get
               Set(ByVal Value As Integer)
                   pProxyPort = Value
               End Set
           End Property

           ''' <summary>The proxy type to estabish connexions</summary>
           Public Property proxyType() As proxyTypes
               Get

                   ' The type is reconstructed from the messenger settings, not from the stored
                   ' field. For example, Socks4andHTTP applied with only a SOCKS host leaves no
                   ' web proxy, so Socks4Only is reported. Any other DotMSN proxy type falls out
                   ' of the Select and returns the enum default, None.
                   Select Case pMessenger.ConnectivitySettings.ProxyType
                       Case XihSolutions.DotMSN.ProxyType.None
                           If pMessenger.ConnectivitySettings.WebProxy Is Nothing Then
                               Return proxyTypes.None
                           Else
                               Return proxyTypes.HTTPOnly
                           End If

                       Case XihSolutions.DotMSN.ProxyType.Socks4
                           If pMessenger.ConnectivitySettings.WebProxy Is Nothing Then
                               Return proxyTypes.Socks4Only
                           Else
                               Return proxyTypes.Socks4andHTTP
                           End If

                       Case XihSolutions.DotMSN.ProxyType.Socks5
                           If pMessenger.ConnectivitySettings.WebProxy Is Nothing Then
                               Return proxyTypes.Socks5Only
                           Else
                               Return proxyTypes.Socks5andHTTP
                           End If
                   End Select
               End Get
               Set(ByVal Value As proxyTypes)
                   ' Only the field changes here; the messenger keeps its settings until
                   ' proxyEnabled is assigned, so loadConfiguration sets this first.
                   pProxyType = Value
               End Set
           End Property

           ''' <summary>SOCKS connexion protocol username</summary>
           Public Property proxyUsername() As String
               Get
                   Return pProxyUsername
               End Get
               Set(ByVal Value As String)
                   pProxyUsername = Value
               End Set
           End Property

           ''' <summary>SOCKS proxy connexion password</summary>
           Public Property proxyPassword() As String
               Get
                   Return pProxyPassword
               End Get
               Set(ByVal Value As String)
                   pProxyPassword = Value
               End Set
           End Property

           ''' <summary>Web proxy Host</summary>
           Public Property webProxyHost() As String
               Get
                   Return (pWebProxyHost)
               End Get
               Set(ByVal Value As String)
                   pWebProxyHost = Value.ToString
               End Set
           End Property

           ''' <summary>Web proxy connexion username</summary>
           Public Property webProxyUsername() As String
               Get
                   Return pWebProxyUsername
               End Get
               Set(ByVal Value As String)
                   pWebProxyUsername = Value
               End Set
           End Property

           ''' <summary>Web proxy connexion port</summary>
           Public Property webProxyPort() As Integer
               Get
                   Return pWebProxyPort
               End Get
               Set(ByVal Value As Integer)
                   pWebProxyPort = Value
               End Set
           End Property

           ''' <summary>Web proxy connexion password</summary>
           Public Property webProxyPassword() As String
               Get
                   Return pWebProxyPassword
               End Get
               Set(ByVal Value As String)
                   pWebProxyPassword = Value
               End Set
           End Property

           ''' <summary>Enabled or disabled proxy usage</summary>
           ''' <returns>True if protocol proxy is up to use</returns>
           Public Property proxyEnabled() As Boolean
               Get 'Can not return none, return false if proxyType is none
                   ' Answers from the stored type alone, so it can be True while the messenger
                   ' still runs without a proxy, for example when the host was empty.
                   If pProxyType = proxyTypes.None Then
                       Return False
                   Else
                       Return True
                   End If
               End Get
               Set(ByVal Value As Boolean)
                   Dim uri As System.UriBuilder
                   ' Each branch rewrites only the messenger settings that the chosen type needs,
                   ' reading host, port and credentials from the bot's fields.
                   If Value = True Then

                       Select Case pProxyType
                           Case proxyTypes.HTTPOnly
                               uri = New System.UriBuilder
                               ' Both host and port are required. If either is missing, this
                               ' branch leaves the messenger's proxy settings unchanged.
                               If pWebProxyHost <> "" And pWebProxyPort <> 0 Then

                                   uri.Host = pWebProxyHost
                                   uri.Port = pWebProxyPort
                                   If pWebProxyUsername <> "" Then
                                       uri.UserName = pWebProxyUsername
                                       uri.Password = pWebProxyPassword
                                   End If

                                   ' The scheme is set last. UriBuilder then composes an http URI
                                   ' from host and port, carrying the user name and password in
                                   ' its user-info part when a user name was given.
                                   uri.Scheme = "http"  'System.net.webproxyvariable
                                   pWebProxy = New System.Net.WebProxy(uri.Uri)
                                   ' SOCKS type None together with a web proxy is exactly what the
                                   ' proxyType getter reports as HTTPOnly.
                                   pMessenger.ConnectivitySettings.ProxyType = XihSolutions.DotMSN.ProxyType.None
                                   pMessenger.ConnectivitySettings.WebProxy = pWebProxy

                               End If

                           Case proxyTypes.None
                               ' Clearing both settings is what makes the getter report None.
                               pMessenger.ConnectivitySettings.WebProxy = Nothing
                               pMessenger.ConnectivitySettings.ProxyType = XihSolutions.DotMSN.ProxyType.None
                               'use non proxy

                           Case proxyTypes.Socks4Only
                               ' Any web proxy is cleared first, so the getter cannot report a
                               ' combined type for a SOCKS-only choice.
                               pMessenger.ConnectivitySettings.WebProxy = Nothing
                               ' If the host or port is missing, the SOCKS type stays whatever the
                               ' messenger already had.
                               If proxyHost <> "" And proxyPort <> 0 Then

                                   pMessenger.ConnectivitySettings.ProxyType = XihSolutions.DotMSN.ProxyType.Socks4
                                   pMessenger.ConnectivitySettings.ProxyHost = pProxyHost
                                   pMessenger.ConnectivitySettings.ProxyPort = pProxyPort
                                   ' User name and password are written only when non-empty, so
                                   ' blank fields leave earlier credentials in the messenger
                                   ' settings.
                                   If proxyUsername <> "" Then
                                       pMessenger.ConnectivitySettings.ProxyUsername = pProxyUsername
                                   End If
                                   If proxyPassword <> "" Then
                                       pMessenger.ConnectivitySettings.ProxyPassword = pProxyPassword
                                   End If

                               End If
                           Case proxyTypes.Socks5Only
                               pMessenger.ConnectivitySettings.WebProxy = Nothing
                               If proxyHost <> "" And proxyPort <> 0 Then
                                   pMessenger.ConnectivitySettings.ProxyType = XihSolutions.DotMSN.ProxyType.Socks5
                                   pMessenger.ConnectivitySettings.ProxyHost = pProxyHost
                                   pMessenger.ConnectivitySettings.ProxyPort = pProxyPort
                                   If proxyUsername <> "" Then
                                       pMessenger.ConnectivitySettings.ProxyUsername = pProxyUsername
                                   End If
                                   If proxyPassword <> "" Then
                                       pMessenger.ConnectivitySettings.ProxyPassword = pProxyPassword
                                   End If

                               End If

                           ' The HTTP part first sets SOCKS type None with a web proxy, then the
                           ' SOCKS part overrides the type with Socks4 and leaves the web proxy in
                           ' place, giving Socks4andHTTP. Without a web host, any web proxy
                           ' already in the settings is kept.
                           Case proxyTypes.Socks4andHTTP
                               Dim uri1 As New System.UriBuilder
                               If pWebProxyHost <> "" And pWebProxyPort <> 0 Then

                                   uri1.Host = pWebProxyHost
                                   uri1.Port = pWebProxyPort
                                   If pWebProxyUsername <> "" Then
                                       uri1.UserName = pWebProxyUsername
                                       uri1.Password = pWebProxyPassword
                                   End If

                                   uri1.Scheme = "http"  'System.net.webproxyvariable
                                   pWebProxy = New System.Net.WebProxy(uri1.Uri)
                                   pMessenger.ConnectivitySettings.ProxyType = XihSolutions.DotMSN.ProxyType.None
                                   pMessenger.ConnectivitySettings.WebProxy = pWebProxy

                               End If

                               If proxyHost <> "" And proxyPort <> 0 Then
                                   pMessenger.ConnectivitySettings.ProxyType = XihSolutions.DotMSN.ProxyType.Socks4
                                   pMessenger.ConnectivitySettings.ProxyHost = pProxyHost
                                   pMessenger.ConnectivitySettings.ProxyPort = pProxyPort
                                   If proxyUsername <> "" Then
                                       pMessenger.ConnectivitySettings.ProxyUsername = pProxyUsername
                                   End If
                                   If proxyPassword <> "" Then
                                       pMessenger.ConnectivitySettings.ProxyPassword = pProxyPassword
                                   End If

                               End If
                           ' Same two steps as the Socks4andHTTP case, with Socks5 as the SOCKS
                           ' type set last.
                           Case proxyTypes.Socks5andHTTP
                               Dim uri1 As New System.UriBuilder
                               If pWebProxyHost <> "" And pWebProxyPort <> 0 Then

                                   uri1.Host = pWebProxyHost
                                   uri1.Port = pWebProxyPort
                                   If pWebProxyUsername <> "" Then
                                       uri1.UserName = pWebProxyUsername
                                       uri1.Password = pWebProxyPassword
                                   End If

                                   uri1.Scheme = "http"  'System.net.webproxyvariable
                                   pWebProxy = New System.Net.WebProxy(uri1.Uri)
                                   pMessenger.ConnectivitySettings.ProxyType = XihSolutions.DotMSN.ProxyType.None
                                   pMessenger.ConnectivitySettings.WebProxy = pWebProxy

                               End If
                               If proxyHost <> "" And proxyPort <> 0 Then
                                   pMessenger.ConnectivitySettings.ProxyType = XihSolutions.DotMSN.ProxyType.Socks5
                                   pMessenger.ConnectivitySettings.ProxyHost = pProxyHost
                                   pMessenger.ConnectivitySettings.ProxyPort = pProxyPort
                                   If proxyUsername <> "" Then
                                       pMessenger.ConnectivitySettings.ProxyUsername = pProxyUsername
                                   End If
                                   If proxyPassword <> "" Then
                                       pMessenger.ConnectivitySettings.ProxyPassword = pProxyPassword
                                   End If
                               End If

                       End Select
                   Else
                       'proxy disabled >> set No proxy and true for caching webproxy objects
                       pMessenger.ConnectivitySettings.ProxyType = XihSolutions.DotMSN.ProxyType.None
                       ' Resetting the stored type makes proxyEnabled read False afterwards, and
                       ' saveConfiguration then writes "None".
                       pProxyType = proxyTypes.None
                       pMessenger.ConnectivitySettings.WebProxy = Nothing
                   End If
               End Set
           End Property

           ''' <summary>The MSN comunnication language </summary>
           Public Property culture() As String 'FR / EN / ES must be en capital and less than 6 characters
               Get
                   ' Only three cultures map to a code; any other stored culture makes the getter
                   ' return Nothing.
                   Select Case (pLanguage)
                       Case XihSolutions.DotMSN.cultureType.en_US
                           Return "EN"
                       Case XihSolutions.DotMSN.cultureType.fr_FR
                           Return "FR"
                       Case XihSolutions.DotMSN.cultureType.es_AR
                           Return "ES"
                   End Select
               End Get
               Set(ByVal Value As String)
                   ' Codes must match exactly: "fr" falls to Case Else, becomes en_US, and reads
                   ' back as "EN".
                   Select Case Value
                       Case "EN"
                           pLanguage = XihSolutions.DotMSN.cultureType.en_US
                       Case "FR"
                           pLanguage = XihSolutions.DotMSN.cultureType.fr_FR
                       Case "ES"
                           pLanguage = XihSolutions.DotMSN.cultureType.es_AR
                       Case Else
                           pLanguage = XihSolutions.DotMSN.cultureType.en_US
                   End Select

                   ' Applied to the nameserver at once; the messenger exists from the constructor,
                   ' so this works right after New.
                   pMessenger.Nameserver.cultureInfo = pLanguage
               End Set
           End Property

           ' *********************************************************************************
           ' *********************************************************************************
           ' ***************************    UPDATES    ***************************************
           ' *********************************************************************************
           ' *********************************************************************************

           ''' <summary>updating Allowed list</summary>
           Private Sub internAllowedListUpdate()
               Dim elem As XihSolutions.DotMSN.Contact
               ' When the bot is offline the table is left as it is. The disconnect handlers are
               ' what empty it.
               If pConnected = True Then

                   pAllowedList.Clear()


                   For Each elem In pNS.ContactList.Allowed
                       ' Hashtable.Add throws ArgumentException if two contacts share one mail
                       ' address, and the exception leaves the handler that triggered the refresh.
                       pAllowedList.Add(elem.Mail, makeMSNContact(elem))
                   Next
               End If
           End Sub

           ''' <summary>updating Blocked list</summary>
           Private Sub internBlockedListUpdate()
               Dim elem As XihSolutions.DotMSN.Contact
               If pConnected = True Then

                   pBlockedList.Clear()

                   For Each elem In pNS.ContactList.BlockedList
                       pBlockedList.Add(elem.Mail, makeMSNContact(elem))
                   Next

               End If
           End Sub
           ''' <summary>updating Forward list</summary>
           Private Sub internForwardListUpdate()
               Dim elem As XihSolutions.DotMSN.Contact
               If pConnected = True Then

                   pForwardList.Clear()

                   For Each elem In pNS.ContactList.Forward
                       pForwardList.Add(elem.Mail, makeMSNContact(elem))
                   Next
               End If
           End Sub
           ''' <summary>updating Reverse list</summary>
           Private Sub internReverseListUpdate()
               Dim elem As XihSolutions.DotMSN.Contact
               If pConnected = True Then

                   pReverseList.Clear()

                   For Each elem In pNS.ContactList.Reverse
                       pReverseList.Add(elem.Mail, makeMSNContact(elem))
                   Next
               End If
           End Sub

           ''' <summary>making xihSolutions.dotMSN.contact to MSNContact</summary>
           ''' <param name="contact"> input contact object</param>
           ''' <returns>MSNContact object</returns>
           Private Shared Function makeMSNContact(ByVal contact As XihSolutions.DotMSN.Contact) As ImsnBotPlugin.MSNContact
               ' This method is Shared and builds a new MSNContact on each call, so two calls for
               ' one contact give two distinct objects.
               Dim groupName As String

               ' A contact outside any group is reported under the group name "Unknown".
               If contact.ContactGroup Is Nothing Then
                   groupName = "Unknown"
               Else
                   groupName = contact.ContactGroup.Name
               End If

               ' Ten presence values map one to one onto contactStatus. Any other value falls
               ' through every Case and the function returns Nothing.
               Select Case contact.Status

                   Case XihSolutions.DotMSN.PresenceStatus.Away
                       Return New ImsnBotPlugin.MSNContact(contact.Name, contact.Mail, contact.Blocked, _
                       contact.OnAllowedList, contact.OnBlockedList, contact.OnReverseList, contact.OnForwardList, _
                       groupName, ImsnBotPlugin.contactStatus.Away, contact.HomePhone, contact.MobileDevice.ToString, contact.MobilePhone, contact.WorkPhone)

                   Case XihSolutions.DotMSN.PresenceStatus.BRB
                       Return New ImsnBotPlugin.MSNContact(contact.Name, contact.Mail, contact.Blocked, _
                           contact.OnAllowedList, contact.OnBlockedList, contact.OnReverseList, contact.OnForwardList, _
                           groupName, ImsnBotPlugin.contactStatus.BRB, contact.HomePhone, contact.MobileDevice.ToString, contact.MobilePhone, contact.WorkPhone)

                   Case XihSolutions.DotMSN.PresenceStatus.Busy
                       Return New ImsnBotPlugin.MSNContact(contact.Name, contact.Mail, contact.Blocked, _
                       contact.OnAllowedList, contact.OnBlockedList, contact.OnReverseList, contact.OnForwardList, _
                       groupName, ImsnBotPlugin.contactStatus.Busy, contact.HomePhone, contact.MobileDevice.ToString, contact.MobilePhone, contact.WorkPhone)

                   Case XihSolutions.DotMSN.PresenceStatus.Hidden
                       Return New ImsnBotPlugin.MSNContact(contact.Name, contact.Mail, contact.Blocked, _
                           contact.OnAllowedList, contact.OnBlockedList, contact.OnReverseList, contact.OnForwardList, _
                           groupName, ImsnBotPlugin.contactStatus.Hidden, contact.HomePhone, contact.MobileDevice.ToString, contact.MobilePhone, contact.WorkPhone)

                   Case XihSolutions.DotMSN.PresenceStatus.Idle
                       Return New ImsnBotPlugin.MSNContact(contact.Name, contact.Mail, contact.Blocked, _
                           contact.OnAllowedList, contact.OnBlockedList, contact.OnReverseList, contact.OnForwardList, _
                           groupName, ImsnBotPlugin.contactStatus.Idle, contact.HomePhone, contact.MobileDevice.ToString, contact.MobilePhone, contact.WorkPhone)

                   Case XihSolutions.DotMSN.PresenceStatus.Lunch
                       Return New ImsnBotPlugin.MSNContact(contact.Name, contact.Mail, contact.Blocked, _
                           contact.OnAllowedList, contact.OnBlockedList, contact.OnReverseList, contact.OnForwardList, _
                           groupName, ImsnBotPlugin.contactStatus.Lunch, contact.HomePhone, contact.MobileDevice.ToString, contact.MobilePhone, contact.WorkPhone)

                   Case XihSolutions.DotMSN.PresenceStatus.Offline
                       Return New ImsnBotPlugin.MSNContact(contact.Name, contact.Mail, contact.Blocked, _
                           contact.OnAllowedList, contact.OnBlockedList, contact.OnReverseList, contact.OnForwardList, _
                           groupName, ImsnBotPlugin.contactStatus.Offline, contact.HomePhone, contact.MobileDevice.ToString, contact.MobilePhone, contact.WorkPhone)


                   Case XihSolutions.DotMSN.PresenceStatus.Online
                       Return New ImsnBotPlugin.MSNContact(contact.Name, contact.Mail, contact.Blocked, _
                           contact.OnAllowedList, contact.OnBlockedList, contact.OnReverseList, contact.OnForwardList, _
                           groupName, ImsnBotPlugin.contactStatus.Online, contact.HomePhone, contact.MobileDevice.ToString, contact.MobilePhone, contact.WorkPhone)

                   Case XihSolutions.DotMSN.PresenceStatus.Phone
                       Return New ImsnBotPlugin.MSNContact(contact.Name, contact.Mail, contact.Blocked, _
                           contact.OnAllowedList, contact.OnBlockedList, contact.OnReverseList, contact.OnForwardList, _
                           groupName, ImsnBotPlugin.contactStatus.Phone, contact.HomePhone, contact.MobileDevice.ToString, contact.MobilePhone, contact.WorkPhone)

                   Case XihSolutions.DotMSN.PresenceStatus.Unknown
                       Return New ImsnBotPlugin.MSNContact(contact.Name, contact.Mail, contact.Blocked, _
                           contact.OnAllowedList, contact.OnBlockedList, contact.OnReverseList, contact.OnForwardList, _
                           groupName, ImsnBotPlugin.contactStatus.Unknown, contact.HomePhone, contact.MobileDevice.ToString, contact.MobilePhone, contact.WorkPhone)

               End Select
           End Function

           ' *********************************************************************************
           ' *********************************************************************************
           ' ***************************   HANDLERS    ***************************************
           ' *********************************************************************************
           ' *********************************************************************************

           ''' <summary>
           ''' Signal each 10 seconde the bot try to reconnect to MSN
           ''' if bot is offline
           ''' </summary>
           Private Sub pReconnectTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles pReconnectTimer.Elapsed

               ' Only a bot that is not signed in tries again. The timer's 10000 ms interval, set
               ' in the constructor, spaces the attempts.
               If pNS.IsSignedIn <> True Then
                   ' Disabling the timer first makes one tick equal one attempt. The check timer
                   ' or a failure handler enables it again when the attempt fails.
                   pReconnectTimer.Enabled = False
                   Try
                       pMessenger.Disconnect()
                   Catch ex As Exception

                   End Try
                   ' Setting the connecting flag before Connect makes check-timer ticks during the
                   ' attempt skip scheduling a second one.
                   pIsConnecting = True
                   pPlugin.isBotConnecting = True
                   RaiseEvent isConnecting(Me)
                   pMessenger.Connect()
               End If
           End Sub

           ''' <summary>
           ''' Handle check connexion with timer pCheckCnxTimer
           ''' Oblige to check connexion when MSN component lose connexion with server
           ''' Reconnexion if error occured
           ''' </summary>
           ''' <remarks>Handler for timer check aliveness of bot</remarks>
           Private Sub pCheckCnxTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles pCheckCnxTimer.Elapsed
               ' Runs every 1000 ms once synchronization has enabled it, copying the live sign-in
               ' state into pConnected and the plug-in.
               pConnected = pNS.IsSignedIn
               pPlugin.isBotConnected = pConnected 'Signal to the plugin than connexion has changed
               ' Trace: after a synchronized bot drops, pConnected is False, pFirstCnx False and
               ' the reconnect timer idle. With auto reconnect on and no attempt running, the
               ' spooler stops and the reconnect timer starts, retrying 10 s later. While that
               ' timer runs, or an attempt is connecting, later ticks do nothing.
               If pConnected = False And pReconnectTimer.Enabled = False And pFirstCnx = False Then
                   If pAutoReconnect = True Then
                       If Me.pIsConnecting = False Then
                           pSpooler.Enabled = False
                           pPlugin.isBotConnected = False
                           pReconnectTimer.Enabled = True
                       End If

                   Else
                       pSpooler.Enabled = False
                       pPlugin.isBotConnected = False
                   End If

               End If
           End Sub

           ''' <summary>
           ''' Handle authentication error
           ''' </summary>
           ''' <param name="sender">bot</param>
           ''' <remarks>An NS error, handler for NS Error</remarks>
           Private Sub pNS_AuthenticationError(ByVal sender As Object, ByVal e As XihSolutions.DotMSN.ExceptionEventArgs) Handles pNS.AuthenticationError
               ' No retry is scheduled here. On a first attempt the check timer is not running
               ' yet, so nothing retries. After an earlier synchronization the check timer is
               ' still enabled, so with auto reconnect on it schedules a retry on its next tick.
               pConnected = False
               pPlugin.isBotConnected = False
               pIsConnecting = False
               pPlugin.isBotConnecting = False
               pSpooler.Enabled = False
               Try
                   pMessenger.Disconnect()
               Catch ex As Exception

               End Try

               ' The tables are emptied in place and handed over again, so the plug-in sees empty
               ' lists along with the flags.
               pForwardList.Clear()
               pReverseList.Clear()
               pAllowedList.Clear()
               pBlockedList.Clear()
               pPlugin.allowedList = pAllowedList
               pPlugin.blockedList = pBlockedList
               pPlugin.forwardList = pForwardList
               pPlugin.reverseList = pReverseList

               RaiseEvent authenticationError(Me)
           End Sub

           ''' <summary>Begin console launching</summary>
           ''' <remarks>Hanlder from NS event</remarks>
           Private Sub pNS_SynchronizationCompleted(ByVal sender As Object, ByVal e As System.EventArgs) Handles pNS.SynchronizationCompleted

               'Plugin may have been loaded before Welcome notification received to give bots attributes
               'Now server status is good, updating it
               'Awake Plugin functions

               pStatus = ImsnBotPlugin.contactStatus.Online
               ' Runs once the contact lists have been received after sign-in; it is the point
               ' from which the bot counts as connected.
               pPlugin.botStatus = pStatus
               ' pConnected must be True before the four updates below, because each of them
               ' returns early while it is False.
               pConnected = True
               pFirstCnx = False
               pIsConnecting = False
               pPlugin.isBotConnecting = False
               'Init lists
               internAllowedListUpdate()
               internBlockedListUpdate()
               internForwardListUpdate()
               internReverseListUpdate()

               'give the displayName and lists to the plugin (in the synchronisation process)
               pPlugin.allowedList = pAllowedList
               pPlugin.blockedList = pBlockedList
               pPlugin.forwardList = pForwardList
               pPlugin.reverseList = pReverseList


               ' A name chosen while offline wins; otherwise the account's mail address is used.
               ' modifyDisplayName sends it now because pConnected is already True.
               If pWaitingDisplayName <> "" Then
                   modifyDisplayName(pWaitingDisplayName)
               Else
                   modifyDisplayName(pOwner.Mail)
               End If

               'Activing spooler
               pSpooler.Messenger = pMessenger
               ' The messenger is given to the spooler just above, before it is enabled, so the
               ' first queued message gets a Dialog with a real messenger.
               pSpooler.Enabled = True

               'Display name initialization
               pDisplayName = pWaitingDisplayName
               pPlugin.displayName = pOwner.Name

               'Watching for connexion
               pCheckCnxTimer.Enabled = True

               ' Clearing pFirstCnx above and enabling the check timer just before this line arm
               ' the automatic reconnect logic. Subscribers hear about the connection before the
               ' plug-in does.
               RaiseEvent connected(Me)
               pPlugin.isBotConnected = True
               pPlugin.SynchronizationCompleted()
           End Sub

           ''' <summary>Handler when exception is raised by NS objects</summary>
           Private Sub pNS_ExceptionOccurred(ByVal sender As Object, ByVal e As XihSolutions.DotMSN.ExceptionEventArgs) Handles pNS.ExceptionOccurred
               ' Only an exception during a connect attempt clears the connecting flags and calls
               ' disconnect. In every case the exception is raised again for subscribers.
               If (pIsConnecting = True) Then
                   pIsConnecting = False
                   pPlugin.isBotConnecting = False
                   Try
                       disconnect()
                   Catch ex As Exception

                   End Try

               End If
               RaiseEvent exceptionOccured(Me, e.Exception)
           End Sub

           ''' <summary>Handle signedOff notification</summary>
           ''' <remarks>Handler from NS event</remarks>
           Private Sub pNS_SignedOff(ByVal sender As Object, ByVal e As XihSolutions.DotMSN.SignedOffEventArgs) Handles pNS.SignedOff
               ' Sign-off follows the same teardown as the other failure handlers. No retry is
               ' scheduled here, but if the check timer is still running, auto reconnect can
               ' schedule one on its next tick.
               pConnected = False
               pPlugin.isBotConnected = False
               pIsConnecting = False
               pPlugin.isBotConnecting = False
               pSpooler.Enabled = False
               pPlugin.isBotConnected = False
               Try
                   pMessenger.Disconnect()
               Catch ex As Exception

               End Try

               pForwardList.Clear()
               pReverseList.Clear()
               pAllowedList.Clear()
               pBlockedList.Clear()
               pPlugin.allowedList = pAllowedList
               pPlugin.blockedList = pBlockedList
               pPlugin.forwardList = pForwardList
               pPlugin.reverseList = pReverseList


               RaiseEvent disconnected(Me)
           End Sub


           ''' <summary>Handler for connection established</summary>
           ''' <remarks>Deprecated, does nothing</remarks>
           Private Sub pNSprocessor_ConnectionEstablished(ByVal sender As Object, ByVal e As System.EventArgs) Handles pNSprocessor.ConnectionEstablished
           End Sub

           ''' <summary>Handler from NS event</summary>
           ''' <param name="sender">Owner</param>
           ''' <param name="e">nothing</param>
           Private Sub pNS_SignedIn(ByVal sender As Object, ByVal e As System.EventArgs) Handles pNS.SignedIn
               ' Assigning the WithEvents field attaches the screen-name and status handlers to
               ' this owner object.
               pOwner = pMessenger.Owner

               pOwner.Status = XihSolutions.DotMSN.PresenceStatus.Online 'Initiate connexion cycle
           End Sub

           ''' <summary>Handler for error occured</summary>
           ''' <remarks>Handler from NS Events</remarks>
           Private Sub pNSprocessor_ConnectionException(ByVal sender As Object, ByVal e As XihSolutions.DotMSN.ExceptionEventArgs) Handles pNSprocessor.ConnectionException
               ' Tears down state, empties the tables and tells the plug-in the connection failed,
               ' then decides between retrying and reporting.
               pConnected = False
               pPlugin.isBotConnected = False
               pIsConnecting = False
               pPlugin.isBotConnecting = False
               pSpooler.Enabled = False
               Try
                   pMessenger.Disconnect()
               Catch ex As Exception

               End Try

               pForwardList.Clear()
               pReverseList.Clear()
               pAllowedList.Clear()
               pBlockedList.Clear()
               pPlugin.allowedList = pAllowedList
               pPlugin.blockedList = pBlockedList
               pPlugin.forwardList = pForwardList
               pPlugin.reverseList = pReverseList

               pPlugin.ConnectionFailure()
               ' pAbort is set by disconnect during a connect attempt. It suppresses the retry, so
               ' an attempt the user cancelled is not restarted.
               If pAutoReconnect = True And pAbort = False Then
                   If pIsConnecting = False Then
                       pReconnectTimer.Enabled = True
                   End If
               End If

               ' A cancelled attempt reports disconnected; any other failure reports
               ' connectionFailure with the exception's message.
               If pAbort = True Then
                   RaiseEvent disconnected(Me)
               Else
                   RaiseEvent connectionFailure(Me, e.Exception.Message)
               End If
           End Sub


           ''' <summary>Handler from NS event</summary>
           Private Sub pNSprocessor_ConnectionClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles pNSprocessor.ConnectionClosed

           End Sub

           ''' <summary>Handler from NS event</summary>
           Private Sub pNSprocessor_ConnectingException(ByVal sender As Object, ByVal e As XihSolutions.DotMSN.ExceptionEventArgs) Handles pNSprocessor.ConnectingException
               ' This body mirrors the connection-exception handler line for line, including the
               ' abort and retry rules, so a change to one usually belongs in both.
               pConnected = False
               pPlugin.isBotConnected = False
               pIsConnecting = False
               pPlugin.isBotConnecting = False
               pSpooler.Enabled = False
               Try
                   pMessenger.Disconnect()
               Catch ex As Exception

               End Try

               pForwardList.Clear()
               pReverseList.Clear()
               pAllowedList.Clear()
               pBlockedList.Clear()


               pPlugin.allowedList = pAllowedList
               pPlugin.blockedList = pBlockedList
               pPlugin.forwardList = pForwardList
               pPlugin.reverseList = pReverseList

               pPlugin.ConnectionFailure()
               If pAutoReconnect = True And pAbort = False Then
                   If pIsConnecting = False Then
                       pReconnectTimer.Enabled = True
                   End If
               End If

               If pAbort = True Then
                   RaiseEvent disconnected(Me)
               Else
                   RaiseEvent connectionFailure(Me, e.Exception.Message)
               End If
           End Sub

           ''' <summary>Handler from NS event</summary>
           Private Sub pNS_ContactAdded(ByVal sender As Object, ByVal e As XihSolutions.DotMSN.ListMutateEventArgs) Handles pNS.ContactAdded

               Dim contact As ImsnBotPlugin.MSNContact
               ' The contact is converted before the table refresh. Only the affected list is
               ' rebuilt; the host event is raised before the plug-in is notified.
               contact = makeMSNContact(e.Contact)

               Select Case e.AffectedList
                   Case XihSolutions.DotMSN.MSNLists.AllowedList
                       internAllowedListUpdate()
                       RaiseEvent contactAdded(Me, contact, ImsnBotPlugin.msnlists.allowedList)
                       pPlugin.allowedList = pAllowedList
                       pPlugin.ContactAdded(contact, ImsnBotPlugin.msnlists.allowedList)

                   Case XihSolutions.DotMSN.MSNLists.BlockedList
                       internBlockedListUpdate()
                       RaiseEvent contactAdded(Me, contact, ImsnBotPlugin.msnlists.blockedList)
                       pPlugin.blockedList = pBlockedList
                       pPlugin.ContactAdded(contact, ImsnBotPlugin.msnlists.blockedList)

                   Case XihSolutions.DotMSN.MSNLists.ForwardList
                       internForwardListUpdate()
                       internForwardListUpdate()
                       RaiseEvent contactAdded(Me, contact, ImsnBotPlugin.msnlists.forwardList)
                       pPlugin.forwardList = pForwardList
                       pPlugin.ContactAdded(contact, ImsnBotPlugin.msnlists.forwardList)

                   Case XihSolutions.DotMSN.MSNLists.ReverseList
                       internReverseListUpdate()
                       RaiseEvent contactAdded(Me, contact, ImsnBotPlugin.msnlists.reverseList)
                       pPlugin.reverseList = pReverseList
                       pPlugin.ContactAdded(contact, ImsnBotPlugin.msnlists.reverseList)
               End Select

           End Sub

           ''' <summary>Handler from NS event</summary>
           Private Sub pNS_ContactGroupAdded(ByVal sender As Object, ByVal e As XihSolutions.DotMSN.ContactGroupEventArgs) Handles pNS.ContactGroupAdded

               ' Group changes go only to the plug-in; the bot raises no event of its own for
               ' them.
               pPlugin.ContactGroupAdded(e.ContactGroup.Name)
           End Sub

           ''' <summary>Handler from NS event</summary>
           Private Sub pNS_ContactGroupChanged(ByVal sender As Object, ByVal e As XihSolutions.DotMSN.ContactGroupEventArgs) Handles pNS.ContactGroupChanged
               pPlugin.ContactGroupChanged(e.ContactGroup.Name)
           End Sub

           ''' <summary>Handler from NS event</summary>
           Private Sub pNS_ContactGroupRemoved(ByVal sender As Object, ByVal e As XihSolutions.DotMSN.ContactGroupEventArgs) Handles pNS.ContactGroupRemoved
               pPlugin.ContactGroupRemoved(e.ContactGroup.Name)

           End Sub

           ''' <summary>Handler from NS event</summary>
           Private Sub pNS_ContactOffline(ByVal sender As Object, ByVal e As XihSolutions.DotMSN.ContactEventArgs) Handles pNS.ContactOffline
               ' makeMSNContact runs twice, so subscribers and the plug-in receive different but
               ' equal objects; the same holds for contactOnline.
               RaiseEvent contactOffline(Me, makeMSNContact(e.Contact))
               pPlugin.ContactOffline(makeMSNContact(e.Contact))
           End Sub

           ''' <summary>Handler from NS event</summary>
           Private Sub pNS_ContactOnline(ByVal sender As Object, ByVal e As XihSolutions.DotMSN.ContactEventArgs) Handles pNS.ContactOnline
               RaiseEvent contactOnline(Me, makeMSNContact(e.Contact))
               pPlugin.ContactOnline(makeMSNContact(e.Contact))
           End Sub

           ''' <summary>Handler from NS event</summary>
           Private Sub pNS_ContactRemoved(ByVal sender As Object, ByVal e As XihSolutions.DotMSN.ListMutateEventArgs) Handles pNS.ContactRemoved

               Dim contact As ImsnBotPlugin.MSNContact
               ' Like the add handler, this rebuilds only the list named in the event, and the
               ' host event precedes the plug-in call.
               contact = makeMSNContact(e.Contact)

               Select Case e.AffectedList
                   Case XihSolutions.DotMSN.MSNLists.AllowedList
                       internAllowedListUpdate()
                       RaiseEvent contactRemoved(Me, contact, ImsnBotPlugin.msnlists.allowedList)
                       pPlugin.allowedList = pAllowedList
                       pPlugin.ContactRemoved(contact, ImsnBotPlugin.msnlists.allowedList)

                   Case XihSolutions.DotMSN.MSNLists.BlockedList
                       internBlockedListUpdate()
                       RaiseEvent contactRemoved(Me, contact, ImsnBotPlugin.msnlists.blockedList)
                       pPlugin.blockedList = pBlockedList
                       pPlugin.ContactRemoved(contact, ImsnBotPlugin.msnlists.blockedList)

                   Case XihSolutions.DotMSN.MSNLists.ForwardList
                       internForwardListUpdate()
                       RaiseEvent contactRemoved(Me, contact, ImsnBotPlugin.msnlists.forwardList)

                       pPlugin.forwardList = pForwardList
                       pPlugin.ContactRemoved(contact, ImsnBotPlugin.msnlists.forwardList)

                   Case XihSolutions.DotMSN.MSNLists.ReverseList
                       internReverseListUpdate()
                       RaiseEvent contactRemoved(Me, contact, ImsnBotPlugin.msnlists.reverseList)
                       pPlugin.reverseList = pReverseList
                       pPlugin.ContactRemoved(contact, ImsnBotPlugin.msnlists.reverseList)
               End Select
           End Sub

           ''' <summary>handler from NS event</summary>
           ''' <param name="sender">contact which change status</param>
           ''' <param name="e">contact</param>
           Private Sub pNS_ContactStatusChanged(ByVal sender As Object, ByVal e As XihSolutions.DotMSN.ContactStatusChangeEventArgs) Handles pNS.ContactStatusChanged

               'tricky shit for updating lists trigger
               'cannot update list from NS in COV change clients list
               'at each status change proctect from this
               internForwardListUpdate()
               internAllowedListUpdate()
               internReverseListUpdate()
               internBlockedListUpdate()

               ' All four tables are handed over before the status call, so the plug-in sees lists
               ' that already include the change.
               pPlugin.allowedList = pAllowedList
               pPlugin.blockedList = pBlockedList
               pPlugin.forwardList = pForwardList
               pPlugin.reverseList = pReverseList

               ' In this handler the plug-in is told first and the host event follows, the reverse
               ' of the order used for server errors.
               Dim contact As ImsnBotPlugin.MSNContact = makeMSNContact(e.Contact)

               Select Case e.Contact.Status
                   Case XihSolutions.DotMSN.PresenceStatus.Away
                       pPlugin.ContactStatusChange(contact, ImsnBotPlugin.contactStatus.Away)
                       RaiseEvent statusChange(Me, contact, ImsnBotPlugin.contactStatus.Away)

                   Case XihSolutions.DotMSN.PresenceStatus.BRB
                       pPlugin.ContactStatusChange(contact, ImsnBotPlugin.contactStatus.BRB)
                       RaiseEvent statusChange(Me, contact, ImsnBotPlugin.contactStatus.BRB)

                   Case XihSolutions.DotMSN.PresenceStatus.Busy
                       pPlugin.ContactStatusChange(contact, ImsnBotPlugin.contactStatus.Busy)
                       RaiseEvent statusChange(Me, contact, ImsnBotPlugin.contactStatus.Busy)

                   Case XihSolutions.DotMSN.PresenceStatus.Hidden
                       pPlugin.ContactStatusChange(contact, ImsnBotPlugin.contactStatus.Hidden)
                       RaiseEvent statusChange(Me, contact, ImsnBotPlugin.contactStatus.Hidden)

                   Case XihSolutions.DotMSN.PresenceStatus.Idle
                       pPlugin.ContactStatusChange(contact, ImsnBotPlugin.contactStatus.Idle)
                       RaiseEvent statusChange(Me, contact, ImsnBotPlugin.contactStatus.Idle)

                   Case XihSolutions.DotMSN.PresenceStatus.Lunch
                       pPlugin.ContactStatusChange(contact, ImsnBotPlugin.contactStatus.Lunch)
                       RaiseEvent statusChange(Me, contact, ImsnBotPlugin.contactStatus.Lunch)

                   Case XihSolutions.DotMSN.PresenceStatus.Offline
                       pPlugin.ContactStatusChange(contact, ImsnBotPlugin.contactStatus.Offline)
                       RaiseEvent statusChange(Me, contact, ImsnBotPlugin.contactStatus.Offline)

                   Case XihSolutions.DotMSN.PresenceStatus.Online
                       pPlugin.ContactStatusChange(contact, ImsnBotPlugin.contactStatus.Online)
                       RaiseEvent statusChange(Me, contact, ImsnBotPlugin.contactStatus.Online)

                   Case XihSolutions.DotMSN.PresenceStatus.Phone
                       pPlugin.ContactStatusChange(contact, ImsnBotPlugin.contactStatus.Phone)
                       RaiseEvent statusChange(Me, contact, ImsnBotPlugin.contactStatus.Phone)

                   Case XihSolutions.DotMSN.PresenceStatus.Unknown
                       pPlugin.ContactStatusChange(contact, ImsnBotPlugin.contactStatus.Unknown)
                       RaiseEvent statusChange(Me, contact, ImsnBotPlugin.contactStatus.Unknown)

               End Select
           End Sub

           ''' <summary>Handler from NS event</summary>
           Private Sub pNS_ServerErrorReceived(ByVal sender As Object, ByVal e As XihSolutions.DotMSN.MSNErrorEventArgs) Handles pNS.ServerErrorReceived
               ' Each known server error is translated to a plug-in error code. The host event is
               ' raised first, then the plug-in is called with the same code.
               Select Case e.MSNError
                   Case XihSolutions.DotMSN.MSNError.AlreadyInMode
                       RaiseEvent errorReceived(Me, ImsnBotPlugin.errorMessage.Already_in_the_same_place)
                       pPlugin.MSNErrorReceived(ImsnBotPlugin.errorMessage.Already_in_the_same_place)
                   Case XihSolutions.DotMSN.MSNError.AlreadyLoggedIn
                       RaiseEvent errorReceived(Me, ImsnBotPlugin.errorMessage.Already_logged_in)
                       pPlugin.MSNErrorReceived(ImsnBotPlugin.errorMessage.Already_logged_in)
                   Case XihSolutions.DotMSN.MSNError.AuthenticationFailed
                       RaiseEvent errorReceived(Me, ImsnBotPlugin.errorMessage.Authentification_failed)
                       pPlugin.MSNErrorReceived(ImsnBotPlugin.errorMessage.Authentification_failed)
                   Case XihSolutions.DotMSN.MSNError.BadFriendFile
                       RaiseEvent errorReceived(Me, ImsnBotPlugin.errorMessage.Bad_friend_file)
                       pPlugin.MSNErrorReceived(ImsnBotPlugin.errorMessage.Bad_friend_file)
                   Case XihSolutions.DotMSN.MSNError.CreateConnectionFailed
                       RaiseEvent errorReceived(Me, ImsnBotPlugin.errorMessage.Create_connection_failed)
                       pPlugin.MSNErrorReceived(ImsnBotPlugin.errorMessage.Create_connection_failed)
                   Case XihSolutions.DotMSN.MSNError.DatabaseConnectionFailed
                       RaiseEvent errorReceived(Me, ImsnBotPlugin.errorMessage.Database_connection_failed)
                       pPlugin.MSNErrorReceived(ImsnBotPlugin.errorMessage.Database_connection_failed)
                   Case XihSolutions.DotMSN.MSNError.DBServerError
                       RaiseEvent errorReceived(Me, ImsnBotPlugin.errorMessage.Database_server_error)
                       pPlugin.MSNErrorReceived(ImsnBotPlugin.errorMessage.Database_server_error)
                   Case XihSolutions.DotMSN.MSNError.FileOperationFailed
                       RaiseEvent errorReceived(Me, ImsnBotPlugin.errorMessage.File_operation)
                       pPlugin.MSNErrorReceived(ImsnBotPlugin.errorMessage.File_operation)
                   Case XihSolutions.DotMSN.MSNError.InternalServerError
                       RaiseEvent errorReceived(Me, ImsnBotPlugin.errorMessage.Internal_server_error)
                       pPlugin.MSNErrorReceived(ImsnBotPlugin.errorMessage.Internal_server_error)
                   Case XihSolutions.DotMSN.MSNError.InvalidFullUsername
                       RaiseEvent errorReceived(Me, ImsnBotPlugin.errorMessage.Invalid_full_username)
                       pPlugin.MSNErrorReceived(ImsnBotPlugin.errorMessage.Invalid_full_username)
                   Case XihSolutions.DotMSN.MSNError.InvalidParameter
                       RaiseEvent errorReceived(Me, ImsnBotPlugin.errorMessage.Invalid_parameter)
                       pPlugin.MSNErrorReceived(ImsnBotPlugin.errorMessage.Invalid_parameter)
                   Case XihSolutions.DotMSN.MSNError.InvalidUser
                       RaiseEvent errorReceived(Me, ImsnBotPlugin.errorMessage.Invalid_user)
                       pPlugin.MSNErrorReceived(ImsnBotPlugin.errorMessage.Invalid_user)
                   Case XihSolutions.DotMSN.MSNError.InvalidUsername
                       RaiseEvent errorReceived(Me, ImsnBotPlugin.errorMessage.Invalid_username)
                       pPlugin.MSNErrorReceived(ImsnBotPlugin.errorMessage.Invalid_username)
                   Case XihSolutions.DotMSN.MSNError.MemoryAllocationFailed
                       RaiseEvent errorReceived(Me, ImsnBotPlugin.errorMessage.Memory_allocation_failed)
                       pPlugin.MSNErrorReceived(ImsnBotPlugin.errorMessage.Memory_allocation_failed)
                   Case XihSolutions.DotMSN.MSNError.MissingDomain
                       RaiseEvent errorReceived(Me, ImsnBotPlugin.errorMessage.Domain_name_missing)
                       pPlugin.MSNErrorReceived(ImsnBotPlugin.errorMessage.Domain_name_missing)
                   Case XihSolutions.DotMSN.MSNError.MissingRequiredField
                       RaiseEvent errorReceived(Me, ImsnBotPlugin.errorMessage.Missing_required_field)
                       pPlugin.MSNErrorReceived(ImsnBotPlugin.errorMessage.Missing_required_field)
                   Case XihSolutions.DotMSN.MSNError.PeerNameServerDown
                       RaiseEvent errorReceived(Me, ImsnBotPlugin.errorMessage.Peer_notification_server_down)
                       pPlugin.MSNErrorReceived(ImsnBotPlugin.errorMessage.Peer_notification_server_down)
                   Case XihSolutions.DotMSN.MSNError.NotAcceptingNewUsers
                       RaiseEvent errorReceived(Me, ImsnBotPlugin.errorMessage.Not_accepting_new_customers)
                       pPlugin.MSNErrorReceived(ImsnBotPlugin.errorMessage.Not_accepting_new_customers)
                   Case XihSolutions.DotMSN.MSNError.NotAllowedWhenOffline
                       RaiseEvent errorReceived(Me, ImsnBotPlugin.errorMessage.Not_allowed_when_offline)
                       pPlugin.MSNErrorReceived(ImsnBotPlugin.errorMessage.Not_allowed_when_offline)
                   Case XihSolutions.DotMSN.MSNError.NotExpected
                       RaiseEvent errorReceived(Me, ImsnBotPlugin.errorMessage.Not_expected)
                       pPlugin.MSNErrorReceived(ImsnBotPlugin.errorMessage.Not_expected)
                   Case XihSolutions.DotMSN.MSNError.NotLoggedIn
                       RaiseEvent errorReceived(Me, ImsnBotPlugin.errorMessage.Not_Logged_In)
                       pPlugin.MSNErrorReceived(ImsnBotPlugin.errorMessage.Not_Logged_In)
                   Case XihSolutions.DotMSN.MSNError.ServerGoingDown
                       RaiseEvent errorReceived(Me, ImsnBotPlugin.errorMessage.Server_going_down)
                       pPlugin.MSNErrorReceived(ImsnBotPlugin.errorMessage.Server_going_down)
                   Case XihSolutions.DotMSN.MSNError.ServerIsBusy
                       RaiseEvent errorReceived(Me, ImsnBotPlugin.errorMessage.Server_busy)
                       pPlugin.MSNErrorReceived(ImsnBotPlugin.errorMessage.Server_busy)
                   Case XihSolutions.DotMSN.MSNError.ServerIsUnavailable
                       RaiseEvent errorReceived(Me, ImsnBotPlugin.errorMessage.Server_unavailable)
                       pPlugin.MSNErrorReceived(ImsnBotPlugin.errorMessage.Server_unavailable)
                   Case XihSolutions.DotMSN.MSNError.SessionIsOverloaded
                       RaiseEvent errorReceived(Me, ImsnBotPlugin.errorMessage.Session_overload)
                       pPlugin.MSNErrorReceived(ImsnBotPlugin.errorMessage.Session_overload)
                   Case XihSolutions.DotMSN.MSNError.SwitchboardFailed
                       RaiseEvent errorReceived(Me, ImsnBotPlugin.errorMessage.Switchboard_failed)
                       pPlugin.MSNErrorReceived(ImsnBotPlugin.errorMessage.Switchboard_failed)
                   Case XihSolutions.DotMSN.MSNError.SwitchboardTransferFailed
                       RaiseEvent errorReceived(Me, ImsnBotPlugin.errorMessage.Switchboard_transfer_failed)
                       pPlugin.MSNErrorReceived(ImsnBotPlugin.errorMessage.Switchboard_transfer_failed)
                   Case XihSolutions.DotMSN.MSNError.SyntaxError
                       RaiseEvent errorReceived(Me, ImsnBotPlugin.errorMessage.Syntax_error)
                       pPlugin.MSNErrorReceived(ImsnBotPlugin.errorMessage.Syntax_error)
                   Case XihSolutions.DotMSN.MSNError.TooManyCalls
                       RaiseEvent errorReceived(Me, ImsnBotPlugin.errorMessage.Sending_too_fast)
                       pPlugin.MSNErrorReceived(ImsnBotPlugin.errorMessage.Sending_too_fast)
                   Case XihSolutions.DotMSN.MSNError.TooManySessions
                       RaiseEvent errorReceived(Me, ImsnBotPlugin.errorMessage.Too_many_sessions)
                       pPlugin.MSNErrorReceived(ImsnBotPlugin.errorMessage.Too_many_sessions)
                   Case XihSolutions.DotMSN.MSNError.UserAlreadyOnList
                       RaiseEvent errorReceived(Me, ImsnBotPlugin.errorMessage.Already_in_list)
                       pPlugin.MSNErrorReceived(ImsnBotPlugin.errorMessage.Already_in_list)
                   Case XihSolutions.DotMSN.MSNError.UserAlreadyThere
                       RaiseEvent errorReceived(Me, ImsnBotPlugin.errorMessage.Already_there)
                       pPlugin.MSNErrorReceived(ImsnBotPlugin.errorMessage.Already_there)
                   Case XihSolutions.DotMSN.MSNError.UserInOppositeList
                       RaiseEvent errorReceived(Me, ImsnBotPlugin.errorMessage.Already_in_opposite_list)
                       pPlugin.MSNErrorReceived(ImsnBotPlugin.errorMessage.Already_in_opposite_list)
                   Case XihSolutions.DotMSN.MSNError.UserListFull
                       RaiseEvent errorReceived(Me, ImsnBotPlugin.errorMessage.List_full)
                       pPlugin.MSNErrorReceived(ImsnBotPlugin.errorMessage.List_full)
                   Case XihSolutions.DotMSN.MSNError.UserNotOnline
                       RaiseEvent errorReceived(Me, ImsnBotPlugin.errorMessage.Not_online)
                       pPlugin.MSNErrorReceived(ImsnBotPlugin.errorMessage.Not_online)
                   Case XihSolutions.DotMSN.MSNError.WriteIsBlocking
                       RaiseEvent errorReceived(Me, ImsnBotPlugin.errorMessage.Write_is_blocking)
                       pPlugin.MSNErrorReceived(ImsnBotPlugin.errorMessage.Write_is_blocking)
                   ' Any error not listed is reported as Internal_server_error, so that code can
                   ' stand for several distinct server errors.
                   Case Else
                       'Other unkown error
                       RaiseEvent errorReceived(Me, ImsnBotPlugin.errorMessage.Internal_server_error)
                       pPlugin.MSNErrorReceived(ImsnBotPlugin.errorMessage.Internal_server_error)
               End Select

           End Sub


           ''' <summary>
           ''' A reverse-list change refreshes only the reverse table before both notifications. The
           ''' removal handler below follows the same steps.
           ''' </summary>
           Private Sub pNS_ReverseAdded(ByVal sender As Object, ByVal e As XihSolutions.DotMSN.ContactEventArgs) Handles pNS.ReverseAdded
               Dim contact As ImsnBotPlugin.MSNContact
               contact = makeMSNContact(e.Contact)

               internReverseListUpdate()
               pPlugin.reverseList = pReverseList
               RaiseEvent reverseAdded(Me, contact)
               pPlugin.ReverseAdded(contact)
           End Sub

           Private Sub pNS_ReverseRemoved(ByVal sender As Object, ByVal e As XihSolutions.DotMSN.ContactEventArgs) Handles pNS.ReverseRemoved
               Dim contact As ImsnBotPlugin.MSNContact

               contact = makeMSNContact(e.Contact)

               internReverseListUpdate()

               pPlugin.reverseList = pReverseList
               RaiseEvent reverseRemoved(Me, contact)
               pPlugin.ReverseRemoved(contact)
           End Sub

           ''' <summary>Handle change display name from NS events</summary>
           Private Sub pOwner_ScreenNameChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pOwner.ScreenNameChanged
               ' The sender is the owner and is read late-bound. Updating both names keeps the
               ' displayName getter consistent whether the bot is online or not.
               pWaitingDisplayName = sender.Name
               pDisplayName = sender.Name
               pPlugin.displayName = sender.Name
               RaiseEvent displayNameChanged(Me, sender.Name)
               pPlugin.BotDisplayNameChanged(sender.Name)
           End Sub

           ''' <summary>Handle Conversation message received from NS event</summary>
           Private Sub pMessenger_ConversationCreated(ByVal sender As Object, ByVal e As XihSolutions.DotMSN.ConversationCreatedEventArgs) Handles pMessenger.ConversationCreated
               ' Only conversations with no Initiator get a text handler; messages in any other
               ' conversation never reach messageReceivedHandler.
               If e.Initiator Is Nothing = True Then

                   AddHandler e.Conversation.Switchboard.TextMessageReceived, AddressOf messageReceivedHandler

               End If
           End Sub

           ''' <summary>Generic handler for received Message</summary>
           Private Sub messageReceivedHandler(ByVal sender As Object, ByVal e As XihSolutions.DotMSN.TextMessageEventArgs)
               Dim contact As ImsnBotPlugin.MSNContact

               ' The switchboard is closed before anyone is notified, so each such conversation
               ' delivers its first message here and then ends.
               contact = makeMSNContact(e.Sender)
               CType(sender, XihSolutions.DotMSN.SBMessageHandler).Close()
               RaiseEvent messageReceived(Me, e.Message.Text, contact)

               pPlugin.MessageReceived(e.Message.Text, contact)

           End Sub

           ''' <summary>Handler for owner status changed</summary>
           ''' <remarks>Dont double event raising, dont use NS.StatusChanged !!!</remarks>
           Private Sub pOwner_StatusChanged(ByVal sender As Object, ByVal e As XihSolutions.DotMSN.StatusChangeEventArgs) Handles pOwner.StatusChanged
               ' The bot's status field, the plug-in's copy and both notifications are updated
               ' from the owner's new presence; a presence outside the ten listed changes nothing.
               Select Case pOwner.Status
                   Case XihSolutions.DotMSN.PresenceStatus.Away
                       pStatus = ImsnBotPlugin.contactStatus.Away
                       pPlugin.botStatus = ImsnBotPlugin.contactStatus.Away
                       pPlugin.BotStatusChanged(ImsnBotPlugin.contactStatus.Away)
                       RaiseEvent botStatusChanged(Me, ImsnBotPlugin.contactStatus.Away)

                   Case XihSolutions.DotMSN.PresenceStatus.BRB
                       pStatus = ImsnBotPlugin.contactStatus.BRB
                       pPlugin.botStatus = ImsnBotPlugin.contactStatus.BRB
                       pPlugin.BotStatusChanged(ImsnBotPlugin.contactStatus.BRB)
                       RaiseEvent botStatusChanged(Me, ImsnBotPlugin.contactStatus.BRB)

                   Case XihSolutions.DotMSN.PresenceStatus.Busy
                       pStatus = ImsnBotPlugin.contactStatus.Busy
                       pPlugin.botStatus = ImsnBotPlugin.contactStatus.Busy
                       pPlugin.BotStatusChanged(ImsnBotPlugin.contactStatus.Busy)
                       RaiseEvent botStatusChanged(Me, ImsnBotPlugin.contactStatus.Busy)

                   Case XihSolutions.DotMSN.PresenceStatus.Hidden
                       pStatus = ImsnBotPlugin.contactStatus.Hidden
                       pPlugin.botStatus = ImsnBotPlugin.contactStatus.Hidden
                       pPlugin.BotStatusChanged(ImsnBotPlugin.contactStatus.Hidden)
                       RaiseEvent botStatusChanged(Me, ImsnBotPlugin.contactStatus.Hidden)

                   Case XihSolutions.DotMSN.PresenceStatus.Idle
                       pStatus = ImsnBotPlugin.contactStatus.Idle
                       pPlugin.botStatus = ImsnBotPlugin.contactStatus.Idle
                       pPlugin.BotStatusChanged(ImsnBotPlugin.contactStatus.Idle)
                       RaiseEvent botStatusChanged(Me, ImsnBotPlugin.contactStatus.Idle)

                   Case XihSolutions.DotMSN.PresenceStatus.Lunch
                       pStatus = ImsnBotPlugin.contactStatus.Lunch
                       pPlugin.botStatus = ImsnBotPlugin.contactStatus.Lunch
                       pPlugin.BotStatusChanged(ImsnBotPlugin.contactStatus.Lunch)
                       RaiseEvent botStatusChanged(Me, ImsnBotPlugin.contactStatus.Lunch)

                   Case XihSolutions.DotMSN.PresenceStatus.Offline
                       pStatus = ImsnBotPlugin.contactStatus.Offline
                       pPlugin.botStatus = ImsnBotPlugin.contactStatus.Offline
                       pPlugin.BotStatusChanged(ImsnBotPlugin.contactStatus.Offline)
                       RaiseEvent botStatusChanged(Me, ImsnBotPlugin.contactStatus.Offline)


                   Case XihSolutions.DotMSN.PresenceStatus.Online
                       pStatus = ImsnBotPlugin.contactStatus.Online
                       pPlugin.botStatus = ImsnBotPlugin.contactStatus.Online
                       pPlugin.BotStatusChanged(ImsnBotPlugin.contactStatus.Online)
                       RaiseEvent botStatusChanged(Me, ImsnBotPlugin.contactStatus.Online)
                   Case XihSolutions.DotMSN.PresenceStatus.Phone
                       pStatus = ImsnBotPlugin.contactStatus.Phone
                       pPlugin.botStatus = ImsnBotPlugin.contactStatus.Phone
                       pPlugin.BotStatusChanged(ImsnBotPlugin.contactStatus.Phone)
                       RaiseEvent botStatusChanged(Me, ImsnBotPlugin.contactStatus.Phone)

                   Case XihSolutions.DotMSN.PresenceStatus.Unknown
                       pStatus = ImsnBotPlugin.contactStatus.Unknown
                       pPlugin.botStatus = ImsnBotPlugin.contactStatus.Unknown
                       pPlugin.BotStatusChanged(ImsnBotPlugin.contactStatus.Unknown)
                       RaiseEvent botStatusChanged(Me, ImsnBotPlugin.contactStatus.Unknown)

               End Select
           End Sub

           ''' <summary>
           ''' The new mode is echoed back to the plug-in, so its flag reflects what the bot
           ''' accepted. Unlike the autoReconnect setter, no check for a missing plug-in is needed,
           ''' since the request comes from it.
           ''' </summary>
           Private Sub pPlugin_requestAutoReconnectModeChange(ByVal autoReconnect As Boolean) Handles pPlugin.requestAutoReconnectModeChange
               pAutoReconnect = autoReconnect
               If pAutoReconnect = True Then
                   pPlugin.isAutoReconnectModeEnabled = True
               Else
                   pPlugin.isAutoReconnectModeEnabled = False
               End If
           End Sub

           ''' <summary>
           ''' Plug-in sends go through the same filters as a direct sendMessage call.
           ''' </summary>
           Private Sub pPlugin_sendMessage(ByVal contactEmail As String, ByVal message As String) Handles pPlugin.sendMessage

               Me.sendMessage(contactEmail, message)
           End Sub

           Private Sub pPlugin_requestAddContact(ByVal contactEmail As String) Handles pPlugin.requestAddContact

               addContact(contactEmail)
           End Sub

           Private Sub pPlugin_requestConnect() Handles pPlugin.requestConnect
               ' Unlike connect, this checks the nameserver's live IsSignedIn rather than the
               ' cached pConnected flag.
               If pNS.IsSignedIn = False And pIsConnecting = False Then

                   pAbort = False
                   pIsConnecting = True
                   pPlugin.isBotConnecting = True
                   RaiseEvent isConnecting(Me)
                   pMessenger.Connect()
               End If

           End Sub

           Private Sub pPlugin_requestDisconnect() Handles pPlugin.requestDisconnect
               ' Unlike disconnect, this leaves the check timer running and pAbort untouched. With
               ' auto reconnect on, the next tick therefore schedules a reconnect about ten
               ' seconds later.
               pSpooler.Enabled = False
               Try
                   pMessenger.Disconnect()
               Catch ex As Exception

               End Try

               pConnected = False
               pPlugin.isBotConnected = False
           End Sub

           Private Sub pPlugin_requestDisplayNameModification(ByVal currentDisplayName As String, ByVal newDisplayName As String) Handles pPlugin.requestDisplayNameModification
               modifyDisplayName(newDisplayName)
           End Sub

           Private Sub pPlugin_requestDisplayNameUpdate() Handles pPlugin.requestDisplayNameUpdate
               'setting display name to the Plugin
               If pConnected = True Then
                   ' The server's current owner name is used while connected, the waiting name
                   ' otherwise.
                   pPlugin.displayName = pOwner.Name
               Else
                   pPlugin.displayName = pWaitingDisplayName
               End If

           End Sub

           Private Sub pPlugin_requestListsUpdate(ByVal list As ImsnBotPlugin.msnlists) Handles pPlugin.requestListsUpdate

               ' The requested list is ignored; all four tables are handed over on every request.
               pPlugin.allowedList = pAllowedList
               pPlugin.blockedList = pBlockedList
               pPlugin.forwardList = pForwardList
               pPlugin.reverseList = pReverseList
           End Sub

           Private Sub pPlugin_requestRemoveContactFromList(ByVal contactEmail As String, ByVal msnlist As ImsnBotPlugin.msnlists) Handles pPlugin.requestRemoveContactFromList

               removeContactFromList(contactEmail, msnlist)
           End Sub

           Private Sub pPlugin_requestRemoveContact(ByVal contactEmail As String) Handles pPlugin.requestRemoveContact

               removeContact(contactEmail)
           End Sub

           Private Sub pPlugin_sendMessageToForwardList(ByVal message As String) Handles pPlugin.sendMessageToForwardList

               sendMessageToForwardList(message)
           End Sub

           Private Sub pPlugin_requestBlockContact(ByVal contactEmail As String, ByVal msnlist As ImsnBotPlugin.msnlists) Handles pPlugin.requestBlockContact

               ' The list argument is ignored; blockContact acts only on contacts found in the
               ' Allowed list.
               blockContact(contactEmail)
           End Sub

           Private Sub pPlugin_requestUnBlockContact(ByVal contactEmail As String) Handles pPlugin.requestUnBlockContact

               unBlockContact(contactEmail)
           End Sub

           Private Sub pPlugin_requestBotStatusChange(ByVal newStatus As ImsnBotPlugin.contactStatus) Handles pPlugin.requestBotStatusChange

               changeBotStatus(newStatus)
           End Sub

           ' *********************************************************************************
           ' *********************************************************************************
           ' ***************************    BOT METHODS ***************************************
           ' *********************************************************************************
           ' *********************************************************************************

           ''' <summary>New bot, offline, with its messenger, its lists and its spooler</summary>
           Public Sub New()

               ' The messenger is created first, because the nameserver and processor it exposes
               ' are WithEvents fields whose assignment wires their handlers.
               pMessenger = New XihSolutions.DotMSN.Messenger
               pNS = pMessenger.Nameserver
               pNSprocessor = pMessenger.NameserverProcessor

               pAllowedList = New Hashtable
               pBlockedList = New Hashtable
               pForwardList = New Hashtable
               pReverseList = New Hashtable

               ' The check timer is enabled once the bot is synchronized; the reconnect timer
               ' by the check timer or the connection failure handlers.
               pFirstCnx = True
               ' Intervals are in milliseconds: 1000 for the check timer, 10000 for the reconnect
               ' timer. A System.Timers.Timer starts disabled, so neither runs yet.
               pCheckCnxTimer = New System.Timers.Timer(1000)
               pReconnectTimer = New System.Timers.Timer(10000)

               'Spooler
               spoolerThread = New System.Threading.Thread(AddressOf pSpooler.start)
               ' A background thread does not keep the process alive, which matters because the
               ' spooler loop never returns.
               spoolerThread.IsBackground = True
               spoolerThread.Start()
           End Sub

           ''' <summary>Set owner object with specified password</summary>
           Public Sub setOwner(ByVal email As String, ByVal password As String)

               ' The email is kept for the plug-in and for saving as Owner. The same email and
               ' password go into the messenger's credentials, and ownerPassword later reads the
               ' password back from there.
               pBotEmail = email
               pMessenger.Credentials.ClientID = "YOUR_CLIENT_ID"
               pMessenger.Credentials.ClientCode = "YOUR_CLIENT_CODE"
               pMessenger.Credentials.Account = email
               pMessenger.Credentials.Password = password
           End Sub

           ''' <summary>Set connexion parameters</summary>
           ''' <param name="server"> MSNNotificationServer</param>
           ''' <param name="port"> network port to join nameserver</param>
           Public Sub setConnection(ByVal server As String, ByVal port As Integer)
               'Designation du serveur MSN
               If server <> "messenger.hotmail.com" Then
                   ' When the values equal the literals compared against, the messenger keeps its
                   ' current host and port untouched.
                   pMessenger.ConnectivitySettings.Host = server
               End If
               If port <> 1863 Then
                   pMessenger.ConnectivitySettings.Port = port
               End If
           End Sub

           ''' <summary>Initialize connexion to msn</summary>
           ''' <remarks>Two states, is connectING, and it's connected</remarks>
           Public Sub connect()
               'Begin console launching
               If pConnected = False And pIsConnecting = False Then

                   ' The guard stops a second Connect while one is running or connected. Clearing
                   ' pAbort first means a cancel from an earlier attempt does not affect this one.
                   pAbort = False
                   pIsConnecting = True
                   pPlugin.isBotConnecting = True
                   RaiseEvent isConnecting(Me)
                   pMessenger.Connect()
               End If

           End Sub

           ''' <summary>Deconnect the bot from MSN</summary>
           Public Sub disconnect()
               'Close console properly
               If pConnected = True Or pIsConnecting = True Then
                   ' Stopping the check timer keeps it from scheduling a reconnect after a
                   ' deliberate disconnect. pAbort tells any later failure handler to report
                   ' disconnected and not retry.
                   pCheckCnxTimer.Enabled = False
                   pSpooler.Enabled = False
                   If pIsConnecting = True Then
                       pAbort = True
                       pIsConnecting = False
                       pPlugin.isBotConnecting = False
                   End If

                   Try
                       pMessenger.Disconnect()
                       ' The state is read back after Disconnect, so the flags reflect what the
                       ' nameserver reports rather than being forced to False.
                       pConnected = pMessenger.Nameserver.IsSignedIn
                       pPlugin.isBotConnected = pMessenger.Nameserver.IsSignedIn
                   Catch ex As Exception

                   End Try
               End If
           End Sub

           ''' <summary>
           ''' Set Plugin in the dll ImsnPlugin with this name
           ''' </summary>
           Public Sub setPlugin(ByVal pluginName As String)

               Try
                   ' Loading follows a naming rule: plug-in "echo" loads plugins\echo.dll and
                   ' creates type echo.msnbotapp.echo in the current AppDomain.
                   pPlugin = AppDomain.CurrentDomain.CreateInstanceFromAndUnwrap(pAppPath & "\plugins\" & pluginName & ".dll", pluginName & ".msnbotapp." & pluginName)

               Catch ex As System.IO.FileNotFoundException
                   ' Only a missing file falls back to defaultPlugin. Any other load error
                   ' propagates to the caller, which in loadConfiguration ends in fatalError.
                   pPlugin = AppDomain.CurrentDomain.CreateInstanceFromAndUnwrap(pAppPath & "\plugins\defaultPlugin.dll", "defaultPlugin.msnbotapp.defaultPlugin")
               End Try


               pPlugin.applicationPluginsDirectoryPath = pAppPath & "\plugins\"

               'Important for being configured correctly
               pInternPluginName = pluginName

               pPlugin.botOwnerEmail = pBotEmail

               pPlugin.botName = pName
               ' For bot "alpha" with plug-in "echo" the path is the application path followed by
               ' \plugins\alpha.echo, so each bot-plug-in pair gets its own file.
               pPlugin.myConfigurationFilePath = pAppPath & "\plugins\" & pName & "." & pInternPluginName

               pPlugin.allowedList = pAllowedList
               pPlugin.forwardList = pForwardList
               pPlugin.blockedList = pBlockedList
               pPlugin.reverseList = pReverseList

               ' The new plug-in receives the current connection state and the live tables, so a
               ' plug-in loaded while online is consistent at once.
               pPlugin.isBotConnected = IsConnected
               pPlugin.isAutoReconnectModeEnabled = pAutoReconnect
               RaiseEvent pluginLoaded(Me, pPlugin.PluginName)
           End Sub

           ''' <summary>push message in fifo send list</summary>
           ''' <param name="contactEmail">contact email</param>
           ''' <param name="message">message to send</param>
           Public Sub sendMessage(ByVal contactEmail As String, ByVal message As String)
               Dim contact As XihSolutions.DotMSN.Contact
               Dim spooledMsg As spooledMessage
               'Push message to the spooler
               'check is connected
               If pNS.IsSignedIn = True Then

                   ' A message is queued only for a signed-in bot and a forward-list contact who
                   ' is not offline. Otherwise it is dropped silently, and only the first matching
                   ' contact is used.
                   For Each contact In pNS.ContactList.Forward
                       If contact.Mail = contactEmail And contact.Status <> XihSolutions.DotMSN.PresenceStatus.Offline Then

                           spooledMsg = New spooledMessage
                           spooledMsg.email = contactEmail
                           spooledMsg.message = message

                           pSpooler.push(spooledMsg)
                           Exit Sub
                       End If
                   Next
               End If
           End Sub

           ''' <summary>Add a new contact to ForwardList => Integrated service, dont add contact to other list</summary>
           ''' <param name="contactEmail">Contact to add to forward list</param>
           ''' <remarks>Respectively Allowed, Blocked, Forward and Reverse</remarks>
           Public Sub addContact(ByVal contactEmail As String)
               Dim contact As XihSolutions.DotMSN.Contact
               Dim contactInList As Boolean = False

               If pConnected = True Then

                   'Search If the contact is already in the Forward list
                   For Each contact In pNS.ContactList.Forward
                       ' The lists are searched in order forward, allowed, blocked, reverse, and
                       ' the first list holding the address decides. A forward contact missing
                       ' from Allowed is added there.
                       If contact.Mail = contactEmail Then
                           If contact.OnForwardList = True And contact.OnAllowedList = False Then
                               contact.OnAllowedList = True
                           End If
                           contactInList = True
                           Exit Sub
                       End If
                   Next

                   'If the contact is in the allowed list add it to the forward list

                   For Each contact In pNS.ContactList.Allowed
                       If contact.Mail = contactEmail Then
                           If contact.OnForwardList = False And contact.OnAllowedList = True Then
                               contact.OnForwardList = True
                           End If
                           contactInList = True
                           Exit Sub
                       End If
                   Next

                   'Contact in blockedList?
                   For Each contact In pNS.ContactList.BlockedList
                       ' A blocked contact is left as it is; the method returns without unblocking
                       ' or adding.
                       If contact.Mail = contactEmail Then
                           contactInList = True
                           Exit Sub
                       End If
                   Next

                   'If the contact is in the reverse list add it to the allowed and forward lists
                   For Each contact In pNS.ContactList.Reverse
                       If contact.Mail = contactEmail Then
                           ' A contact who is only on the reverse list is put on both the allowed
                           ' and forward lists.
                           contact.OnAllowedList = True
                           contact.OnForwardList = True
                           contactInList = True
                           Exit Sub
                       End If
                   Next

                   If contactInList = False Then
                       ' The server is asked to add a new contact only when no list holds the
                       ' address.
                       pNS.AddNewContact(contactEmail)
                   End If
               End If
           End Sub

           ''' <summary>Change the bot display name</summary>
           ''' <param name="newDisplayName">The new display name</param>
           Public Sub modifyDisplayName(ByVal newDisplayName As String)

               If pConnected = True Then

                   ' While connected, the name is sent to the server through the owner. While
                   ' offline it is kept as the waiting name and applied at the next
                   ' synchronization.
                   pOwner.Name = newDisplayName
                   ' Kept at once, so a save that follows carries the new name.
                   pDisplayName = newDisplayName
                   pPlugin.displayName = pOwner.Name

               Else
                   pWaitingDisplayName = newDisplayName
               End If
           End Sub

           ''' <summary>Remove contact from respective list</summary>
           ''' <param name="contactEmail">The contact to remove</param>
           ''' <param name="msnlist">From the list</param>
           Public Sub removeContactFromList(ByVal contactEmail As String, ByVal msnlist As ImsnBotPlugin.msnlists)

               ' There is no connection check here. Only the allowed and forward lists are
               ' handled, and a reverse-list request does nothing.
               Select Case msnlist
                   Case ImsnBotPlugin.msnlists.allowedList
                       Dim contact As XihSolutions.DotMSN.Contact
                       For Each contact In pNS.ContactList.Allowed
                           If contact.Mail = contactEmail Then
                               contact.OnAllowedList = False
                               Exit For
                           End If
                       Next

                   Case ImsnBotPlugin.msnlists.blockedList
                       'not used

                   Case ImsnBotPlugin.msnlists.forwardList
                       Dim contact As XihSolutions.DotMSN.Contact
                       For Each contact In pNS.ContactList.Forward
                           If contact.Mail = contactEmail Then
                               contact.OnForwardList = False
                               Exit For
                           End If
                       Next

               End Select
           End Sub

           ''' <summary>Remove contact from FrowardList, Integration service</summary>
           ''' <param name="contactEmail">The contact email to remove</param>
           ''' <remarks>Integration : no way in MSN API to remove contact from alone list</remarks>
           Public Sub removeContact(ByVal contactEmail As String)
               Dim contact As XihSolutions.DotMSN.Contact
               If pConnected = True Then

                   ' Only a contact on the forward list can be removed; any other address is
                   ' ignored.
                   For Each contact In pNS.ContactList.Forward
                       If contact.Mail = contactEmail Then
                           pNS.RemoveContact(contact)
                           Exit Sub
                       End If
                   Next
               End If
           End Sub

           ''' <summary>Push a message to send in the fifo list</summary>
           ''' <param name="message">the message to send</param>
           Public Sub sendMessageToForwardList(ByVal message As String)
               Dim contact As XihSolutions.DotMSN.Contact
               Dim spooledMsg As spooledMessage

               If pConnected = True Then

                   ' One spooled message is queued per forward contact who is not offline, so a
                   ' broadcast to n contacts opens n conversations one after another.
                   For Each contact In pNS.ContactList.Forward
                       If (contact.Status <> XihSolutions.DotMSN.PresenceStatus.Offline) Then
                           spooledMsg = New spooledMessage
                           spooledMsg.email = contact.Mail
                           spooledMsg.message = message
                           pSpooler.push(spooledMsg)
                       End If
                   Next
               End If
           End Sub

           ''' <summary>Block a contact</summary>
           ''' <param name="contactEmail">The contact to block</param>
           Public Sub blockContact(ByVal contactEmail As String)
               Dim contact As XihSolutions.DotMSN.Contact
               If pConnected = True Then

                   ' Only contacts in the Allowed list are blocked, and the loop keeps going after
                   ' a match.
                   For Each contact In pNS.ContactList.Allowed
                       If contact.Mail = contactEmail Then
                           pNS.BlockContact(contact)
                       End If
                   Next
               End If
           End Sub

           ''' <summary>Re-allowed a contact</summary>
           ''' <param name="contactEmail">The contact to unblock</param>
           Public Sub unBlockContact(ByVal contactEmail As String)
               Dim contact As XihSolutions.DotMSN.Contact

               If pConnected = True Then

                   ' The blocked list's enumerator is reset before the loop walks it; every
                   ' matching entry is unblocked.
                   pMessenger.ContactList.BlockedList.Reset()
                   For Each contact In pNS.ContactList.BlockedList
                       If contact.Mail = contactEmail Then
                           pNS.UnBlockContact(contact)
                       End If
                   Next

               End If
           End Sub

           ''' <summary>Change bot status</summary>
           ''' <param name="newStatus">The new status</param>
           Public Sub changeBotStatus(ByVal newStatus As ImsnBotPlugin.contactStatus)
               ' Only requested while connected. The result reaches the bot's status field through
               ' the owner status handler, not here.
               If pConnected = True Then
                   Select Case newStatus
                       Case ImsnBotPlugin.contactStatus.Away
                           pOwner.Status = XihSolutions.DotMSN.PresenceStatus.Away
                       Case ImsnBotPlugin.contactStatus.BRB
                           pOwner.Status = XihSolutions.DotMSN.PresenceStatus.BRB
                       Case ImsnBotPlugin.contactStatus.Busy
                           pOwner.Status = XihSolutions.DotMSN.PresenceStatus.Busy
                       Case ImsnBotPlugin.contactStatus.Hidden
                           pOwner.Status = XihSolutions.DotMSN.PresenceStatus.Hidden
                       Case ImsnBotPlugin.contactStatus.Idle
                           pOwner.Status = XihSolutions.DotMSN.PresenceStatus.Idle
                       Case ImsnBotPlugin.contactStatus.Lunch
                           pOwner.Status = XihSolutions.DotMSN.PresenceStatus.Lunch
                       Case ImsnBotPlugin.contactStatus.Offline
                           pOwner.Status = XihSolutions.DotMSN.PresenceStatus.Offline
                       Case ImsnBotPlugin.contactStatus.Online
                           pOwner.Status = XihSolutions.DotMSN.PresenceStatus.Online
                       Case ImsnBotPlugin.contactStatus.Phone
                           pOwner.Status = XihSolutions.DotMSN.PresenceStatus.Phone
                       Case ImsnBotPlugin.contactStatus.Unknown
                           pOwner.Status = XihSolutions.DotMSN.PresenceStatus.Unknown
                   End Select
               End If
           End Sub

           ''' <summary>Return UserControl of active plugin</summary>
           ''' <returns>User control</returns>
           Public Function getPluginUserControl() As UserControl
               ' With no plug-in loaded this dereferences Nothing and throws, so setPlugin must
               ' come first.
               Return pPlugin.getVisualComponents
           End Function

           ' *********************************************************************************
           ' *********************************************************************************
           ' ***************************    SPOOLER    ***************************************
           ' *********************************************************************************
           ' *********************************************************************************
           'Message dialog

           Private Class Dialog
               ''' <summary>
               ''' One Dialog delivers one spooled message. It opens a conversation, invites the
               ''' contact, waits for the join or a timeout, sends and closes.
               ''' </summary>
               Private WithEvents pMessenger As XihSolutions.DotMSN.Messenger
               Private WithEvents pTimer As System.Timers.Timer
               Private WithEvents pSB As XihSolutions.DotMSN.SBMessageHandler
               Private pConv As XihSolutions.DotMSN.Conversation
               Private pMessage As String
               Private pCounter As Integer
               Private pEmail As String

               Public Sub New(ByVal messenger As XihSolutions.DotMSN.Messenger, ByVal message As String, ByVal email As String)

                   pMessenger = messenger
                   ' pCounter is the wait state: 1 while waiting, 2 once the contact joined, 0
                   ' once the timer gave up.
                   pCounter = 1
                   pEmail = email
                   ' An empty message leaves pMessage as Nothing, and Left later turns that into
                   ' "".
                   If message <> "" Then
                       pMessage = message
                   End If

                   ' The 10-second budget starts at construction; the spooler calls speak right
                   ' away, so nearly all of it covers the invitation.
                   pTimer = New System.Timers.Timer(10000)
                   pTimer.Enabled = True
               End Sub

               ''' <summary>Start a new conversation and send a message of at most 370 characters</summary>
               Public Sub speak()
                   ' The conversation's switchboard is kept in a WithEvents field, so its
                   ' ContactJoined event reaches the handler below.
                   pConv = pMessenger.CreateConversation()
                   pSB = pConv.Switchboard
                   pConv.Invite(pEmail)
                   Dim WaitThread As New System.Threading.Thread(AddressOf survive)
                   WaitThread.Start()
                   ' Join blocks the spooler thread until the wait ends, so messages go out one at
                   ' a time, each taking up to about ten seconds.
                   WaitThread.Join()
                   ' The timer would keep firing every 10 s if left alive, so it is disposed once
                   ' the wait is over.
                   pTimer.Dispose()

               End Sub

               ''' <summary>Sub wait for the end of conversation to avoid garbage collector call</summary>
               Private Sub survive()
                   ' Polls every 50 ms. ContactJoined, or the timer when no one joins, changes
                   ' pCounter.
                   While pCounter = 1
                       System.Threading.Thread.Sleep(50)
                   End While
               End Sub

               ''' <summary>Handler of internal timer trigger</summary>
               Private Sub pTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles pTimer.Elapsed
                   ' A contact who has not joined by now never will: end the wait.
                   pCounter = 0
               End Sub

               Private Sub pSB_ContactJoined(ByVal sender As Object, ByVal e As XihSolutions.DotMSN.ContactEventArgs) Handles pSB.ContactJoined
                   Dim textMessage As XihSolutions.DotMSN.TextMessage

                   ' Text is sent only once the invitation has been answered and a session exists.
                   If pSB.Invited = False AndAlso pSB.IsSessionEstablished = True Then

                       textMessage = New XihSolutions.DotMSN.TextMessage

                       'Max text length = 370
                       textMessage.Text = Left(pMessage, 370)

                       ' The line above cuts a message to its first 370 characters; a
                       ' 500-character message loses its last 130, which are not queued again.
                       pSB.SendTextMessage(textMessage)

                       System.Threading.Thread.Sleep(100)
                       ' The switchboard is closed 100 ms after sending, so one conversation
                       ' carries exactly one message.
                       pSB.Close()
                   End If
                   ' The counter is set even when nothing was sent, so a join always ends the
                   ' wait.
                   pCounter = 2
               End Sub
           End Class

           Private Class Spooler
               ''' <summary>
               ''' The queue of pending messages, the messenger used to open conversations, and the
               ''' flag that gates sending.
               ''' </summary>
               Private fifoList As Queue
               Private pMessenger As XihSolutions.DotMSN.Messenger
               Private pEnabled As Boolean

               Public WriteOnly Property Messenger() As XihSolutions.DotMSN.Messenger
                   Set(ByVal Value As XihSolutions.DotMSN.Messenger)
                       pMessenger = Value
                   End Set
               End Property

               ''' <summary>
               ''' Disabling only pauses sending. Queued messages stay and go out after the next
               ''' synchronization enables the spooler again.
               ''' </summary>
               Public WriteOnly Property Enabled() As Boolean
                   Set(ByVal Value As Boolean)
                       pEnabled = Value
                   End Set
               End Property

               Public Sub New()
                   pEnabled = False
                   ' Plug-in and event threads push while the spooler thread dequeues.
                   fifoList = Queue.Synchronized(New Queue)
               End Sub

               Public Sub push(ByVal sMessage As spooledMessage)
                   ' Called from plug-in and event threads; the synchronized wrapper takes care of
                   ' concurrent enqueues.
                   fifoList.Enqueue(sMessage)
               End Sub

               Public Sub start()
                   ' The loop never ends. It polls every 300 ms and sends at most one message per
                   ' pass while enabled.
                   While True
                       If pEnabled Then
                           work()
                       End If
                       System.Threading.Thread.Sleep(300)
                   End While
               End Sub

               Private Sub work()
                   Dim msgDialog As Dialog
                   Dim sMessage As spooledMessage

                   ' The spooler thread is the only consumer, so a nonzero Count still holds at
                   ' the Dequeue that follows.
                   If fifoList.Count = 0 Then
                       Exit Sub
                   End If

                   sMessage = fifoList.Dequeue
                   ' speak blocks until the contact joins or the timer expires, which holds up the
                   ' next message in the queue.
                   msgDialog = New Dialog(pMessenger, sMessage.message, sMessage.email)
                   msgDialog.speak()

               End Sub
           End Class

           ''' <summary>
           ''' A plain carrier of recipient address and text from sendMessage to the spooler.
           ''' </summary>
           Private Class spooledMessage
               Private pMessage As String
               Private pEmail As String

               Public Property email() As String
                   Get
                       Return pEmail
                   End Get
                   Set(ByVal Value As String)
                       pEmail = Value
                   End Set
               End Property
               Public Property message() As String
                   Get
                       Return pMessage
                   End Get
                   Set(ByVal Value As String)
                       pMessage = Value
                   End Set
               End Property

           End Class
       End Class

   End Class
