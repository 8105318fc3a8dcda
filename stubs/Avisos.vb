' Stand-in for the maker's licence library (namespace Avisos), which can't be had here.
' It always refuses: the licence type reads "CADUCADO" and no date check passes.
Namespace Avisos
    Public Class CDatosLicencia
        Public Shared Function ObtenerTipoLic() As String
            Return "CADUCADO"
        End Function

        Public Shared Function ComprobarFechas(tipo As String) As Boolean
            Return False
        End Function
    End Class

    ' The expired-licence dialog: says so, shows the five values it was given, closes with one button.
    Public Class frmModCaducado
        Inherits Form

        Public Sub New(lic As String, codCliente As String, numEquipo As String, homeDirectory As String, modulo As String)
            Dim aceptar As New Button With {.Text = "Aceptar", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom, .Height = 40}
            Controls.Add(New Label With {.Dock = DockStyle.Fill, .Text = "La licencia ha caducado." + vbCrLf + vbCrLf +
                "Licencia: " + lic + vbCrLf + "Cliente: " + codCliente + vbCrLf + "Equipo: " + numEquipo + vbCrLf +
                "Directorio: " + homeDirectory + vbCrLf + "Módulo: " + modulo})
            Controls.Add(aceptar)
            AcceptButton = aceptar
            Text = "Licencia caducada"
            StartPosition = FormStartPosition.CenterParent
            ClientSize = New Drawing.Size(400, 220)
        End Sub
    End Class
End Namespace
