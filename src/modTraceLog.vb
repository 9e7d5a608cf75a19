Option Explicit On

Public Module modTraceLog

    '************************************************************
    '*  Title   : トレースログ出力
    '*  Date    : 2026/12/15
    '*  Comment : 日時とメッセージ、例外があればその内容を追記する
    '************************************************************
    Public Sub WriteTraceLog(ByVal msg As String, ByVal ex As Exception)
        ' Each entry starts with local time to the second; the "/" in the format is the culture's
        ' date separator.
        Dim s As String = Now.ToString("yyyy/MM/dd HH:mm:ss") & " " & msg & vbCrLf
        If ex IsNot Nothing Then s &= ex.ToString & vbCrLf
        ' AppendAllText creates the log when it is absent, and each call opens and closes the
        ' file.
        IO.File.AppendAllText(IO.Path.Combine(clsMain.AppPath, "NonWebCheck.log"), s)
    End Sub

End Module
