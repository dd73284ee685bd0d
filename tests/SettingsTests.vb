Public Class SettingsTests
    Private Shared Function OpenFilled() As frmSetting
        Dim f As New frmSetting
        f.Show()
        For Each p As Panel In {f.Paneldef, f.Panel1, f.Panel2}
            For Each c As Control In p.Controls
                If TypeOf c Is TextBox OrElse TypeOf c Is ComboBox Then c.Text = "5"
            Next
        Next
        f.TabControl1.SelectedTab = f.TabPage2
        Return f
    End Function

    <Fact>
    Public Sub SaveWritesDefaultAndEachVisibleChannelWithADelay()
        Fresh()
        Dim f = OpenFilled()
        Assert.Equal({"Save"}, Answering(Sub() f.cmdsave.PerformClick()))
        Assert.Equal({"Channel1", "Default"}, Query("select channel from settings order by channel"))

        f.txtdelay1.Text = ""
        Answering(Sub() f.cmdsave.PerformClick())
        Assert.Equal({"Default"}, Query("select channel from settings"))
        f.Close()
    End Sub

    <Fact>
    Public Sub NonNumericDelayFailsTheSaveAndKeepsTheStoredSettings()
        Fresh()
        Dim f = OpenFilled()
        Answering(Sub() f.cmdsave.PerformClick())
        f.txtdelay1.Text = "abc"
        f.txtdelayd.Text = "9"
        Assert.Equal({"Error"}, Answering(Sub() f.cmdsave.PerformClick()))
        Assert.Equal({"Channel1|5", "Default|5"}, Query("select channel||'|'||dialdelay from settings order by channel"))
        f.Close()
    End Sub
End Class
