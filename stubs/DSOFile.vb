'Stand-in for Microsoft's DSOFile COM component: NPOI reads the OLE summary properties.
Namespace DSOFile
    Public Enum dsoFileOpenOptions
        dsoOptionDefault
    End Enum
    Public Class SummaryProperties
        Public RevisionNumber As String = ""
    End Class
    Public Class OleDocumentProperties
        Private p_oFileSystem As POIFSFileSystem
        Public Sub Open(ByVal sFileName As String, ByVal bReadOnly As Boolean, ByVal eOptions As dsoFileOpenOptions)
            p_oFileSystem = New POIFSFileSystem(New IO.FileInfo(sFileName), bReadOnly)
        End Sub
        Public ReadOnly Property SummaryProperties As SummaryProperties
            Get
                SummaryProperties = New SummaryProperties
                If p_oFileSystem.Root.HasEntry(SummaryInformation.DEFAULT_STREAM_NAME) Then
                    SummaryProperties.RevisionNumber = New SummaryInformation(PropertySetFactory.Create(p_oFileSystem.Root, SummaryInformation.DEFAULT_STREAM_NAME)).RevNumber
                End If
            End Get
        End Property
        ''' <summary>
        ''' bSaveBeforeClose is ignored here; the real DSOFile writes pending property changes first
        ''' when it is True.
        ''' </summary>
        Public Sub Close(ByVal bSaveBeforeClose As Boolean)
            p_oFileSystem.Close()
        End Sub
    End Class
    Public Class OleDocumentPropertiesClass
        Inherits OleDocumentProperties
    End Class
End Namespace
