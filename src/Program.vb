Module Program
    Sub Main()
        Application.EnableVisualStyles()
        ObjMDI = New MDIParent
        Application.Run(ObjMDI)
    End Sub
End Module
