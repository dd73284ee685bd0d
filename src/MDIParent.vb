Public Class MDIParent

    Private Sub MDIParent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Connect()
        RefreshCaption()
        Timer1.Start()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        RefreshCaption()
    End Sub

    ' Shows the screen as a child of this window, made anew once it has been closed.
    Private Sub ShowChild(Of T As {Form, New})(ByRef frm As T)
        If frm Is Nothing OrElse frm.IsDisposed Then frm = New T
        frm.MdiParent = Me
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub mnusetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnusetting.Click
        ShowChild(ObjSetting)
    End Sub

    Private Sub mnuhttp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuhttp.Click
        ShowChild(ObjHttpSettings)
    End Sub

End Class
