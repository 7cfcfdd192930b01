<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Main_Frm
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main_Frm))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.IDENT_TXT = New System.Windows.Forms.TextBox()
        Me.CLEF_TXT = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.START_CHK = New System.Windows.Forms.CheckBox()
        Me.NAME_PC_TXT = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NO_UPDT_CHK = New System.Windows.Forms.CheckBox()
        Me.SAVE_CONF_BTN = New System.Windows.Forms.Button()
        Me.TEST_CONF_BTN = New System.Windows.Forms.Button()
        Me.HELP_BTN = New System.Windows.Forms.Button()
        Me.Conf_Lsb = New System.Windows.Forms.ListBox()
        Me.VAR_START_TXT = New System.Windows.Forms.TextBox()
        Me.VAR_UPDT_AUTO = New System.Windows.Forms.TextBox()
        Me.VAR_MINI_TXT = New System.Windows.Forms.TextBox()
        Me.UPDT_MNU = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.LogsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OPN_LOG_MNU = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.DEL_LOG_MNU = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.HELP_WEB_MNU = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.EXIT_MNU = New System.Windows.Forms.ToolStripMenuItem()
        Me.ABOUT_MNU = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Main = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.FSOFT_MNU = New System.Windows.Forms.ToolStripMenuItem()
        Me.CONTACT_MNU = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Menu_Main.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(116, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Identifiant Free:"
        '
        'IDENT_TXT
        '
        Me.IDENT_TXT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IDENT_TXT.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IDENT_TXT.Location = New System.Drawing.Point(155, 15)
        Me.IDENT_TXT.Name = "IDENT_TXT"
        Me.IDENT_TXT.PasswordChar = Global.Microsoft.VisualBasic.ChrW(176)
        Me.IDENT_TXT.Size = New System.Drawing.Size(254, 23)
        Me.IDENT_TXT.TabIndex = 1
        '
        'CLEF_TXT
        '
        Me.CLEF_TXT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CLEF_TXT.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CLEF_TXT.Location = New System.Drawing.Point(155, 57)
        Me.CLEF_TXT.Name = "CLEF_TXT"
        Me.CLEF_TXT.PasswordChar = Global.Microsoft.VisualBasic.ChrW(176)
        Me.CLEF_TXT.Size = New System.Drawing.Size(254, 23)
        Me.CLEF_TXT.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(140, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Clé d'identification: "
        '
        'START_CHK
        '
        Me.START_CHK.AutoSize = True
        Me.START_CHK.BackColor = System.Drawing.Color.Transparent
        Me.START_CHK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.START_CHK.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.START_CHK.Location = New System.Drawing.Point(11, 153)
        Me.START_CHK.Name = "START_CHK"
        Me.START_CHK.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.START_CHK.Size = New System.Drawing.Size(375, 20)
        Me.START_CHK.TabIndex = 5
        Me.START_CHK.Text = "Activer l'envois de SMS au démarrage de l'Ordinateur"
        Me.START_CHK.UseVisualStyleBackColor = False
        '
        'NAME_PC_TXT
        '
        Me.NAME_PC_TXT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NAME_PC_TXT.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NAME_PC_TXT.Location = New System.Drawing.Point(155, 98)
        Me.NAME_PC_TXT.Name = "NAME_PC_TXT"
        Me.NAME_PC_TXT.Size = New System.Drawing.Size(254, 23)
        Me.NAME_PC_TXT.TabIndex = 7
        Me.NAME_PC_TXT.Text = "name"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 101)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(143, 16)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Nom de l'Ordinateur:"
        '
        'NO_UPDT_CHK
        '
        Me.NO_UPDT_CHK.AutoSize = True
        Me.NO_UPDT_CHK.BackColor = System.Drawing.Color.Transparent
        Me.NO_UPDT_CHK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.NO_UPDT_CHK.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NO_UPDT_CHK.Location = New System.Drawing.Point(11, 188)
        Me.NO_UPDT_CHK.Name = "NO_UPDT_CHK"
        Me.NO_UPDT_CHK.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.NO_UPDT_CHK.Size = New System.Drawing.Size(376, 20)
        Me.NO_UPDT_CHK.TabIndex = 8
        Me.NO_UPDT_CHK.Text = "  Désactiver la recherche de mise à jour automatique"
        Me.NO_UPDT_CHK.UseVisualStyleBackColor = False
        '
        'SAVE_CONF_BTN
        '
        Me.SAVE_CONF_BTN.BackColor = System.Drawing.Color.Transparent
        Me.SAVE_CONF_BTN.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SAVE_CONF_BTN.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.SAVE_CONF_BTN.FlatAppearance.BorderSize = 0
        Me.SAVE_CONF_BTN.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.SAVE_CONF_BTN.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SAVE_CONF_BTN.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SAVE_CONF_BTN.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.SAVE_CONF_BTN.Location = New System.Drawing.Point(287, 223)
        Me.SAVE_CONF_BTN.Name = "SAVE_CONF_BTN"
        Me.SAVE_CONF_BTN.Size = New System.Drawing.Size(122, 31)
        Me.SAVE_CONF_BTN.TabIndex = 9
        Me.SAVE_CONF_BTN.Text = "Enregistrer"
        Me.SAVE_CONF_BTN.UseVisualStyleBackColor = False
        '
        'TEST_CONF_BTN
        '
        Me.TEST_CONF_BTN.BackColor = System.Drawing.Color.Transparent
        Me.TEST_CONF_BTN.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TEST_CONF_BTN.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.TEST_CONF_BTN.FlatAppearance.BorderSize = 0
        Me.TEST_CONF_BTN.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TEST_CONF_BTN.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TEST_CONF_BTN.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TEST_CONF_BTN.ForeColor = System.Drawing.Color.Black
        Me.TEST_CONF_BTN.Location = New System.Drawing.Point(155, 223)
        Me.TEST_CONF_BTN.Name = "TEST_CONF_BTN"
        Me.TEST_CONF_BTN.Size = New System.Drawing.Size(102, 31)
        Me.TEST_CONF_BTN.TabIndex = 10
        Me.TEST_CONF_BTN.Text = "Tester"
        Me.TEST_CONF_BTN.UseVisualStyleBackColor = False
        '
        'HELP_BTN
        '
        Me.HELP_BTN.BackColor = System.Drawing.Color.Transparent
        Me.HELP_BTN.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HELP_BTN.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.HELP_BTN.FlatAppearance.BorderSize = 0
        Me.HELP_BTN.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.HELP_BTN.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HELP_BTN.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HELP_BTN.ForeColor = System.Drawing.Color.Blue
        Me.HELP_BTN.Location = New System.Drawing.Point(15, 223)
        Me.HELP_BTN.Name = "HELP_BTN"
        Me.HELP_BTN.Size = New System.Drawing.Size(113, 31)
        Me.HELP_BTN.TabIndex = 20
        Me.HELP_BTN.Text = "Aide en ligne"
        Me.HELP_BTN.UseVisualStyleBackColor = False
        '
        'Conf_Lsb
        '
        Me.Conf_Lsb.FormattingEnabled = True
        Me.Conf_Lsb.Location = New System.Drawing.Point(432, 12)
        Me.Conf_Lsb.Name = "Conf_Lsb"
        Me.Conf_Lsb.Size = New System.Drawing.Size(62, 30)
        Me.Conf_Lsb.TabIndex = 21
        '
        'VAR_START_TXT
        '
        Me.VAR_START_TXT.Location = New System.Drawing.Point(432, 56)
        Me.VAR_START_TXT.Name = "VAR_START_TXT"
        Me.VAR_START_TXT.Size = New System.Drawing.Size(21, 20)
        Me.VAR_START_TXT.TabIndex = 41
        Me.VAR_START_TXT.Text = "0"
        '
        'VAR_UPDT_AUTO
        '
        Me.VAR_UPDT_AUTO.Location = New System.Drawing.Point(459, 56)
        Me.VAR_UPDT_AUTO.Name = "VAR_UPDT_AUTO"
        Me.VAR_UPDT_AUTO.Size = New System.Drawing.Size(21, 20)
        Me.VAR_UPDT_AUTO.TabIndex = 43
        Me.VAR_UPDT_AUTO.Text = "0"
        '
        'VAR_MINI_TXT
        '
        Me.VAR_MINI_TXT.Location = New System.Drawing.Point(486, 56)
        Me.VAR_MINI_TXT.Name = "VAR_MINI_TXT"
        Me.VAR_MINI_TXT.Size = New System.Drawing.Size(21, 20)
        Me.VAR_MINI_TXT.TabIndex = 44
        Me.VAR_MINI_TXT.Text = "0"
        '
        'UPDT_MNU
        '
        Me.UPDT_MNU.Image = My.Resources.Resources._2update_png
        Me.UPDT_MNU.Name = "UPDT_MNU"
        Me.UPDT_MNU.Size = New System.Drawing.Size(195, 38)
        Me.UPDT_MNU.Text = "Mise à Jour"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(192, 6)
        '
        'LogsToolStripMenuItem
        '
        Me.LogsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OPN_LOG_MNU, Me.ToolStripSeparator5, Me.DEL_LOG_MNU})
        Me.LogsToolStripMenuItem.Image = My.Resources.Resources.Logbtn
        Me.LogsToolStripMenuItem.Name = "LogsToolStripMenuItem"
        Me.LogsToolStripMenuItem.Size = New System.Drawing.Size(195, 38)
        Me.LogsToolStripMenuItem.Text = "Logs"
        '
        'OPN_LOG_MNU
        '
        Me.OPN_LOG_MNU.Image = My.Resources.Resources.OpenLog
        Me.OPN_LOG_MNU.Name = "OPN_LOG_MNU"
        Me.OPN_LOG_MNU.Size = New System.Drawing.Size(218, 38)
        Me.OPN_LOG_MNU.Text = "Ouvrir le fichier"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(215, 6)
        '
        'DEL_LOG_MNU
        '
        Me.DEL_LOG_MNU.Image = My.Resources.Resources.DeletLog
        Me.DEL_LOG_MNU.Name = "DEL_LOG_MNU"
        Me.DEL_LOG_MNU.Size = New System.Drawing.Size(218, 38)
        Me.DEL_LOG_MNU.Text = "Supprimer le fichier"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(192, 6)
        '
        'HELP_WEB_MNU
        '
        Me.HELP_WEB_MNU.Image = My.Resources.Resources._2help_png
        Me.HELP_WEB_MNU.Name = "HELP_WEB_MNU"
        Me.HELP_WEB_MNU.Size = New System.Drawing.Size(195, 38)
        Me.HELP_WEB_MNU.Text = "Aide en ligne"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(192, 6)
        '
        'EXIT_MNU
        '
        Me.EXIT_MNU.Image = My.Resources.Resources._2quit_png
        Me.EXIT_MNU.Name = "EXIT_MNU"
        Me.EXIT_MNU.Size = New System.Drawing.Size(195, 38)
        Me.EXIT_MNU.Text = "Quitter"
        '
        'ABOUT_MNU
        '
        Me.ABOUT_MNU.Image = My.Resources.Resources._2about_png
        Me.ABOUT_MNU.Name = "ABOUT_MNU"
        Me.ABOUT_MNU.Size = New System.Drawing.Size(195, 38)
        Me.ABOUT_MNU.Text = "About"
        '
        'Menu_Main
        '
        Me.Menu_Main.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Menu_Main.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.Menu_Main.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UPDT_MNU, Me.ToolStripSeparator2, Me.LogsToolStripMenuItem, Me.ToolStripSeparator6, Me.HELP_WEB_MNU, Me.ToolStripSeparator3, Me.EXIT_MNU, Me.ToolStripSeparator1, Me.FSOFT_MNU, Me.CONTACT_MNU, Me.ABOUT_MNU})
        Me.Menu_Main.Name = "Menu_Main"
        Me.Menu_Main.Size = New System.Drawing.Size(196, 294)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(192, 6)
        '
        'FSOFT_MNU
        '
        Me.FSOFT_MNU.Image = My.Resources.Resources.freesoft
        Me.FSOFT_MNU.Name = "FSOFT_MNU"
        Me.FSOFT_MNU.Size = New System.Drawing.Size(195, 38)
        Me.FSOFT_MNU.Text = "FreenauteSOFT"
        '
        'CONTACT_MNU
        '
        Me.CONTACT_MNU.Image = My.Resources.Resources._2contact_png
        Me.CONTACT_MNU.Name = "CONTACT_MNU"
        Me.CONTACT_MNU.Size = New System.Drawing.Size(195, 38)
        Me.CONTACT_MNU.Text = "Contact"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label4.Location = New System.Drawing.Point(30, 267)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(359, 14)
        Me.Label4.TabIndex = 45
        Me.Label4.Text = "Faites un click droit sur la fenétre pour accéder au Menu"
        '
        'Main_Frm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(426, 282)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.VAR_MINI_TXT)
        Me.Controls.Add(Me.VAR_UPDT_AUTO)
        Me.Controls.Add(Me.VAR_START_TXT)
        Me.Controls.Add(Me.Conf_Lsb)
        Me.Controls.Add(Me.HELP_BTN)
        Me.Controls.Add(Me.TEST_CONF_BTN)
        Me.Controls.Add(Me.SAVE_CONF_BTN)
        Me.Controls.Add(Me.NO_UPDT_CHK)
        Me.Controls.Add(Me.NAME_PC_TXT)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.START_CHK)
        Me.Controls.Add(Me.CLEF_TXT)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.IDENT_TXT)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(442, 321)
        Me.MinimumSize = New System.Drawing.Size(442, 321)
        Me.Name = "Main_Frm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FreenauteSTART"
        Me.Menu_Main.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents IDENT_TXT As TextBox
    Friend WithEvents CLEF_TXT As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents START_CHK As CheckBox
    Friend WithEvents NAME_PC_TXT As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents NO_UPDT_CHK As CheckBox
    Friend WithEvents SAVE_CONF_BTN As Button
    Friend WithEvents TEST_CONF_BTN As Button
    Friend WithEvents HELP_BTN As Button
    Friend WithEvents Conf_Lsb As ListBox
    Friend WithEvents VAR_START_TXT As TextBox
    Friend WithEvents VAR_UPDT_AUTO As TextBox
    Friend WithEvents VAR_MINI_TXT As TextBox
    Friend WithEvents UPDT_MNU As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents LogsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OPN_LOG_MNU As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents DEL_LOG_MNU As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents HELP_WEB_MNU As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents EXIT_MNU As ToolStripMenuItem
    Friend WithEvents ABOUT_MNU As ToolStripMenuItem
    Friend WithEvents Menu_Main As ContextMenuStrip
    Friend WithEvents CONTACT_MNU As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents FSOFT_MNU As ToolStripMenuItem
    Friend WithEvents Label4 As Label
End Class
