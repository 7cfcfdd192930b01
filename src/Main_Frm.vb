Imports System.Security.Cryptography
Imports System.Net
Imports Microsoft.Win32
Imports System.IO
Imports System.Text


''' <summary>
''' Configures a text-message account and sends a notice each time the machine starts. On load it
''' reads flags from My.Settings into hidden text boxes, decrypts conf.ini into Conf_Lsb and the
''' identifier and key fields, may check a remote version file, and then, unless started with the
''' "setup" argument, sends the start-up message through SEND_SMS and ends the process. Saving
''' writes the two values to a temporary file, which ENCRYPT_FILE turns into conf.ini and deletes
''' before DECRYPT_CONF reloads them. VERIF_TEST_OK is shared between the test button and SEND_SMS
''' to decide whether send errors are shown, and errors elsewhere go to ALERT_ERROR, which appends
''' to errorFile.log.
''' </summary>
Public Class Main_Frm
    ''' <summary>
    ''' Holds the raw command-line text; only the exact value "setup" changes behaviour.
    ''' </summary>
    Dim VAL_ARG As String = ""
    ''' <summary>
    ''' 0 means send-and-exit mode, where Load sends the start-up message and ends the process; 1,
    ''' set for the "setup" argument, keeps the form open for configuration.
    ''' </summary>
    Dim VERIF_SEND_SMS As Integer = 0
    ''' <summary>
    ''' Ends with a backslash, so file names are appended directly, as in APPX &amp; "conf.ini".
    ''' </summary>
    Dim APPX As String = Application.StartupPath & "\"
    ''' <summary>
    ''' Flag shared with SEND_SMS: 2 while a test send runs, so errors are shown in a message box; 1
    ''' after any failed send; 0 after a failed test has been reported.
    ''' </summary>
    Dim VERIF_TEST_OK As Integer = 0
    Dim VERIF_SEND_MESS As Integer = 0
    Dim MSG_TESTER As String = "Si la configuration est correcte vous devriez reçevoir un SMS. Cliquez sur le bouton -Enregistrer pour sauvegarder les paramètres."
    Dim MSG_ENREGISTRE As String = "Les paramètres sont enregistrés"
    Dim MSG_START As String = "FreenauteSTART enverra un SMS à chaque démarrage de votre Ordinateur."
    Dim MSG_1 As String = "Vous devez saisir votre Identifiant abonné et votre clé d'identification pour continuer ?! Si vous ne savez pas de quoi il s'agit consulter l'aide du logiciel."
    Dim MSG_2 As String = "Aucun compte n'est enregistré, vous devez configurer un compte pour utiliser le logiciel. Renseignez votre Identifiant abonné et votre clé d'identification."
    Dim MSG_3 As String = "Aucun fichier de Log présent."
    Dim MSG_4 As String = "Voulez vous supprimer le fichier Log ?"
    Dim MSG_5 As String = "Le fichier Log est supprimé."
    Dim MSG_6 As String = "Vous ne reçevrez plus les notifications de mise à jour par SMS, pensez à les vérifier manuellement dans le Menu (click droit sur la fenétre du logiciel)."
    Dim URL_1 As String = "http://editeur.example/?page_id=1544"
    Dim URL_2 As String = "http://logiciels.example"
    Dim URL_3 As String = "http://editeur.example/?page_id=6"
    Dim URL_4 As String = "http://editeur.example/?page_id=175"
    Dim URL_5 As String = "http://editeur.example/?page_id=1442"
    ''' <summary>
    ''' Base address of the sending service, read from settings; SEND_SMS appends the escaped
    ''' identifier directly to it, then "&amp;pass=" and "&amp;msg=", so it must end where the
    ''' identifier value goes.
    ''' </summary>
    Dim URL_6 As String = My.Settings.URL_6
    'UPDATE
    Dim FolderTemp As String = Environment.GetEnvironmentVariable("temp")
    ''' <summary>
    ''' Compared with the content of the downloaded version file; any other number, higher or lower,
    ''' counts as an update.
    ''' </summary>
    Dim VersionUpdt As String = "2"
    Dim NameSoft As String = "FreenauteSTART"
    Dim NameFihUpdtSave As String = "updatFreenauteSTART.ini"
    Dim URL_7 As String = My.Settings.URL_7
    Dim URL_8 As String = "http://editeur.example/?page_id=281"
    ''' <summary>
    ''' Field initializers run in declaration order, so URL_7 and NameFihUpdtSave must stay above
    ''' this line or the address would be built without them.
    ''' </summary>
    Dim AdressFihUpdt As String = URL_7 & NameFihUpdtSave
    Dim VerifUpdateWeb As Integer
    Dim SiteUpdt As String = URL_8
    ''' <summary>
    ''' ChrW(160) is a no-break space placed after "à"; the same pattern recurs in the update
    ''' messages below.
    ''' </summary>
    Dim messageUPDT As String = "Aucune mise à" & ChrW(160) & " jour disponible"
    Dim messageUPDTerror As String = "Vous n'étes pas connecté à" & ChrW(160) & " Internet, il est impossible de vérifier les mises à" & ChrW(160) & " jour du logiciel."
    Dim message As String = "Une mise à" & ChrW(160) & " jour pour " & NameSoft & " est disponible voulez vous la télécharger ?"
    Dim caption As String = "Mise à" & ChrW(160) & " jour pour " & NameSoft
    Dim messageVerifUpdt As String = "Mise à" & ChrW(160) & " jour"

    'Charge les données au démarrage de l'application
    Private Sub Main_Frm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Command() returns everything after the executable name, so "setup" must be the only
        ' argument for the match below.
        VAL_ARG = Command()
        If VAL_ARG = "setup" Then
            VERIF_SEND_SMS = 1
        End If
        CONF_FRM_SIZE_AXE_OPN()
        'Récupére les valeurs du fichier de paramétres.
        VAR_START_TXT.Text = My.Settings.valStart
        VAR_MINI_TXT.Text = My.Settings.valMINI
        VAR_UPDT_AUTO.Text = My.Settings.valNoUpdtAuto
        NAME_PC_TXT.Text = My.Settings.valNamePC

        'Vérifie les valeurs
        If VAR_START_TXT.Text = 1 Then
            START_CHK.Checked = True
        Else
            START_CHK.Checked = False
        End If

        If VAR_UPDT_AUTO.Text = 1 Then
            NO_UPDT_CHK.Checked = True
        Else
            NO_UPDT_CHK.Checked = False
        End If

        ' Without a saved account Load stops here, so the form stays open even without "setup", no
        ' update check runs and no message is sent.
        If File.Exists(APPX & "conf.ini") Then
            DECRYPT_CONF()     'Decrypte le fichier et le charge dans la liste contenant les données sur deux lignes.
        Else
            MessageBox.Show(MSG_2, "FreenauteSTART", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' The check runs before the start-up send, and ANNONCE_UPT reads the identifier and key
        ' from Conf_Lsb, which DECRYPT_CONF has just filled.
        If VAR_UPDT_AUTO.Text = 0 Then
            UPDT_VERIF() 'Recherche s'il y a une mise à jour.
        End If

        ' End terminates the process right after the send, and since Load runs before the form is
        ' displayed, the window never appears in start-up mode.
        If VERIF_SEND_SMS = 0 Then
            SEND_SMS(IDENT_TXT.Text, CLEF_TXT.Text, ("Démarrage de l'ordinateur: " & NAME_PC_TXT.Text & " le " & Date.Now)) 'Envois du SMS de démarrage
            End
        End If
    End Sub

    ''' <summary>
    ''' Persists the flags, the machine name and the window position whenever the form closes.
    ''' </summary>
    Private Sub Main_Frm_Closed(sender As Object, e As EventArgs) Handles MyBase.Closed
        SAV_VAL_START()
        SAV_VAL_NAME_PC()
        SAV_VAL_UPDT_AUTO()
        CONF_FRM_SIZE_AXE_SAVE()
    End Sub

    ''' <summary>
    ''' A right click on the form background opens the context menu at the pointer position.
    ''' </summary>
    Private Sub Main_Frm_MouseDown(sender As Object, e As MouseEventArgs) Handles MyBase.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Menu_Main.Show(Windows.Forms.Cursor.Position)
        End If
    End Sub
    ''' <summary>
    ''' Masks both fields again once the pointer is over the form; the fields' own MouseMove
    ''' handlers unmask them, so values are readable only while hovered.
    ''' </summary>
    Private Sub Main_Frm_MouseMove(sender As Object, e As MouseEventArgs) Handles MyBase.MouseMove
        IDENT_TXT.PasswordChar = "°"
        CLEF_TXT.PasswordChar = "°"
    End Sub

    '----------EVENEMENT UPDATE----------
    Private Sub Update_Mnu_Click(sender As Object, e As EventArgs) Handles UPDT_MNU.Click
        UPDT_VERIF_CLICK()
    End Sub
    Private Sub OpenLog_Mnu_Click(sender As Object, e As EventArgs) Handles OPN_LOG_MNU.Click
        ' Same path that LOG_SMS appends to.
        If File.Exists(APPX & "\Log.log") Then
            Process.Start(APPX & "\Log.log")
        Else
            MessageBox.Show(MSG_3, "FreenauteSMS", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
    End Sub
    Private Sub DelLog_Mnu_Click(sender As Object, e As EventArgs) Handles DEL_LOG_MNU.Click
        If File.Exists(APPX & "\Log.log") Then
            Dim msg As DialogResult
            msg = MessageBox.Show(MSG_4, MSG_5, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If msg = DialogResult.Yes Then
                File.Delete(APPX & "\Log.log")
                MessageBox.Show(MSG_5, "FreenauteSMS", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub
    Private Sub Help_Mnu_Click(sender As Object, e As EventArgs) Handles HELP_WEB_MNU.Click
        Process.Start(URL_1)
    End Sub
    Private Sub Quitt_Mnu_Click(sender As Object, e As EventArgs) Handles EXIT_MNU.Click
        End
    End Sub
    Private Sub FSoft_Mnu_Click(sender As Object, e As EventArgs) Handles FSOFT_MNU.Click
        Process.Start(URL_2)
    End Sub
    Private Sub Contact_Mnu_Click(sender As Object, e As EventArgs) Handles CONTACT_MNU.Click
        Process.Start(URL_3)
    End Sub
    Private Sub About_Mnu_Click(sender As Object, e As EventArgs) Handles ABOUT_MNU.Click
        Process.Start(URL_4)
    End Sub

    Private Sub SaveConf_Btn_Click(sender As Object, e As EventArgs) Handles SAVE_CONF_BTN.Click
        Try
            If IDENT_TXT.Text = "" Or CLEF_TXT.Text = "" Then
                MessageBox.Show(MSG_1, "FreenauteSTART", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                ' Clears leftovers so AppendText below starts an empty file instead of adding to
                ' an old one.
                If File.Exists(APPX & "tempfile.txt") Then
                    File.Delete(APPX & "tempfile.txt")
                End If
                If File.Exists(APPX & "conf.ini") Then 'Si oui alors il supprime le fichier.
                    File.Delete(APPX & "conf.ini")
                End If
                Dim SW As StreamWriter
                SW = File.AppendText(APPX & "tempfile.txt")
                SW.WriteLine(IDENT_TXT.Text)
                ' Write, not WriteLine, for the key: the file then holds exactly two lines, and
                ' after decryption ReadAllLines yields the identifier at index 0 and the key at
                ' index 1.
                SW.Write(CLEF_TXT.Text)
                SW.Close()
                ' AddRange in DECRYPT_CONF appends, so without clearing, the previous account
                ' would stay at indexes 0 and 1.
                Conf_Lsb.Items.Clear()
                CRYPT_CONF() 'Crypte le fichier une fois les lignes rentrées et récupére le résultat du cryptage dans la list box qui contiendra le résultat sur deux lignes.
                SAV_VAL_NAME_PC()
                MessageBox.Show(MSG_ENREGISTRE, "FreenauteSTART", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            ALERT_ERROR("SaveConf_Btn_Click", ex.Message & "--" & ex.GetType.ToString)
        End Try
    End Sub

    Private Sub TestConf_Btn_Click(sender As Object, e As EventArgs) Handles TEST_CONF_BTN.Click
        Try
            If IDENT_TXT.Text = "" Or CLEF_TXT.Text = "" Then
                MessageBox.Show(MSG_1, "FreenauteSTART", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                ' Marks a test run so SEND_SMS shows any error; SEND_SMS sets 1 on failure and
                ' leaves 2 on success.
                VERIF_TEST_OK = 2
                SEND_SMS(IDENT_TXT.Text, CLEF_TXT.Text, "Bonjour ceci est un message de test envoyé par FreenauteSTART")
                ' 2 means the send returned without error; 1 means the error was already shown, so
                ' only the flag is reset. After a success the flag stays 2, so later failed sends
                ' in this session also show their error.
                If VERIF_TEST_OK = 0 Or VERIF_TEST_OK = 2 Then
                    MessageBox.Show(MSG_TESTER, "FreenauteSTART", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    VERIF_TEST_OK = 0
                End If
            End If
        Catch ex As Exception
            ALERT_ERROR("TestConf_Btn_Click", ex.Message & "--" & ex.GetType.ToString)
        End Try
    End Sub

    Private Sub Aide_Btn_Click(sender As Object, e As EventArgs) Handles HELP_BTN.Click
        Try
            Process.Start(URL_5)
        Catch ex As Exception
            ALERT_ERROR("Help_Mnu_Click", ex.Message & "--" & ex.GetType.ToString)
        End Try
    End Sub

    Private Sub Start_Chk_Click(sender As Object, e As EventArgs) Handles START_CHK.Click
        If START_CHK.Checked = True Then
            If IDENT_TXT.Text = "" Or CLEF_TXT.Text = "" Then
                MessageBox.Show(MSG_1, "FreenauteSTART", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                START_CHK.Checked = False
                Exit Sub
            Else
                ' Registered without arguments, so the program started at logon runs in
                ' send-and-exit mode.
                Dim valRegist As String = APPX & "FreenauteSTART.exe"
                Dim regCURuser As RegistryKey = Registry.CurrentUser
                ' CreateSubKey opens the Run key for writing, creating it if absent, under the
                ' current user only.
                Dim ListAllAppRun As RegistryKey = regCURuser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
                ListAllAppRun.SetValue("FreenauteSTART", valRegist, RegistryValueKind.String)
                ListAllAppRun.Close()
                VAR_START_TXT.Text = 1
                ' VAR_MINI_TXT records that the start-up notice was already shown; unchecking
                ' resets it to 0, so the notice appears again the next time the option is enabled.
                If VAR_MINI_TXT.Text = 0 Then
                    MessageBox.Show(MSG_START, "FreenauteSTART", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    VAR_MINI_TXT.Text = 1
                End If
                Exit Sub
            End If
        ElseIf START_CHK.Checked = False Then
            Dim ListAllAppRun As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
            ' False means no error is raised if the value is already absent.
            ListAllAppRun.DeleteValue("FreenauteSTART", False)
            ListAllAppRun.Close()
            VAR_START_TXT.Text = 0
            VAR_MINI_TXT.Text = 0
        End If
    End Sub

    Private Sub NOupdt_Chk_Click(sender As Object, e As EventArgs) Handles NO_UPDT_CHK.Click
        Try
            If NO_UPDT_CHK.Checked = True Then
                ' 1 disables the automatic check in Load; it is saved at once rather than when the
                ' form closes.
                VAR_UPDT_AUTO.Text = 1
                MessageBox.Show(MSG_6, "FreenauteSTART", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            If NO_UPDT_CHK.Checked = False Then
                VAR_UPDT_AUTO.Text = 0
            End If
            SAV_VAL_UPDT_AUTO()
        Catch ex As Exception
            ALERT_ERROR("NOupdt_Chk_CheckedChanged", ex.Message & "--" & ex.GetType.ToString)
        End Try
    End Sub

    'Envois de SMS en utilisant l'API 
    Public Function SEND_SMS(ByVal svIDENT As String, ByVal svCLEF As String, ByVal svMESS As String)
        ' The function has no declared type, so it returns Object; it returns the identifier and
        ' callers ignore the result.
        SEND_SMS = svIDENT
        Try
            Dim WR As WebRequest
            ' Each value is percent-escaped, so spaces, accents and "&" in the message cannot
            ' break the query; for example a space becomes %20.
            WR = WebRequest.Create(URL_6 & Uri.EscapeDataString(svIDENT) & "&pass=" & Uri.EscapeDataString(svCLEF) & "&msg=" & Uri.EscapeDataString(svMESS))
            ' The parameters travel in the query string; no request body is written.
            WR.Method = "POST"
            Dim RESPONS As WebResponse
            RESPONS = WR.GetResponse
            ' A successful reply logs the server's status text; error statuses make GetResponse
            ' throw, landing in the handler below.
            LOG_SMS(CType(RESPONS, HttpWebResponse).StatusDescription)
            RESPONS.Close()
            VERIF_SEND_MESS = 0
        Catch ex As Exception
            ' Only test sends show the error; start-up and update notices only log it.
            If VERIF_TEST_OK = 2 Then
                MessageBox.Show(ex.Message, "Erreur Serveur", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            VERIF_TEST_OK = 1
            LOG_SMS(ex.Message)
        End Try
    End Function

    'Ecrie les logs d'envois.
    Private Function LOG_SMS(ByVal statuSend As String)
        ' Returns the logged text; write failures are swallowed so logging never interrupts a
        ' send.
        LOG_SMS = statuSend
        Try
            Dim sw As StreamWriter
            sw = File.AppendText(APPX & "\Log.log")
            ' One line per attempt, holding the current date and the status or error text in
            ' brackets.
            sw.WriteLine("SMS envoyé le :  " & Date.Now & " : [ " & statuSend & " ]")
            sw.Close()

        Catch ex As Exception

        End Try
    End Function

    'Applique la position du formulaire lors de l'ouverture.
    Private Sub CONF_FRM_SIZE_AXE_OPN()
        ' Runs from Load, before the window is first displayed, so the form opens at the saved
        ' spot.
        Me.Location = New Point(My.Settings.cnf_XposForm, My.Settings.cnf_YposForm) 'Applique la position de la Fenêtre enregistrées dans le fichier de paramètres 
    End Sub
    'Sauvegarde la position du formulaire enregistrements des données en cours.
    Private Sub CONF_FRM_SIZE_AXE_SAVE()
        My.Settings.cnf_XposForm = Me.Location.X 'Enregistrement de la valeur "X" de la fenêtre 
        My.Settings.cnf_YposForm = Me.Location.Y 'Enregistrement de la valeur "Y" de la fenêtre 
        My.Settings.Save()
    End Sub

    'Sauvegarde la valeur de démarrage automatique
    Private Sub SAV_VAL_START()
        My.Settings.valStart = VAR_START_TXT.Text 'Enregistrement de la valeur de démarrage automatique "valStart"dans le fichier de configuration.
        My.Settings.valMINI = VAR_MINI_TXT.Text 'Enregistrement de la valeur de démarrage automatique "valMINI"dans le fichier de configuration.
        My.Settings.Save()
    End Sub

    'Sauvegarde la valeur de mise à jour automatique
    Private Sub SAV_VAL_UPDT_AUTO()
        My.Settings.valNoUpdtAuto = VAR_UPDT_AUTO.Text 'Enregistrement de la valeur de mise à jour automatique "valNoUpdtAuto"dans le fichier de configuration.
        My.Settings.Save()
    End Sub

    'Sauvegarde le nom du pc
    Private Sub SAV_VAL_NAME_PC()
        My.Settings.valNamePC = NAME_PC_TXT.Text 'Enregistrement de la valeur du nom du PC "valNamePC"dans le fichier de configuration.
        My.Settings.Save()
    End Sub

    'Procédure de cryptage des données du compte free et configuration
    Public Sub CRYPT_CONF()
        Try
            If File.Exists(APPX & "tempfile.txt") Then 'Vérifie présence du fichier de configuration et crypte le fichier.
                ' The same key string is given to DECRYPT_FILE in DECRYPT_CONF; changing it in one
                ' place only makes existing conf.ini files unreadable.
                ENCRYPT_FILE(APPX & "tempfile.txt", APPX & "conf.ini", "8hRdTs4B") 'Crypte le fichier de configuration Tempfile.txt
            End If
            DECRYPT_CONF() 'Décrypte le fichier de configuration afin de pouvoir le lire.

        Catch ex As Exception
            ALERT_ERROR("CryptConf", ex.Message & "--" & ex.GetType.ToString)
        End Try

    End Sub

    'Procédure de décryptage des données du compte free et configuration
    Public Sub DECRYPT_CONF()
        Try
            If File.Exists(APPX & "conf.ini") Then
                ' The plain text exists on disk only between this call and the Delete below.
                DECRYPT_FILE(APPX & "conf.ini", APPX & "Dconf.ini", "8hRdTs4B") 'Décrypte le fichier conf.ini et le stock sous forme de fichier Dconf.ini
                Conf_Lsb.Items.AddRange(System.IO.File.ReadAllLines(APPX & "Dconf.ini")) 'Charge les données de Dconf.ini dans une liste même si le fichier contien plusieurs lignes
                File.Delete(APPX & "Dconf.ini") 'Supprime le fichier de conf décrypté
                ' If decryption failed, the list has fewer than two items and this access throws,
                ' which is caught and reported.
                IDENT_TXT.Text = Conf_Lsb.Items.Item(0).ToString
                CLEF_TXT.Text = Conf_Lsb.Items.Item(1).ToString
                IDENT_TXT.Select(0, 0)
            End If
        Catch ex As Exception
            ALERT_ERROR("DECryptConf", ex.Message & "--" & ex.GetType.ToString)
        End Try

    End Sub

    'Lance le cryptage du fichier de configuration 
    Public Sub ENCRYPT_FILE(ByVal sInputFilename As String, ByVal sOutputFilename As String, ByVal sKey As String)
        Try
            Using fsInput As New System.IO.FileStream(sInputFilename, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                Using fsEncrypted As New System.IO.FileStream(sOutputFilename, System.IO.FileMode.Create, System.IO.FileAccess.Write)

                    ' The key string serves as both key and IV; its eight single-byte characters
                    ' under Encoding.Default give the 8 bytes DES requires, and a different length
                    ' would make the assignment throw.
                    Dim DES As New System.Security.Cryptography.DESCryptoServiceProvider With {
                            .Key = System.Text.Encoding.Default.GetBytes(sKey),
                            .IV = System.Text.Encoding.Default.GetBytes(sKey)
                        }
                    Dim desencrypt As ICryptoTransform = DES.CreateEncryptor()
                    Dim cryptostream As New CryptoStream(fsEncrypted, desencrypt, System.Security.Cryptography.CryptoStreamMode.Write)

                    ' VB array bounds are inclusive, hence Length - 1; a zero-length file gives an
                    ' empty array.
                    Dim bytearrayinput(fsInput.Length - 1) As Byte
                    fsInput.Read(bytearrayinput, 0, bytearrayinput.Length)
                    cryptostream.Write(bytearrayinput, 0, bytearrayinput.Length)

                    fsInput.Close()
                    ' Closing the CryptoStream writes the final padded block; DES works on 8-byte
                    ' blocks, so a 20-byte input becomes 24 bytes and an 8-byte input 16 bytes.
                    cryptostream.Close()
                End Using
            End Using
            ' Always deletes tempfile.txt in the program folder, whatever sInputFilename was; an
            ' exception above skips this, leaving the plain file in place.
            File.Delete(APPX & "tempfile.txt") 'Suppression du fichier de configuration non crypté
        Catch ex As Exception
            ALERT_ERROR("EncryptFile", ex.Message & "--" & ex.GetType.ToString)
        End Try

    End Sub

    'Lance le décryptage du fichier de configuration
    Public Sub DECRYPT_FILE(ByVal sInputFilename As String, ByVal sOutputFilename As String, ByVal sKey As String)
        Try
            ' Must match ENCRYPT_FILE in key, IV and the provider's default mode and padding, or
            ' reading raises a cryptographic error.
            Dim DES As New System.Security.Cryptography.DESCryptoServiceProvider
            DES.Key = System.Text.Encoding.Default.GetBytes(sKey)
            DES.IV = System.Text.Encoding.Default.GetBytes(sKey)

            Using fsread As New System.IO.FileStream(sInputFilename, FileMode.Open, FileAccess.Read)
                Dim desdecrypt As ICryptoTransform = DES.CreateDecryptor()
                Dim cryptostreamDecr As New CryptoStream(fsread, desdecrypt, System.Security.Cryptography.CryptoStreamMode.Read)
                Using fsDecrypted As New StreamWriter(sOutputFilename)

                    ' ReadToEnd pulls the whole decrypted stream, with padding removed, and writes
                    ' it as text; if decryption fails, the output file has already been created
                    ' and stays empty.
                    fsDecrypted.Write(New StreamReader(cryptostreamDecr).ReadToEnd)
                    fsDecrypted.Flush()
                    fsDecrypted.Close()
                End Using
                fsread.Close()
            End Using
        Catch ex As Exception
            ALERT_ERROR("DecryptFile", ex.Message & "--" & ex.GetType.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Shows the identifier in clear while the pointer is over it.
    ''' </summary>
    Private Sub Ident_Txt_MouseMove(sender As Object, e As MouseEventArgs) Handles IDENT_TXT.MouseMove
        IDENT_TXT.PasswordChar = ""
    End Sub

    Private Sub Clef_Txt_MouseMove(sender As Object, e As MouseEventArgs) Handles CLEF_TXT.MouseMove
        CLEF_TXT.PasswordChar = ""
    End Sub
    '------------------------------------------------------------------------------------------------------UPDATE---------------------
    'Message si la version web est supérieur donc il défini qu'il y a une mise à jour disponible Versions faible
    Private Sub UPDT_VERIF()
        ' DownloadFile in this form does not overwrite, so an existing copy would make the
        ' download fail.
        If File.Exists(FolderTemp & "\" & NameFihUpdtSave) Then
            Kill(FolderTemp & "\" & NameFihUpdtSave)
        End If
        Try
            ' Network errors raise WebException, handled below with a notice instead of an error
            ' report.
            My.Computer.Network.DownloadFile(AdressFihUpdt, FolderTemp & "\" & NameFihUpdtSave)
            Dim StrMonfichier As New StreamReader(FolderTemp & "\" & NameFihUpdtSave, System.Text.Encoding.Default)
            ' VerifUpdateWeb is an Integer, so the text is converted implicitly; content that is
            ' not a number raises an exception reported through ALERT_ERROR.
            VerifUpdateWeb = StrMonfichier.ReadToEnd
            StrMonfichier.Close()
            ' Example: file content "3" gives 3, which differs from "2", so the update notice is
            ' sent by text message.
            If VerifUpdateWeb <> VersionUpdt Then
                ANNONCE_UPT()
            End If
        Catch ex As System.Net.WebException
            MessageBox.Show(messageUPDTerror, messageVerifUpdt, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ALERT_ERROR("UpdtVerif", ex.Message & "--" & ex.GetType.ToString)
        End Try
    End Sub
    'Message si la version web est supérieur donc il défini qu'il y a une mise à jour disponible Versions Stables
    Private Sub UPDT_VERIF_CLICK()
        If File.Exists(FolderTemp & "\" & NameFihUpdtSave) Then
            File.Delete(FolderTemp & "\" & NameFihUpdtSave)
        End If
        Try
            My.Computer.Network.DownloadFile(AdressFihUpdt, FolderTemp & "\" & NameFihUpdtSave)
            Dim StrMonfichier As New StreamReader(FolderTemp & "\" & NameFihUpdtSave, System.Text.Encoding.Default)
            VerifUpdateWeb = StrMonfichier.ReadToEnd
            StrMonfichier.Close()
            If VerifUpdateWeb <> VersionUpdt Then
                ANNONCE_UPT_CLICK()
            Else
                MessageBox.Show(messageUPDT, messageVerifUpdt, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As System.Net.WebException
            ' Leaves an empty file in the temp folder after a network failure; the next check
            ' deletes it first.
            File.Create(FolderTemp & "\" & NameFihUpdtSave).Close()
            MessageBox.Show(messageUPDTerror, messageVerifUpdt, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ALERT_ERROR("UpdtVerifClick", ex.Message & "--" & ex.GetType.ToString)
        End Try
    End Sub
    'Message si la version web est supérieur donc il défini qu'il y a une mise à jour disponible Versions faible
    Private Sub ANNONCE_UPT()
        Try
            ' Reads the account from Conf_Lsb rather than the text boxes, so it relies on
            ' DECRYPT_CONF having filled the list.
            SEND_SMS(Conf_Lsb.Items.Item(0).ToString, Conf_Lsb.Items.Item(1).ToString, "Une mise à" & ChrW(160) & "jour pour " & NameSoft & " est disponible pensez à la télécharger, (Pour désactiver les notifications par SMS cliquez l'option dans le logiciel)")
        Catch ex As Exception
            ALERT_ERROR("AnnonceUpdate", ex.Message)
        End Try
    End Sub
    'Message si la version web est supérieur donc il défini qu'il y a une mise à jour disponible Versions stable
    Private Sub ANNONCE_UPT_CLICK()
        Dim msgUdpt As DialogResult
        ' Asked before the Try, so only failures opening the page are caught.
        msgUdpt = MessageBox.Show(message, caption, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        Try
            If msgUdpt = DialogResult.Yes Then
                ' Opens the download page with the default handler, then ends the program
                ' immediately.
                Process.Start(SiteUpdt)
                End
            End If
        Catch ex As Exception
            ALERT_ERROR("AnnonceUpdate", ex.Message)
        End Try
    End Sub

    'Créer un fichier log sur une erreur survenue avec les informations le message d'erreur.
    Public Function ALERT_ERROR(ByVal numERROR As String, ByVal NotifERROR As String) As String
        Dim AfficheErrorClient As String = "FreenauteSTART à rencontré un probléme! Un rapport a étais créé dans le répertoire d'installation du logiciel. Le programme va continuer."
        Dim SWerror As StreamWriter
        ' Appends one block per error; file errors here are not caught, so they propagate to the
        ' handler that called it.
        SWerror = File.AppendText(APPX & "errorFile.log")
        SWerror.Write("----------------------------------------------------------------------------------")
        SWerror.WriteLine()
        SWerror.Write("Date: [ " & Date.Now & " ] | FreenauteSTART - Main_Frm")
        SWerror.WriteLine()
        SWerror.Write("Error section [ " & numERROR & " ]")
        SWerror.WriteLine()
        SWerror.Write("Error message:" & vbNewLine & NotifERROR)
        SWerror.WriteLine()
        SWerror.Write("----------------------------------------------------------------------------------")
        SWerror.WriteLine()
        SWerror.Close()

        MessageBox.Show(AfficheErrorClient, "FreenauteSTART - Error -", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        ' Returns the section name; callers ignore it.
        Return numERROR

    End Function
End Class
