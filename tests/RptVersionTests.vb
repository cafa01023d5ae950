''' <summary>
''' Checks the RptVersion plug-in only through the host interface, using fixture files named by
''' relative path, then runs the example host with console output captured.
''' </summary>
Public Class RptVersionTests
    Private p_oPlugin As VersionPrintPlugin.IVersionPrintPlugin = New RptVersion.RptVersion

    <Fact>
    Sub extensionsIsRpt()
        Assert.Equal({"rpt"}, p_oPlugin.extensions)
    End Sub

    <Fact>
    Sub getVersionReadsRevisionAndClearsErr()
        ' A failing call first sets err, so the next assertion shows that a successful read clears
        ' it.
        p_oPlugin.getVersion("missing.rpt")
        Assert.Equal("12", p_oPlugin.getVersion("rev12.rpt"))
        Assert.Equal("", p_oPlugin.err)
    End Sub

    <Fact>
    Sub getVersionFailsOnMissingOrDamagedFile()
        For Each sPath As String In {"missing.rpt", "damaged.rpt"}
            Assert.Equal("", p_oPlugin.getVersion(sPath))
            Assert.NotEqual("", p_oPlugin.err)
        Next
    End Sub

    <Fact>
    Sub examplePrintsVersionOrErrOfRptFiles()
        Dim oOut As New IO.StringWriter
        Console.SetOut(oOut)
        Example.Program.Main({"rev12.rpt", "text.rpt", "Tests.dll"})
        Dim sLines As String() = oOut.ToString().Split(Environment.NewLine)
        ' Two written lines plus the empty text after the final newline; Tests.dll is skipped by
        ' its extension.
        Assert.Equal(3, sLines.Length)
        Assert.Equal("rev12.rpt" & vbTab & "12", sLines(0))
        Assert.NotEqual("text.rpt" & vbTab, sLines(1))
    End Sub
End Class
