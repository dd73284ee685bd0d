Public Class MainWindowTests
    <Fact>
    Public Sub NewDatabaseAndCaptionsCountTheOutboxAndToday()
        Fresh()
        Assert.True(File.Exists(DataFile))
        ObjMDI = New MDIParent
        RefreshCaption()
        Assert.Equal("Outbox", ObjMDI.cmdoutbox.Text)
        Assert.Equal("Today", ObjMDI.lblout.Text)

        CreateOutBoxEntry(1, "9876543210", "a.wav", "Channel1", 1, 1)
        CreateOutBoxEntry(2, "9876543211", "b.wav", "Any", 1, 1)
        RefreshCaption()
        Assert.Equal("Outbox (2)", ObjMDI.cmdoutbox.Text)
        Assert.Equal("Today (2)", ObjMDI.lblout.Text)
        Assert.Equal("Inbox", ObjMDI.cmdinbox.Text)

        ' A row made yesterday counts in the outbox, not today.
        Query("insert into outbox values(3,'9876543212','c.wav','Any','" & Now.AddDays(-1) & "',1,'Pending',0,1)")
        RefreshCaption()
        Assert.Equal("Outbox (3)", ObjMDI.cmdoutbox.Text)
        Assert.Equal("Today (2)", ObjMDI.lblout.Text)
    End Sub
End Class
