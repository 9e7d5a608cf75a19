Option Explicit On

Public Class clsEnv

    ' The settings that frmSetting shows and saves.
    Public Class EnvFields
        Public ProxyServer As String = ""
        Public WebErrDel As Boolean = False
        Public Beep_Sec As Integer = 1
    End Class

    ''' <summary>
    ''' Deserialize replaces this instance rather than filling it, so code should read clsEnv.Fields
    ''' each time instead of keeping a reference from before loading.
    ''' </summary>
    Public Shared Fields As New EnvFields

    ''' <summary>
    ''' One serializer is built once and shared by both methods; the XML element names follow
    ''' EnvFields' public field names, so a renamed field is not filled from an existing file and
    ''' keeps its default.
    ''' </summary>
    Private Shared ReadOnly xs As New Xml.Serialization.XmlSerializer(GetType(EnvFields))

    ''' <summary>
    ''' The path is rebuilt from clsMain.AppPath on every call, so changing AppPath redirects both
    ''' saving and loading.
    ''' </summary>
    Private Shared Function FilePath() As String
        Return IO.Path.Combine(clsMain.AppPath, "NonWebCheck.env.xml")
    End Function

    '************************************************************
    '*  Title   : 設定ファイル書込み
    '*  Date    : 2026/12/15
    '*  Comment : 失敗時の例外は呼出し元へ
    '************************************************************
    Public Shared Sub serialize()
        ' StreamWriter overwrites any earlier file rather than appending to it.
        Using sw As New IO.StreamWriter(FilePath())
            xs.Serialize(sw, Fields)
        End Using
    End Sub

    '************************************************************
    '*  Title   : 設定ファイル読込み
    '*  Date    : 2026/12/15
    '*  Comment : ファイルがなければ既定値のまま
    '************************************************************
    Public Shared Sub deserialize()
        If Not IO.File.Exists(FilePath()) Then Exit Sub
        Using sr As New IO.StreamReader(FilePath())
            ' If the file is not valid XML for EnvFields, Deserialize throws before the
            ' assignment, so Fields keeps its previous value.
            Fields = CType(xs.Deserialize(sr), EnvFields)
        End Using
    End Sub

End Class
