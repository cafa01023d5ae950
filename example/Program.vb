'Plays the host's part: prints the version of each file given that the plug-in handles.
Public Module Program
    Sub Main(ByVal args As String())
        Dim oPlugin As VersionPrintPlugin.IVersionPrintPlugin = New RptVersion.RptVersion
        For Each sPath As String In args
            If Array.IndexOf(oPlugin.extensions, IO.Path.GetExtension(sPath).TrimStart("."c)) >= 0 Then
                Dim sVersion As String = oPlugin.getVersion(sPath)
                Console.WriteLine(sPath & vbTab & If(oPlugin.err = "", sVersion, oPlugin.err))
            End If
        Next
    End Sub
End Module
