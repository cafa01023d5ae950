'Stand-in for the host program's plug-in interface: the host is not here.
Namespace VersionPrintPlugin
    Public Interface IVersionPrintPlugin
        ReadOnly Property extensions() As String()
        Function getVersion(ByVal sFilePath As String) As String
        ReadOnly Property err() As String
    End Interface
End Namespace
