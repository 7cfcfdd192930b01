'Stand-in, compiled only off Windows, for the order in which Windows places a form: Windows centres a
'CenterScreen form before Load, so the position that Main_Frm_Load applies stays; Mono centres it again
'after Load, which loses the saved position. Once Load has run, the form keeps the place it was given.
Partial Class Main_Frm
    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        Me.StartPosition = FormStartPosition.Manual
    End Sub
End Class
