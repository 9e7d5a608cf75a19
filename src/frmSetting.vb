' Lets the user view and change three settings held in clsEnv.Fields: a proxy server, a checkbox
' flag and a beep duration in seconds. On load, the stored fields are copied into the controls.
' The seconds box is checked when it loses focus. OK writes the controls back, calls
' clsEnv.serialize and closes the form. Each event handler takes its own class and method name
' from a stack frame and sends any exception to SystemError, which logs it and shows a message
' box.
Option Explicit On

Public Class frmSetting

    '************************************************************
    '*  Title   : フォームロード
    '*  Date    : 2007/08/28
    '*  Comment :
    '************************************************************
    Private Sub frmSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Frame 0 is the running handler, so cls_nm and fnc_nm name it in trace and error text
        ' without being hardcoded.
        Dim st As New System.Diagnostics.StackTrace(False)
        Dim cls_nm As String = st.GetFrame(0).GetMethod.ReflectedType.FullName
        Dim fnc_nm As String = st.GetFrame(0).GetMethod.Name

        Try
            WriteTraceLog(cls_nm & "-----START-----", Nothing)

            Me.Text = clsMain.ProgTitle

            ' The seconds value is shown as text, and OK reads it back with Val, so whatever is
            ' typed here is parsed the same way on save.
            txtProxy.Text = clsEnv.Fields.ProxyServer
            chkErrDel.Checked = clsEnv.Fields.WebErrDel
            txtBeep_Sec.Text = CStr(clsEnv.Fields.Beep_Sec)

        Catch ex As Exception
            SystemError(cls_nm & "." & fnc_nm, ex)
        End Try
    End Sub

    '************************************************************
    '*  Title   : フォームクローズ
    '*  Date    : 2008/02/22
    '*  Comment :
    '************************************************************
    Private Sub frmSetting_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Dim st As New System.Diagnostics.StackTrace(False)
        Dim cls_nm As String = st.GetFrame(0).GetMethod.ReflectedType.FullName
        Dim fnc_nm As String = st.GetFrame(0).GetMethod.Name

        Try
            ' Pairs with the START line written on load, so the trace log marks when the form
            ' opened and closed.
            WriteTraceLog(cls_nm & "-----E N D-----", Nothing)

        Catch ex As Exception
            SystemError(cls_nm & "." & fnc_nm, ex)
        End Try
    End Sub

    '************************************************************
    '*  Title   : 整数チェック
    '*  Date    : 2007/08/28
    '*  Comment :
    '************************************************************
    Private Sub txtBeep_Sec_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBeep_Sec.Validating
        Dim st As New System.Diagnostics.StackTrace(False)
        Dim cls_nm As String = st.GetFrame(0).GetMethod.ReflectedType.FullName
        Dim fnc_nm As String = st.GetFrame(0).GetMethod.Name

        Try
            ' Val reads only the leading number, so "3abc" counts as 3, while empty or non-numeric
            ' text reads as 0 and is rejected here. It is rounded as the save rounds it, so a fraction
            ' that would be saved as 0 (such as 0.5) is rejected too.
            If Math.Round(Val(txtBeep_Sec.Text)) <= 0 Then
                MessageBox.Show("更新通知時にブザーを鳴らす時間(秒)は1秒以上を入力してください    ", clsMain.ProgTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' Putting the saved value back and setting Cancel keeps focus in the box with a
                ' usable number in it.
                txtBeep_Sec.Text = CStr(clsEnv.Fields.Beep_Sec)
                e.Cancel = True
                Exit Sub
            End If

        Catch ex As Exception
            SystemError(cls_nm & "." & fnc_nm, ex)
        End Try
    End Sub

    '************************************************************
    '*  Title   : OKボタン
    '*  Date    : 2007/08/28
    '*  Comment :
    '************************************************************
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim st As New System.Diagnostics.StackTrace(False)
        Dim cls_nm As String = st.GetFrame(0).GetMethod.ReflectedType.FullName
        Dim fnc_nm As String = st.GetFrame(0).GetMethod.Name

        Try
            clsEnv.Fields.ProxyServer = txtProxy.Text
            clsEnv.Fields.WebErrDel = chkErrDel.Checked
            ' CInt rounds to the nearest integer with ties going to even, so "2.5" is saved as 2
            ' and "3.7" as 4. A number too large for an Integer makes CInt throw. The proxy and
            ' flag fields are already changed in memory at that point, but nothing is serialized
            ' and the form stays open.
            clsEnv.Fields.Beep_Sec = CInt(Val(txtBeep_Sec.Text))

            ' Saving comes before Close, so a failed save reports the error and leaves the form
            ' open instead of closing it.
            clsEnv.serialize()

            Me.Close()

        Catch ex As Exception
            SystemError(cls_nm & "." & fnc_nm, ex)
        End Try
    End Sub

    '************************************************************
    '*  Title   : SystemError
    '*  Date    : 2009/09/25
    '*  Comment :
    '************************************************************
    Private Sub SystemError(ByVal funcnm As String, ByVal ex As System.Exception)
        ' This shorter overload always shows the error dialog.
        SystemError(funcnm, ex, True)
    End Sub

    '************************************************************
    '*  Title   : SystemError
    '*  Date    : 2007/08/28
    '*  Comment :
    '************************************************************
    Private Sub SystemError(ByVal funcnm As String, ByVal ex As System.Exception, ByVal dsp As Boolean)
        ' The empty Catch swallows any failure in logging or in the dialog, so reporting an error
        ' never throws out of a handler.
        Try
            WriteTraceLog(funcnm, ex)
            If dsp Then
                MessageBox.Show("<System Error>" & vbCrLf & funcnm & "  " & vbCrLf & vbCrLf & ex.Message, clsMain.ProgTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch
        End Try
    End Sub

End Class
