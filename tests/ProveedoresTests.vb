''' <summary>
''' The supplier screen's jobs, run on the form as the program shows it, over a new local database
''' with two suppliers.
''' </summary>
Public Class ProveedoresTests
    Implements IDisposable

    Private ReadOnly form As frmPrincipal

    Public Sub New()
        ' Deleting proveedores.db does not fail when the file is missing, and the schema in
        ' Proveedores.sql is then run through Consulta_BD_Local, so each test starts from empty
        ' tables.
        IO.File.Delete("proveedores.db")
        Consulta_BD_Local(IO.File.ReadAllText("Proveedores.sql"))
        ' Each "Campo = Valor" line becomes @Campo with the text after "= ", so "Codigo = 1" sends
        ' "1". The trailing CRLF gives an empty entry that the split drops.
        Update_BD_Local("Proveedores", "Codigo = 1" + CRLF + "Nombre = Aceites Sur" + CRLF + "Telefono = 955000111" + CRLF, "", True, "", False, "", "", "", -1L)
        Update_BD_Local("Proveedores", "Codigo = 2" + CRLF + "Nombre = Bebidas Norte" + CRLF + "Telefono = 944222333" + CRLF, "", True, "", False, "", "", "", -1L)
        ' Show raises Load, which fills the panel, and PerformClick only clicks a button that can
        ' be selected, which needs a visible form.
        form = New frmPrincipal()
        form.Show()
    End Sub

    ''' <summary>
    ''' xUnit builds a new instance for each test and disposes it afterwards, so no form or database
    ''' state carries from one test to the next.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    Private Function Panel() As Button()
        ' Cast throws if the panel holds anything but buttons, and the order is the panel's
        ' control order.
        Return form.PanelTactil_proveedores.Controls.Cast(Of Button)().ToArray()
    End Function

    Private Function Fila(codigo As Integer) As DataRow
        ' Rows(0) throws when no supplier has that code, so a missing row also fails the test.
        Return Consulta_BD_Local("SELECT * FROM Proveedores WHERE Codigo = " & codigo).Rows(0)
    End Function

    ' Raises the box's KeyPress as a key typed into it would.
    Private Sub Tecla(caja As TextBox, e As KeyPressEventArgs)
        ' OnKeyPress is protected, so it is called through reflection. The form's handlers get
        ' this same args object, and the test can read Handled back.
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(caja, {e})
    End Sub

    <Fact>
    Public Sub PantallaInicialListaLosProveedores()
        Assert.Equal({"Aceites Sur", "Bebidas Norte"}, Panel().Select(Function(b) b.Text))
        Assert.False(form.txt_nombre.Enabled)
        Assert.False(form.bt_aceptar.Visible)
    End Sub

    <Fact>
    Public Sub ElegirUnProveedorMuestraSusDatos()
        Panel()(1).PerformClick()
        Assert.Equal("Bebidas Norte", form.txt_nombre.Text)
        Assert.Equal("944222333", form.txt_telefono.Text)
        Assert.Equal("Bebidas Norte", form.lb_datonombre.Text)
    End Sub

    <Fact>
    Public Sub EliminarBorraSoloEseProveedor()
        ' The call cmdeliminar_Click makes once past its licence check, for the supplier with code 2.
        Assert.Equal(1, Update_BD_Local("Proveedores", "Codigo = 1" + CRLF, "", False, "Codigo = 2", False, "", "", "", -1L))
        ' The DELETE text uses only Filtro, so the @Codigo parameter built from Campos is ignored
        ' and only code 1 is left.
        Assert.Equal({1L}, Consulta_BD_Local("SELECT Codigo FROM Proveedores").Rows.Cast(Of DataRow)().Select(Function(r) CLng(r(0))))
    End Sub

    <Fact>
    Public Sub LosValoresLleganComoSeEscriben()
        ' Only the first "=" splits a line, so Nombre gets "L'Horta = 50%" whole. The filter
        ' reuses @Codigo, which is "2".
        Update_BD_Local("Proveedores", "Codigo = 2" + CRLF + "Nombre = L'Horta = 50%" + CRLF + CRLF, "", False, "Codigo = @Codigo", True, "", "", "", -1L)
        Assert.Equal("L'Horta = 50%", Fila(2)("Nombre"))
        Assert.Equal("Aceites Sur", Fila(1)("Nombre"))
    End Sub

    <Fact>
    Public Sub NuevoProveedorSeGuardaConElCodigoSiguiente()
        ' Codes 1 and 2 already exist, so the new supplier is expected under code 3.
        form.cmdnuevo.PerformClick()
        form.txt_nombre.Text = "Cafés Centro"
        form.txt_cp.Text = "28001"
        form.bt_aceptar.PerformClick()
        Assert.Equal("Cafés Centro", Fila(3)("Nombre"))
        Assert.Equal("28001", Fila(3)("CP"))
        Assert.Contains("Cafés Centro", Panel().Select(Function(b) b.Text))
    End Sub

    <Fact>
    Public Sub ElPrimerProveedorTieneElCodigo1()
        ' With the table emptied, there is no highest code, and the first supplier must get 1.
        Consulta_BD_Local("DELETE FROM Proveedores")
        form.cmdnuevo.PerformClick()
        form.txt_nombre.Text = "Primero"
        form.bt_aceptar.PerformClick()
        Assert.Equal("Primero", Fila(1)("Nombre"))
    End Sub

    <Fact>
    Public Sub ModificarCambiaSoloEseProveedor()
        Panel()(0).PerformClick()
        form.cmdmodificar.PerformClick()
        form.txt_telefono.Text = "911"
        form.bt_aceptar.PerformClick()
        Assert.Equal("911", Fila(1)("Telefono"))
        Assert.Equal("Aceites Sur", Fila(1)("Nombre"))
        Assert.Equal("944222333", Fila(2)("Telefono"))
    End Sub

    <Fact>
    Public Sub CancelarNoEscribeNada()
        Panel()(0).PerformClick()
        form.cmdmodificar.PerformClick()
        form.txt_nombre.Text = "Otro"
        form.bt_cancelar.PerformClick()
        Assert.Equal("Aceites Sur", Fila(1)("Nombre"))
        Assert.Equal("", form.txt_nombre.Text)
        Assert.True(form.cmdmodificar.Visible)
    End Sub

    <Fact>
    Public Sub SalirCierraElFormulario()
        form.cmdsalir.PerformClick()
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub IntroPasaAlCampoSiguienteYTelefonoSoloAdmiteDigitos()
        form.cmdnuevo.PerformClick()
        Tecla(form.txt_nombre, New KeyPressEventArgs(ControlChars.Cr))
        ' Enter in the name box moves the highlight colour on to the NIF box.
        Assert.Equal(color_foco, form.txt_nif.BackColor)
        Assert.NotEqual(color_foco, form.txt_nombre.BackColor)
        Dim letra As New KeyPressEventArgs("a"c), digito As New KeyPressEventArgs("5"c)
        Tecla(form.txt_telefono, letra)
        Tecla(form.txt_telefono, digito)
        Assert.True(letra.Handled)
        Assert.False(digito.Handled)
        ' The account takes more than one key before Enter moves on.
        Tecla(form.txt_banco, New KeyPressEventArgs(ControlChars.Cr))
        Tecla(form.txt_cuenta, New KeyPressEventArgs("E"c))
        ' After Enter in the bank box, the account box stays highlighted after a single letter.
        Assert.Equal(color_foco, form.txt_cuenta.BackColor)
    End Sub

    <Fact>
    Public Sub ElTecladoEscribeEnLaCajaResaltada()
        form.cmdnuevo.PerformClick()
        ' After cmdnuevo, the on-screen keys append to the highlighted name box, and bt_ce clears
        ' it.
        form.bt_1.PerformClick()
        form.Button28.PerformClick()
        Assert.Equal("1@", form.txt_nombre.Text)
        Assert.Equal("", form.txt_nif.Text)
        form.bt_ce.PerformClick()
        Assert.Equal("", form.txt_nombre.Text)
    End Sub
End Class
