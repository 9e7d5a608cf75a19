Option Explicit On

Public Class clsMain

    ' Program title, shown in the window's title bar and in every message box.
    Public Const ProgTitle As String = "NonWebCheck"

    ' Folder of the settings file and the trace log: the program's own folder.
    Public Shared AppPath As String = Application.StartupPath

    '************************************************************
    '*  Title   : メイン
    '*  Date    : 2026/12/15
    '*  Comment : 保存した設定を読み込み、設定画面を開く
    '************************************************************
    Public Shared Sub Main()
        clsEnv.deserialize()
        Application.Run(New frmSetting)
    End Sub

End Class
