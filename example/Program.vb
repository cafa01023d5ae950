'Plays the host: prints the version of each given file that the plug-in handles.
Public Module Program
    Sub Main(ByVal args As String())
        Dim oPlugin As VersionPrintPlugin.IVersionPrintPlugin = New RptVersion.RptVersion
        For Each sPath As String In args
            If Array.IndexOf(oPlugin.extensions, IO.Path.GetExtension(sPath).TrimStart("."c)) >= 0 Then
                Console.WriteLine(sPath & vbTab & oPlugin.getVersion(sPath) & oPlugin.err)
            End If
        Next
    End Sub
End Module
