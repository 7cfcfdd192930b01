'Stand-in, compiled only off Windows, for the one member of System.Diagnostics.Process that Main_Frm calls:
'Process.Start with a web address or a document, which Windows' shell opens in the browser or in the file's
'program. Under Mono 6.8 Process.Start refuses both ("Cannot find the specified file", "Access denied";
'mono/mono issue 19836). As a Linux desktop's shell does, this hands it to xdg-open, the file's backslashes
'as slashes.
Friend Class Process
    Public Shared Sub Start(fileName As String)
        System.Diagnostics.Process.Start(New ProcessStartInfo("xdg-open", """" & fileName.Replace("\", "/") & """") With {.UseShellExecute = False})
    End Sub
End Class
