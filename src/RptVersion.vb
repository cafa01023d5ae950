' Reads a .rpt file's revision number from its OLE summary properties through the DSOFile COM
' library and exposes it through the plugin interface. Each getVersion call clears the shared
' error text, records the message from whichever step fails, and returns an empty string on
' failure.
Imports System

Public Class RptVersion
    'Crystal Reportバージョンを拡張子「.rpt」ファイルから返す処理
    'すでに定義されているインターフェース「IVersionPrintPlugin」を継承する
    Implements VersionPrintPlugin.IVersionPrintPlugin
    Private p_strErrorMsg As String
    Sub New()
        p_strErrorMsg = ""
    End Sub
    Public ReadOnly Property extensions() As String() Implements VersionPrintPlugin.IVersionPrintPlugin.extensions
        '対象拡張子「.rpt」を返す
        Get
            ' One-element array; the extension is given without its leading dot.
            Dim rtn(0) As String
            rtn(0) = "rpt"
            Return rtn
        End Get
    End Property
    Public Function getVersion(ByVal sFilePath As String) As String Implements VersionPrintPlugin.IVersionPrintPlugin.getVersion
        'バージョン取得処理
        getVersion = Me.GetReportVersion(sFilePath)
    End Function
    Private Function GetReportVersion(ByVal sFileName As String) As String
        'Crystal Reportのリビジョン取得をプロパティから行う
        Dim objDocProps As DSOFile.OleDocumentProperties

        ' Reset here so err reports only the latest call.
        p_strErrorMsg = ""
        Try
            objDocProps = New DSOFile.OleDocumentPropertiesClass
        Catch oEx As Exception
            p_strErrorMsg = "DSOFile.dll がレジストされていません"
            Return ""
        End Try
        Try
            ' Opened read-only; on failure the object is dropped without Close.
            objDocProps.Open(sFileName, True, DSOFile.dsoFileOpenOptions.dsoOptionDefault)
        Catch oEx As Exception
            p_strErrorMsg = oEx.Message
            objDocProps = Nothing
            Return ""
        End Try
        Try
            ' A failure here still reaches Close below, so the opened file is released.
            GetReportVersion = objDocProps.SummaryProperties.RevisionNumber
        Catch oEx As Exception
            p_strErrorMsg = oEx.Message
            GetReportVersion = ""
        End Try
        ' False closes without saving properties.
        objDocProps.Close(False)
        objDocProps = Nothing
    End Function
    Public ReadOnly Property err() As String Implements VersionPrintPlugin.IVersionPrintPlugin.err
        'エラーメッセージを返す
        'getVersion関数を呼んでいる間、有効
        Get
            Return p_strErrorMsg
        End Get
    End Property
End Class
