Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Proveedores.frmPrincipal
        End Sub
    End Class
End Namespace
