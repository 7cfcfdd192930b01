'Stand-in for xdg-open, the opener of a Linux desktop, which hands a web address to the browser and a file to
'its program. stubs/xdg-open runs "Stubs.exe xdg-open <address or file>": this records it, a line each, in the
'file that XDG_OPEN_LOG names (xdg-open.log in the current folder without it), and opens nothing.
Public Module XdgOpen

    Sub Record(target As String)
        File.AppendAllText(If(Environment.GetEnvironmentVariable("XDG_OPEN_LOG"), "xdg-open.log"), target & vbLf)
    End Sub
End Module
