Imports System.Reflection
Imports FreenauteSTART
Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

'Les tâches de Main_Frm, par ses boutons, ses menus et ses champs, comme le programme les assemble.
Public Class MainFrmTests
    Implements IDisposable

    ''' <summary>
    ''' All paths live in the test output folder. The constructor deletes the files among them
    ''' before each test, so every test starts without a saved account, log, error log, delivered
    ''' SMS or record of opened items.
    ''' </summary>
    Shared ReadOnly AppDir As String = Application.StartupPath
    Shared ReadOnly Conf As String = Path.Combine(AppDir, "conf.ini")
    Shared ReadOnly LogFile As String = Path.Combine(AppDir, "Log.log")
    Shared ReadOnly ErrorLog As String = Path.Combine(AppDir, "errorFile.log")
    Shared ReadOnly Outbox As String = Path.Combine(AppDir, "outbox")
    ''' <summary>
    ''' The gateway appends each message for user 12345678 to outbox/12345678.txt, so this file
    ''' holds exactly what reached that account.
    ''' </summary>
    Shared ReadOnly Phone As String = Path.Combine(Outbox, "12345678.txt")
    Shared ReadOnly Site As String = Path.Combine(AppDir, "site")
    Shared ReadOnly VersionFile As String = Path.Combine(Site, "updatFreenauteSTART.ini")
    Shared ReadOnly OpenedLog As String = Path.Combine(AppDir, "opened.txt")
    Shared ReadOnly GatewayUrl As String

    'Le stand-in de la passerelle SMS et du site de l'éditeur, sur un port libre, avec un seul compte.
    Shared Sub New()
        ' Binding port 0 lets the system pick a free port. The probe is stopped right away so that
        ' Serve can bind the same port.
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        Directory.CreateDirectory(Outbox)
        Directory.CreateDirectory(Site)
        ' Answer compares each whitespace-normalised line with "user pass", so only the pair
        ' 12345678 and clefSecrete gets 200; any other key gets 403.
        File.WriteAllText(Path.Combine(AppDir, "accounts.txt"), "12345678 clefSecrete" & vbLf)
        ' Serve returns once its background thread is accepting, and the listener lives for the
        ' whole test process.
        Stubs.Gateway.Serve(port, Path.Combine(AppDir, "accounts.txt"), Outbox, Site)
        GatewayUrl = "http://127.0.0.1:" & port & "/"
        'Le stand-in de xdg-open en tête du PATH: il note ce qu'on lui donne à ouvrir dans opened.txt.
        Environment.SetEnvironmentVariable("PATH", Path.GetFullPath(Path.Combine(AppDir, "../../../../stubs")) & ":" & Environment.GetEnvironmentVariable("PATH"))
        ' Child processes started later inherit this variable, so the recorder run through
        ' xdg-open writes into opened.txt.
        Environment.SetEnvironmentVariable("XDG_OPEN_LOG", OpenedLog)
    End Sub

    Public Sub New()
        For Each f In {Conf, LogFile, ErrorLog, Phone, OpenedLog}
            File.Delete(f)
        Next
        FreenauteSTART.My.MySettings.Default.Reset()
        FreenauteSTART.My.MySettings.Default("URL_6") = GatewayUrl & "sendmsg?user="
        FreenauteSTART.My.MySettings.Default("URL_7") = GatewayUrl
    End Sub

    ''' <summary>
    ''' Every form still open is disposed, so a window left by one test cannot be seen or answered
    ''' by the next test's Boxes timer.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
    End Sub

    'Lance l'action en répondant à chaque boîte de message; rend "titre|texte" de chacune.
    Shared Function Boxes(action As Action, Optional reply As DialogResult = DialogResult.OK) As List(Of String)
        Dim seen As New List(Of String)
        Dim answered As New List(Of Form)
        ' The Windows Forms timer ticks on the UI thread. A modal box shown by action runs its own
        ' message loop, so Tick fires while action is blocked.
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       ' A form counts as a message box only when its type
                                       ' declares a private instance field msgbox_text; Main_Frm
                                       ' and other windows are skipped.
                                       Dim text = f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                       ' A box stays in OpenForms until its loop closes, so
                                       ' answered keeps it from being recorded twice. Exit For
                                       ' handles at most one box per tick.
                                       If text IsNot Nothing AndAlso Not answered.Contains(f) Then
                                           answered.Add(f)
                                           seen.Add(f.Text & "|" & CStr(text.GetValue(f)))
                                           ' Setting DialogResult on a modal form closes it and
                                           ' becomes the result that its caller receives.
                                           f.DialogResult = reply
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
        action()
        ' By now every box that action showed has been answered. The list is in the order shown,
        ' and empty when none appeared.
        timer.Stop()
        Return seen
    End Function

    Shared Function Msg(frm As Main_Frm, name As String) As String
        ' Tests compare against the form's own private texts, so they hold whatever those fields
        ' contain.
        Return CStr(GetType(Main_Frm).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm))
    End Function

    'Ouvre la fenêtre sans compte enregistré: MSG_2 est affiché.
    Shared Function Open() As Main_Frm
        Dim frm As New Main_Frm
        ' This relies on Conf having been deleted: a fresh window must show exactly one box,
        ' titled FreenauteSTART with MSG_2.
        Assert.Equal({"FreenauteSTART|" & Msg(frm, "MSG_2")}, Boxes(AddressOf frm.Show))
        Return frm
    End Function

    Shared Function Delivered() As String
        Return If(File.Exists(Phone), File.ReadAllText(Phone), "")
    End Function

    'Enregistre le compte par la fenêtre, comme l'utilisateur.
    Shared Sub SaveAccount()
        Dim frm = Open()
        frm.IDENT_TXT.Text = "12345678"
        frm.CLEF_TXT.Text = "clefSecrete"
        ' Saving goes through the button so that Conf is written exactly as the form writes it.
        ' The boxes are answered and discarded.
        Boxes(AddressOf frm.SAVE_CONF_BTN.PerformClick)
        frm.Dispose()
    End Sub

    'Le lancement fait à chaque démarrage de l'ordinateur: l'exe, sans argument, dans un processus à part
    '(End y finit le processus). FreenauteSTART.exe.config le dirige vers les stand-ins; ses réglages
    'd'utilisateur sont dans le user.config que Mono lui donne sous $HOME (sous un HOME de test).
    Shared Sub Boot(noUpdate As String)
        Dim config = Path.Combine(AppDir, "FreenauteSTART.exe.config")
        ' ${1} keeps everything from name="URL_6" through <value>, and only the old value text up
        ' to the next < is replaced. The separate process reads this file, not the in-memory
        ' settings.
        Dim content = Regex.Replace(File.ReadAllText(config), "(name=""URL_6""[^>]*>\s*<value>)[^<]*", "${1}" & GatewayUrl & "sendmsg?user=")
        File.WriteAllText(config, Regex.Replace(content, "(name=""URL_7""[^>]*>\s*<value>)[^<]*", "${1}" & GatewayUrl))
        Dim home = Path.Combine(AppDir, "home")
        Dim hash = Security.Cryptography.SHA1.Create().ComputeHash(Text.Encoding.UTF8.GetBytes("file://" & Path.Combine(AppDir, "FreenauteSTART.exe")))
        Dim settings = Directory.CreateDirectory(Path.Combine(home, ".local/share/FreenauteSTART/FreenauteSTART.exe_Url_" & BitConverter.ToString(hash).Replace("-", "").ToLower()))
        ' The name Bureau set here is the one the start SMS is later expected to carry.
        File.WriteAllText(Path.Combine(settings.FullName, "user.config"),
            "<configuration><configSections><sectionGroup name=""userSettings"" type=""System.Configuration.UserSettingsGroup, System"">" &
            "<section name=""FreenauteSTART.My.MySettings"" type=""System.Configuration.ClientSettingsSection, System"" /></sectionGroup></configSections>" &
            "<userSettings><FreenauteSTART.My.MySettings><setting name=""valNoUpdtAuto"" serializeAs=""String""><value>" & noUpdate & "</value></setting>" &
            "<setting name=""valNamePC"" serializeAs=""String""><value>Bureau</value></setting></FreenauteSTART.My.MySettings></userSettings></configuration>")
        Dim start As New ProcessStartInfo("mono", "FreenauteSTART.exe") With {.WorkingDirectory = AppDir, .UseShellExecute = False}
        ' With HOME set here, the run reads the user.config written above.
        start.EnvironmentVariables("HOME") = home
        Using run = System.Diagnostics.Process.Start(start)
            ' The run gets 30 seconds and is killed after that. The assertion then requires that
            ' it exited, and with code 0.
            If Not run.WaitForExit(30000) Then run.Kill()
            Assert.True(run.HasExited AndAlso run.ExitCode = 0, "the start run did not end")
        End Using
    End Sub

    'Ce que xdg-open a noté, dès qu'il y en a count lignes (il tourne à part).
    Shared Function Opened(count As Integer) As String()
        ' The recorder runs in its own process, so its line may arrive after the click returns.
        ' This polls every 100 ms and gives up after 15 s, returning whatever lines exist for the
        ' caller's assertion to judge.
        Dim waited = Stopwatch.StartNew()
        Do
            Dim lines = If(File.Exists(OpenedLog), File.ReadAllLines(OpenedLog), {})
            If lines.Length >= count OrElse waited.ElapsedMilliseconds > 15000 Then Return lines
            Threading.Thread.Sleep(100)
        Loop
    End Function

    Shared Sub Click(box As CheckBox)
        ' CheckBox has no public PerformClick, so its protected OnClick is invoked by reflection.
        GetType(CheckBox).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub SaveWritesTheAccountEncryptedAndANewWindowReadsItBack()
        Dim frm = Open()
        frm.IDENT_TXT.Text = "12345678"
        frm.CLEF_TXT.Text = ""
        ' With an empty key the form shows MSG_1 and writes no Conf.
        Assert.Equal({"FreenauteSTART|" & Msg(frm, "MSG_1")}, Boxes(AddressOf frm.SAVE_CONF_BTN.PerformClick))
        Assert.False(File.Exists(Conf))

        frm.CLEF_TXT.Text = "clefSecrete"
        Assert.Equal({"FreenauteSTART|" & Msg(frm, "MSG_ENREGISTRE")}, Boxes(AddressOf frm.SAVE_CONF_BTN.PerformClick))
        Dim stored = File.ReadAllText(Conf)
        Assert.DoesNotContain("12345678", stored)
        Assert.DoesNotContain("clefSecrete", stored)
        Dim again As New Main_Frm
        ' A new window proves the values come back from the stored file and not from the first
        ' form.
        again.DECRYPT_CONF()
        Assert.Equal("12345678", again.IDENT_TXT.Text)
        Assert.Equal("clefSecrete", again.CLEF_TXT.Text)
    End Sub

    <Fact>
    Public Sub AConfNotTheProgramsIsReportedAndLeavesTheFieldsEmpty()
        ' Nineteen bytes (13, 26 … 247) that the program never wrote, so decryption has to fail.
        File.WriteAllBytes(Conf, Enumerable.Range(1, 19).Select(Function(i) CByte(i * 13)).ToArray())
        Dim frm As New Main_Frm
        Assert.NotEmpty(Boxes(AddressOf frm.DECRYPT_CONF))
        Assert.Matches("DecryptFile|DECryptConf", File.ReadAllText(ErrorLog))
        Assert.Equal("", frm.IDENT_TXT.Text)
        Assert.Equal("", frm.CLEF_TXT.Text)
    End Sub

    <Fact>
    Public Sub StartBoxRegistersTheProgramToRunAtEachStart()
        Dim frm = Open()
        Dim runKey = "Software\Microsoft\Windows\CurrentVersion\Run"
        ' Without an id and key, the click shows MSG_1 and the box ends unchecked.
        Assert.Equal({"FreenauteSTART|" & Msg(frm, "MSG_1")}, Boxes(Sub() Click(frm.START_CHK)))
        Assert.False(frm.START_CHK.Checked)

        frm.IDENT_TXT.Text = "12345678"
        frm.CLEF_TXT.Text = "clef"
        Assert.Equal({"FreenauteSTART|" & Msg(frm, "MSG_START")}, Boxes(Sub() Click(frm.START_CHK)))
        Assert.Equal(AppDir & "\FreenauteSTART.exe", Registry.CurrentUser.OpenSubKey(runKey).GetValue("FreenauteSTART"))

        ' A third click unchecks the box, shows nothing, and removes the value.
        Assert.Empty(Boxes(Sub() Click(frm.START_CHK)))
        Assert.Null(Registry.CurrentUser.OpenSubKey(runKey).GetValue("FreenauteSTART"))
    End Sub

    <Fact>
    Public Sub NoUpdateBoxIsStored()
        Dim frm = Open()
        Assert.Equal({"FreenauteSTART|" & Msg(frm, "MSG_6")}, Boxes(Sub() Click(frm.NO_UPDT_CHK)))
        Assert.Equal("1", FreenauteSTART.My.MySettings.Default.valNoUpdtAuto)
    End Sub

    <Fact>
    Public Sub DeleteLogAnsweredYesRemovesIt()
        File.WriteAllText(LogFile, "SMS envoyé")
        Dim frm = Open()
        ' The confirmation comes first, titled MSG_5 with text MSG_4 and answered Yes; the box
        ' titled FreenauteSMS with MSG_5 follows.
        Assert.Equal({Msg(frm, "MSG_5") & "|" & Msg(frm, "MSG_4"), "FreenauteSMS|" & Msg(frm, "MSG_5")},
                     Boxes(AddressOf frm.DEL_LOG_MNU.PerformClick, DialogResult.Yes))
        Assert.False(File.Exists(LogFile))
    End Sub

    <Fact>
    Public Sub ClosingSavesThePcNameAndPosition()
        Dim frm = Open()
        frm.NAME_PC_TXT.Text = "Bureau"
        frm.Location = New Point(40, 60)
        frm.Close()
        ' Reload rereads the stored settings. The saved location holds in the new window because
        ' Main_Frm.Mono sets the start position to Manual after Load.
        FreenauteSTART.My.MySettings.Default.Reload()
        Dim again = Open()
        Assert.Equal("Bureau", again.NAME_PC_TXT.Text)
        Assert.Equal(New Point(40, 60), again.Location)
    End Sub

    <Fact>
    Public Sub TheStartRunSendsTheStartSmsAndEnds()
        SaveAccount()
        File.WriteAllText(VersionFile, "3")
        Boot(noUpdate:="1")
        ' The gateway writes the time, then a space, before each message, hence the leading space.
        Assert.Contains(" Démarrage de l'ordinateur: Bureau le ", Delivered())
        Assert.Contains("[ OK ]", File.ReadAllText(LogFile))
    End Sub

    <Fact>
    Public Sub WithoutAccountTheStartRunSendsNothingAndKeepsTheWindow()
        Dim frm = Open()
        Assert.True(frm.Visible)
        Assert.Equal("", Delivered())
    End Sub

    <Fact>
    Public Sub TesterSendsATestSmsThroughTheGateway()
        Dim frm = Open()
        Assert.Equal({"FreenauteSTART|" & Msg(frm, "MSG_1")}, Boxes(AddressOf frm.TEST_CONF_BTN.PerformClick))

        frm.IDENT_TXT.Text = "12345678"
        frm.CLEF_TXT.Text = "mauvaiseClef"
        Dim seen = Boxes(AddressOf frm.TEST_CONF_BTN.PerformClick)
        ' The gateway answers 403 for a wrong key; the form shows a box titled "Erreur Serveur"
        ' and logs the status.
        Assert.Equal("Erreur Serveur", seen.Single().Split("|"c)(0))
        Assert.Contains("403", File.ReadAllText(LogFile))
        Assert.Equal("", Delivered())

        frm.CLEF_TXT.Text = "clefSecrete"
        Assert.Equal({"FreenauteSTART|" & Msg(frm, "MSG_TESTER")}, Boxes(AddressOf frm.TEST_CONF_BTN.PerformClick))
        Assert.Contains(" Bonjour ceci est un message de test envoyé par FreenauteSTART", Delivered())
    End Sub

    <Fact>
    Public Sub TheStartRunSendsTheUpdateNoticeBeforeTheStartSms()
        SaveAccount()
        File.WriteAllText(VersionFile, "3")
        Boot(noUpdate:="0")
        ' The gateway ends each message with LF, so each line is one SMS, in the order received.
        Dim sms = Delivered().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
        Assert.Equal(2, sms.Length)
        ' ChrW(160) is a non-breaking space inside the expected text.
        Assert.Contains(" Une mise à" & ChrW(160) & "jour pour FreenauteSTART est disponible ", sms(0))
        Assert.Contains(" Démarrage de l'ordinateur: Bureau le ", sms(1))

        File.Delete(Phone)
        File.WriteAllText(VersionFile, "2")
        Boot(noUpdate:="0")
        ' The anchors require the whole file to be one message ending in LF, so with version 2 no
        ' update notice is sent.
        Assert.Matches("^\S+ Démarrage de l'ordinateur: [^\n]+\n$", Delivered())
    End Sub

    <Fact>
    Public Sub UpdateMenuComparesTheSitesVersion()
        Dim frm = Open()
        File.WriteAllText(VersionFile, "3")
        ' Site versions 3 and 2 lead to different boxes; the first is answered No.
        Assert.Equal({Msg(frm, "caption") & "|" & Msg(frm, "message")}, Boxes(AddressOf frm.UPDT_MNU.PerformClick, DialogResult.No))
        File.WriteAllText(VersionFile, "2")
        Assert.Equal({Msg(frm, "messageVerifUpdt") & "|" & Msg(frm, "messageUPDT")}, Boxes(AddressOf frm.UPDT_MNU.PerformClick))

        ' Nothing in these tests listens on port 1, so the version check fails.
        FreenauteSTART.My.MySettings.Default("URL_7") = "http://127.0.0.1:1/"
        Dim offline = Open()
        Assert.Equal({Msg(frm, "messageVerifUpdt") & "|" & Msg(frm, "messageUPDTerror")}, Boxes(AddressOf offline.UPDT_MNU.PerformClick))
        'Le fichier laissé par l'échec est fermé: Windows ne pourrait pas le supprimer à la vérification suivante.
        File.Open(Path.Combine(Msg(frm, "FolderTemp"), Msg(frm, "NameFihUpdtSave")), FileMode.Open, FileAccess.ReadWrite, FileShare.None).Close()
    End Sub

    <Fact>
    Public Sub HelpOpensTheWebPagesThroughTheDesktop()
        Dim frm = Open()
        frm.HELP_WEB_MNU.PerformClick()
        ' The Process class in Process.vb runs xdg-open, which the PATH change resolves to the
        ' recorder; each opened address is one line of opened.txt.
        Assert.Equal({Msg(frm, "URL_1")}, Opened(1))
        frm.HELP_BTN.PerformClick()
        Assert.Equal({Msg(frm, "URL_1"), Msg(frm, "URL_5")}, Opened(2))
    End Sub

    <Fact>
    Public Sub OpenLogHandsTheLogFileToTheDesktop()
        Dim frm = Open()
        Assert.Equal({"FreenauteSMS|" & Msg(frm, "MSG_3")}, Boxes(AddressOf frm.OPN_LOG_MNU.PerformClick))
        ' Without a log file the form shows MSG_3 and hands nothing over.
        Assert.False(File.Exists(OpenedLog))

        File.WriteAllText(LogFile, "SMS envoyé")
        frm.OPN_LOG_MNU.PerformClick()
        ' Process.vb turns backslashes into slashes, so the recorded path is normalised before
        ' comparing.
        Assert.Equal(LogFile, Path.GetFullPath(Opened(1).Single()))
    End Sub
End Class
