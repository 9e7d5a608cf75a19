' The window is driven as Sub Main opens it; each test keeps its files in its own folder under the output folder.
Public Class frmSettingTests

    ' Saves the given settings, if any, then loads them and shows the window as Sub Main does.
    Private Function Open(ByVal name As String, Optional ByVal saved As clsEnv.EnvFields = Nothing) As frmSetting
        ' Each test gets a fresh folder, so no settings file or log from an earlier run can affect
        ' it.
        clsMain.AppPath = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name)
        If Directory.Exists(clsMain.AppPath) Then Directory.Delete(clsMain.AppPath, True)
        Directory.CreateDirectory(clsMain.AppPath)
        ' When saved settings are given, they are written to disk first.
        If saved IsNot Nothing Then clsEnv.Fields = saved : clsEnv.serialize()
        ' Resetting to defaults before loading makes the window show values read from the file
        ' rather than ones left in memory.
        clsEnv.Fields = New clsEnv.EnvFields
        clsEnv.deserialize()
        Dim f As New frmSetting
        f.Show()
        Return f
    End Function

    ' Runs act while a timer closes any message box it shows; returns that box's title, or Nothing.
    Private Function BoxTitle(ByVal act As Action) As String
        Dim title As String = Nothing
        ' The Tick handler runs on the UI thread while a modal box shown by act is pumping
        ' messages. It takes the first open form that is not a frmSetting, records its Text and
        ' closes it.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If TypeOf f IsNot frmSetting Then title = f.Text : f.Close() : Exit For
                               Next
                           End Sub
        t.Start()
        act()
        ' Disposing right after act stops any later Tick from closing some other form.
        t.Dispose()
        Return title
    End Function

    Private Function Log() As String
        Return File.ReadAllText(Path.Combine(clsMain.AppPath, "NonWebCheck.log"))
    End Function

    <Fact>
    Public Sub Start_ShowsSavedSettings()
        Dim f As frmSetting = Open("start", New clsEnv.EnvFields With {.ProxyServer = "localhost:8080", .WebErrDel = True, .Beep_Sec = 5})
        Assert.Equal(clsMain.ProgTitle, f.Text)
        Assert.Equal("localhost:8080", f.Controls("txtProxy").Text)
        Assert.True(CType(f.Controls("chkErrDel"), CheckBox).Checked)
        Assert.Equal("5", f.Controls("txtBeep_Sec").Text)
        Assert.Contains("NonWebCheck.frmSetting-----START-----", Log())
        f.Close()
    End Sub

    <Fact>
    Public Sub Save_WritesSettingsAndCloses()
        Dim f As frmSetting = Open("save")
        f.Controls("txtProxy").Text = "user:pass@localhost:8080"
        CType(f.Controls("chkErrDel"), CheckBox).Checked = True
        f.Controls("txtBeep_Sec").Text = "2.6"
        CType(f.Controls("btnOK"), Button).PerformClick()
        Assert.True(f.IsDisposed)
        Assert.Contains("NonWebCheck.frmSetting-----E N D-----", Log())
        ' Defaults are restored before reading, so the asserts check the file that btnOK wrote.
        clsEnv.Fields = New clsEnv.EnvFields
        clsEnv.deserialize()
        Assert.Equal("user:pass@localhost:8080", clsEnv.Fields.ProxyServer)
        Assert.True(clsEnv.Fields.WebErrDel)
        ' The 2.6 entered above comes back as 3, so the form rounds rather than truncates.
        Assert.Equal(3, clsEnv.Fields.Beep_Sec)
    End Sub

    <Fact>
    Public Sub BuzzerCheck_RefusesNonPositiveAndRestoresSavedValue()
        Dim f As frmSetting = Open("buzzer", New clsEnv.EnvFields With {.Beep_Sec = 4})
        ' Empty, zero, a fraction below one and non-numeric text must each raise a box titled with
        ' the program name, fail validation and put back the saved 4.
        For Each entry As String In {"", "0", "0.5", "abc"}
            f.Controls("txtBeep_Sec").Text = entry
            Dim valid As Boolean = True
            Assert.Equal(clsMain.ProgTitle, BoxTitle(Sub() valid = f.ValidateChildren()))
            Assert.False(valid)
            Assert.Equal("4", f.Controls("txtBeep_Sec").Text)
        Next
        ' A positive value must then pass with no box, showing the earlier refusals leave nothing
        ' stuck.
        f.Controls("txtBeep_Sec").Text = "2"
        Dim ok As Boolean = False
        Assert.Null(BoxTitle(Sub() ok = f.ValidateChildren()))
        Assert.True(ok)
        f.Close()
    End Sub

    <Fact>
    Public Sub SaveError_IsLoggedShownAndKeepsWindowOpen()
        Dim f As frmSetting = Open("error")
        ' A directory with the settings file's name makes opening the writer fail, and the
        ' exception's message is captured so the log can be checked for it.
        Directory.CreateDirectory(Path.Combine(clsMain.AppPath, "NonWebCheck.env.xml"))
        Dim msg As String = Assert.ThrowsAny(Of Exception)(Sub() clsEnv.serialize()).Message
        ' Clicking OK must show the error box, keep the window open, and log the handler's name
        ' with that same message.
        Assert.Equal(clsMain.ProgTitle, BoxTitle(Sub() CType(f.Controls("btnOK"), Button).PerformClick()))
        Assert.False(f.IsDisposed)
        Assert.Contains("NonWebCheck.frmSetting.btnOK_Click", Log())
        Assert.Contains(msg, Log())
        f.Close()
    End Sub

End Class
