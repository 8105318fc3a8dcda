' Keeps the Proveedores table through a touch-oriented form. Loading builds one panel button per
' supplier row, and touching a button copies that row into the data boxes and into TxtCod and
' TxtNombre. New and Modify unlock the boxes and set ModoGrabacion. Accept turns the boxes into
' "Campo = valor" lines for Update_BD_Local and then rebuilds the first screen. The boxes carry
' shared state through their colour: only the box painted color_foco receives on-screen keypad
' input, so every focus handler first whitens all boxes and then paints one. Delete is blocked by
' the license check and for supplier code 1.
Imports System.Data.SqlClient
Imports Avisos
Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Deletes the selected supplier after a license check and a confirmation. With no supplier
    ''' chosen, TxtCod is the empty string left by PantallaInicial.
    ''' </summary>
    Private Sub cmdeliminar_Click(sender As Object, e As EventArgs) Handles cmdeliminar.Click
        '2018.4.12
        Dim TipoDeLicencia As String = CDatosLicencia.ObtenerTipoLic()
        ' An expired license opens the license dialog modally and leaves the table untouched.
        If TipoDeLicencia = "CADUCADO" Then
            Dim fLicCaducada As New frmModCaducado(appLicActual, appCodCliente, appNumEquipo, appHomeDirectory, ModuloActual)
            fLicCaducada.ShowDialog()
            Return
        End If
        Dim sqlWhere As String = "", sqlValores As String = ""
        ' CDbl compares the code as a number, so the text "1" matches and the supplier with code 1
        ' can never reach the writes below.
        If CDbl(TxtCod) = 1 Then
            MsgBox("No se puede borrar este proveedor")
            Return
        End If

        HayDetelleIva = True
        ' Both lists hold the single line "Codigo = 1", in the same "Campo = valor" line format
        ' that bt_aceptar_Click builds for Update_BD_Local.
        sqlWhere += "Codigo = 1" + CRLF
        sqlValores += "Codigo = 1" + CRLF

        ' On Cancel nothing is written, but PantallaInicial below still runs. On OK the success
        ' message is shown before either write is made.
        If MsgBox("¿Desea eliminar el proveedor " + TxtNombre + "?", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
            MsgBox("Se ha eliminado el proveedor " + TxtNombre + ".", MsgBoxStyle.OkOnly)
            ' Both calls take the same table and filter.
            Update_BD_Local("Proveedores", sqlWhere, "", False, "Codigo = " + TxtCod, False, "", "", "", -1L)
            Update_BD_Local("Proveedores", sqlValores, "", False, "Codigo = " + TxtCod, False, "", "", "", -1L)
        End If
        ' The first screen is rebuilt whether or not anything was written, so the selection is
        ' cleared and the panel is reread from the table.
        PantallaInicial()

    End Sub

    ''' <summary>
    ''' Switches the form into edit mode. cmdnuevo_Click also calls it, and only afterwards
    ''' overwrites the "M" set here with "N".
    ''' </summary>
    Private Sub cmdmodificar_Click(sender As Object, e As EventArgs) Handles cmdmodificar.Click
        habilitardatos()
        bt_aceptar.Visible = True
        bt_cancelar.Visible = True
        cmdnuevo.Visible = False
        cmdeliminar.Visible = False
        cmdBuscar.Visible = False
        cmdmodificar.Visible = False

        ' Accept is put at the exit button's position and Cancel at the hidden delete button's
        ' position. The two edit buttons then sit where the main buttons were.
        bt_aceptar.Top = cmdsalir.Top
        bt_cancelar.Top = cmdeliminar.Top

        bt_cancelar.Left = cmdeliminar.Left
        bt_aceptar.Left = cmdsalir.Left
        ModoGrabacion = "M"
        ' Every box is whitened before the name box is painted, so the name box is the only one
        ' with color_foco and becomes the keypad's target.
        colorcajatexto()
        txt_nombre.Focus()
        txt_nombre.BackColor = color_foco
    End Sub

    Private Sub cmdSalir_MouseEnter(sender As Object, e As MouseEventArgs)
        cmdsalir.FlatAppearance.MouseOverBackColor = color_resalto
    End Sub

    Private Sub bt_cancelar_MouseEnter(sender As Object, e As MouseEventArgs)
        bt_cancelar.FlatAppearance.MouseOverBackColor = color_resalto
    End Sub


    Private Sub bt_aceptar_MouseEnter(sender As Object, e As MouseEventArgs)
        bt_aceptar.FlatAppearance.MouseOverBackColor = color_resalto
    End Sub

    Private Sub cmdeliminar_MouseEnter(sender As Object, e As MouseEventArgs)
        cmdeliminar.FlatAppearance.MouseOverBackColor = color_resalto
    End Sub

    Private Sub cmdmodificar_MouseEnter(sender As Object, e As MouseEventArgs)
        cmdmodificar.FlatAppearance.MouseOverBackColor = color_resalto
    End Sub

    Private Sub cmdmodificar_MouseLeave(sender As Object, e As MouseEventArgs)
        cmdmodificar.FlatAppearance.MouseOverBackColor = color_resalto
    End Sub

    Private Sub cmdnuevo_MouseEnter(sender As Object, e As MouseEventArgs)
        cmdnuevo.FlatAppearance.MouseOverBackColor = color_resalto
        txt_nombre.Focus()
        txt_nombre.BackColor = color_resalto
    End Sub

    Private Sub bt_aceptar2_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub txt_nombre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_nombre.KeyPress
        ' Enter or Tab moves to the next field. The order is nombre, nif, direccion,
        ' poblacion, cp, provincia, pais, mail, contacto, telefono, movil, observaciones,
        ' formapago, diapago, diavisita, banco, cuenta, then the accept button. The key is not
        ' marked handled, so the box still receives it.
        If e.KeyChar = ControlChars.Cr Or e.KeyChar = ControlChars.Tab Then txt_nif.Focus() : colorcajatexto() : txt_nif.BackColor = color_foco
    End Sub


    ''' <summary>
    ''' Clicking a box and tabbing into it both land here. Whitening all the boxes first keeps
    ''' color_foco on this box alone, because EscribirTeclado writes into every box painted with
    ''' that colour. The other txt_*_Click handlers repeat this pattern for their own box.
    ''' </summary>
    Private Sub txt_nombre_Click(sender As Object, e As EventArgs) Handles txt_nombre.Enter, txt_nombre.Click
        txt_nombre.Focus()
        colorcajatexto()
        txt_nombre.BackColor = color_foco
    End Sub

    Private Sub txt_nif_Click(sender As Object, e As EventArgs) Handles txt_nif.Enter, txt_nif.Click
        txt_nif.Focus()
        colorcajatexto()
        txt_nif.BackColor = color_foco
    End Sub

    Private Sub txt_nif_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_nif.KeyPress
        If e.KeyChar = ControlChars.Cr Or e.KeyChar = ControlChars.Tab Then txt_direccion.Focus() : colorcajatexto() : txt_direccion.BackColor = color_foco
    End Sub

    Private Sub txt_direccion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_direccion.KeyPress
        If e.KeyChar = ControlChars.Cr Or e.KeyChar = ControlChars.Tab Then txt_poblacion.Focus() : colorcajatexto() : txt_poblacion.BackColor = color_foco
    End Sub

    Private Sub txt_direccion_Click(sender As Object, e As EventArgs) Handles txt_direccion.Enter, txt_direccion.Click
        txt_direccion.Focus()
        colorcajatexto()
        txt_direccion.BackColor = color_foco
    End Sub

    Private Sub txt_poblacion_Click(sender As Object, e As EventArgs) Handles txt_poblacion.Enter, txt_poblacion.Click
        txt_poblacion.Focus()
        colorcajatexto()
        txt_poblacion.BackColor = color_foco
    End Sub

    Private Sub txt_poblacion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_poblacion.KeyPress
        If e.KeyChar = ControlChars.Cr Or e.KeyChar = ControlChars.Tab Then txt_cp.Focus() : colorcajatexto() : txt_cp.BackColor = color_foco
    End Sub

    Private Sub txt_cp_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_cp.KeyPress
        If e.KeyChar = ControlChars.Cr Or e.KeyChar = ControlChars.Tab Then txt_provincia.Focus() : colorcajatexto() : txt_provincia.BackColor = color_foco

    End Sub

    Private Sub txt_cp_Click(sender As Object, e As EventArgs) Handles txt_cp.Enter, txt_cp.Click
        txt_cp.Focus()
        colorcajatexto()
        txt_cp.BackColor = color_foco
    End Sub

    Private Sub txt_provincia_Click(sender As Object, e As EventArgs) Handles txt_provincia.Enter, txt_provincia.Click
        txt_provincia.Focus()
        colorcajatexto()
        txt_provincia.BackColor = color_foco
    End Sub

    Private Sub txt_provincia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_provincia.KeyPress
        If e.KeyChar = ControlChars.Cr Or e.KeyChar = ControlChars.Tab Then txt_pais.Focus() : colorcajatexto() : txt_pais.BackColor = color_foco
    End Sub

    Private Sub txt_pais_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_pais.KeyPress
        If e.KeyChar = ControlChars.Cr Or e.KeyChar = ControlChars.Tab Then txt_mail.Focus() : colorcajatexto() : txt_mail.BackColor = color_foco
    End Sub

    Private Sub txt_pais_Click(sender As Object, e As EventArgs) Handles txt_pais.Enter, txt_pais.Click
        txt_pais.Focus()
        colorcajatexto()
        txt_pais.BackColor = color_foco
    End Sub

    Private Sub txt_mail_Click(sender As Object, e As EventArgs) Handles txt_mail.Enter, txt_mail.Click
        txt_mail.Focus()
        colorcajatexto()
        txt_mail.BackColor = color_foco
    End Sub

    Private Sub txt_mail_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_mail.KeyPress
        If e.KeyChar = ControlChars.Cr Or e.KeyChar = ControlChars.Tab Then txt_contacto.Focus() : colorcajatexto() : txt_contacto.BackColor = color_foco

    End Sub

    Private Sub txt_contacto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_contacto.KeyPress
        If e.KeyChar = ControlChars.Cr Or e.KeyChar = ControlChars.Tab Then txt_telefono.Focus() : colorcajatexto() : txt_telefono.BackColor = color_foco
    End Sub

    Private Sub txt_contacto_Click(sender As Object, e As EventArgs) Handles txt_contacto.Enter, txt_contacto.Click
        txt_contacto.Focus()
        colorcajatexto()
        txt_contacto.BackColor = color_foco
    End Sub

    ''' <summary>
    ''' The Enter/Tab jump to txt_movil runs before the filter. Digits and control keys such as
    ''' Backspace, Enter and Tab pass through. Anything else is swallowed with Handled = True, so
    ''' typing "+34 9" leaves "349".
    ''' </summary>
    Private Sub txt_telefono_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_telefono.KeyPress
        If e.KeyChar = ControlChars.Cr Or e.KeyChar = ControlChars.Tab Then txt_movil.Focus() : colorcajatexto() : txt_movil.BackColor = color_foco
        If Char.IsDigit(e.KeyChar) Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True
        End If

    End Sub

    Private Sub txt_telefono_Click(sender As Object, e As EventArgs) Handles txt_telefono.Enter, txt_telefono.Click
        txt_telefono.Focus()
        colorcajatexto()
        txt_telefono.BackColor = color_foco
    End Sub

    Private Sub txt_movil_Click(sender As Object, e As EventArgs) Handles txt_movil.Enter, txt_movil.Click
        txt_movil.Focus()
        colorcajatexto()
        txt_movil.BackColor = color_foco
    End Sub

    ''' <summary>
    ''' Uses the same digit filter as txt_telefono, with Enter or Tab moving on to
    ''' txt_observaciones.
    ''' </summary>
    Private Sub txt_movil_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_movil.KeyPress
        If e.KeyChar = ControlChars.Cr Or e.KeyChar = ControlChars.Tab Then txt_observaciones.Focus() : colorcajatexto() : txt_observaciones.BackColor = color_foco
        If Char.IsDigit(e.KeyChar) Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True
        End If

    End Sub

    Private Sub txt_observaciones_Click(sender As Object, e As EventArgs) Handles txt_observaciones.Enter, txt_observaciones.Click
        txt_observaciones.Focus()
        colorcajatexto()
        txt_observaciones.BackColor = color_foco
    End Sub

    Private Sub txt_observaciones_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_observaciones.KeyPress
        If e.KeyChar = ControlChars.Cr Or e.KeyChar = ControlChars.Tab Then txt_formapago.Focus() : colorcajatexto() : txt_formapago.BackColor = color_foco
    End Sub

    Private Sub txt_formapago_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_formapago.KeyPress
        If e.KeyChar = ControlChars.Cr Or e.KeyChar = ControlChars.Tab Then txt_diapago.Focus() : colorcajatexto() : txt_diapago.BackColor = color_foco

    End Sub

    Private Sub txt_formapago_Click(sender As Object, e As EventArgs) Handles txt_formapago.Enter, txt_formapago.Click
        txt_formapago.Focus()
        colorcajatexto()
        txt_formapago.BackColor = color_foco
    End Sub

    Private Sub txt_diapago_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_diapago.KeyPress
        If e.KeyChar = ControlChars.Cr Or e.KeyChar = ControlChars.Tab Then txt_diavisita.Focus() : colorcajatexto() : txt_diavisita.BackColor = color_foco

    End Sub

    Private Sub txt_diapago_Click(sender As Object, e As EventArgs) Handles txt_diapago.Enter, txt_diapago.Click
        txt_diapago.Focus()
        colorcajatexto()
        txt_diapago.BackColor = color_foco
    End Sub

    Private Sub txt_diavisita_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_diavisita.KeyPress
        If e.KeyChar = ControlChars.Cr Or e.KeyChar = ControlChars.Tab Then txt_banco.Focus() : colorcajatexto() : txt_banco.BackColor = color_foco

    End Sub

    Private Sub txt_diavisita_Click(sender As Object, e As EventArgs) Handles txt_diavisita.Enter, txt_diavisita.Click
        txt_diavisita.Focus()
        colorcajatexto()
        txt_diavisita.BackColor = color_foco
    End Sub

    Private Sub txt_banco_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_banco.KeyPress
        If e.KeyChar = ControlChars.Cr Or e.KeyChar = ControlChars.Tab Then txt_cuenta.Focus() : colorcajatexto() : txt_cuenta.BackColor = color_foco
    End Sub

    Private Sub txt_banco_Click(sender As Object, e As EventArgs) Handles txt_banco.Enter, txt_banco.Click
        txt_banco.Focus()
        colorcajatexto()
        txt_banco.BackColor = color_foco
    End Sub

    Private Sub txt_cuenta_Click(sender As Object, e As EventArgs) Handles txt_cuenta.Enter, txt_cuenta.Click
        txt_cuenta.Focus()
        colorcajatexto()
        txt_cuenta.BackColor = color_foco
    End Sub

    Private Sub txt_cuenta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_cuenta.KeyPress
        ' Enter or Tab moves focus to the accept button. The button gets no highlight colour.
        If e.KeyChar = ControlChars.Cr Or e.KeyChar = ControlChars.Tab Then bt_aceptar.Focus() : colorcajatexto()
    End Sub

    Private Sub txt_nif_Enter(sender As Object, e As EventArgs)
        colorcajatexto()
        txt_nif.BackColor = color_foco
    End Sub

    Private Sub txt_direccion_Enter(sender As Object, e As EventArgs)
        colorcajatexto()
        txt_direccion.BackColor = color_foco
    End Sub

    Private Sub txt_poblacion_Enter(sender As Object, e As EventArgs)
        colorcajatexto()
        txt_poblacion.BackColor = color_foco
    End Sub

    Private Sub txt_cp_Enter(sender As Object, e As EventArgs)
        colorcajatexto()
        txt_cp.BackColor = color_foco
    End Sub

    Private Sub txt_provincia_Enter(sender As Object, e As EventArgs)
        colorcajatexto()
        txt_provincia.BackColor = color_foco
    End Sub

    Private Sub txt_pais_Enter(sender As Object, e As EventArgs)
        colorcajatexto()
        txt_pais.BackColor = color_foco
    End Sub

    Private Sub txt_mail_Enter(sender As Object, e As EventArgs)
        colorcajatexto()
        txt_mail.BackColor = color_foco
    End Sub

    Private Sub txt_contacto_Enter(sender As Object, e As EventArgs)
        colorcajatexto()
        txt_contacto.BackColor = color_foco
    End Sub

    Private Sub txt_telefono_Enter(sender As Object, e As EventArgs)
        colorcajatexto()
        txt_telefono.BackColor = color_foco
    End Sub

    Private Sub txt_movil_Enter(sender As Object, e As EventArgs)
        colorcajatexto()
        txt_movil.BackColor = color_foco
    End Sub

    Private Sub txt_observaciones_Enter(sender As Object, e As EventArgs)
        colorcajatexto()
        txt_observaciones.BackColor = color_foco
    End Sub

    Private Sub txt_formapago_Enter(sender As Object, e As EventArgs)
        colorcajatexto()
        txt_formapago.BackColor = color_foco
    End Sub

    Private Sub txt_diapago_Enter(sender As Object, e As EventArgs)
        colorcajatexto()
        txt_diapago.BackColor = color_foco
    End Sub

    Private Sub txt_diavisita_Enter(sender As Object, e As EventArgs)
        colorcajatexto()
        txt_diapago.BackColor = color_foco
    End Sub

    Private Sub txt_banco_Enter(sender As Object, e As EventArgs)
        colorcajatexto()
        txt_banco.BackColor = color_foco
    End Sub

    Private Sub txt_cuenta_Enter(sender As Object, e As EventArgs)
        colorcajatexto()
        txt_cuenta.BackColor = color_foco
    End Sub

    ''' <summary>
    ''' When the license check fails, shows the expiry dialog modally, then clears frmLogin and
    ''' closes this form whatever the dialog returned.
    ''' </summary>
    Private Sub frmPrincipal_Enter(sender As Object, e As EventArgs)
        '2018.4.12
        If ComprobarFechaCad() = False Then

            Dim fLicCaducada As New frmModCaducado(appLicActual, appCodCliente, appNumEquipo, appHomeDirectory, ModuloActual)
            Dim result As DialogResult = fLicCaducada.ShowDialog()
            frmLogin = Nothing
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Returns True unless the license type is other than 3 and CDatosLicencia.ComprobarFechas
    ''' rejects its dates.
    ''' </summary>
    Private Function ComprobarFechaCad() As Boolean 'RETORNA false = LICENCIA CADUCADA
        Dim TipoDeLicencia As String = CDatosLicencia.ObtenerTipoLic()
        Dim result As Boolean = True
        ' The type string is compared with the number 3, so the comparison is numeric. A type of
        ' "3" skips the date check and always counts as valid.
        If TipoDeLicencia <> 3 Then result = CDatosLicencia.ComprobarFechas(TipoDeLicencia)
        Return result
    End Function

    ''' <summary>
    ''' Every keypad button, digits and CE alike, shares this handler. The sender alone tells
    ''' EscribirTeclado which key was pressed.
    ''' </summary>
    Private Sub Teclado_Click(sender As Object, e As EventArgs) Handles bt_8.Click,
            Button24.Click,
            bt_9.Click,
            Button25.Click,
            bt_6.Click,
            Button26.Click,
            bt_5.Click,
            Button27.Click,
            bt_4.Click,
            Button28.Click,
            bt_1.Click,
            bt_2.Click,
            bt_3.Click,
            bt_7.Click,
            Button32.Click,
            bt_0.Click,
            Button33.Click,
            bt_ce.Click,
            Button11.Click,
            Button13.Click,
            Button10.Click,
            Button14.Click

        EscribirTeclado(sender)
    End Sub

    ' The supplier picked on the touch panel, and "M" (modify) or "N" (new) while editing.
    Private TxtCod As String = "", TxtNombre As String = "", ModoGrabacion As String = ""
    ' The columns of the Proveedores table, in the order of CajasDatos.
    Private ReadOnly CamposDatos As String() = {"Nombre", "NIF", "Direccion", "Poblacion", "CP", "Provincia", "Pais", "Mail", "Contacto",
        "Telefono", "Movil", "Observaciones", "FormaPago", "DiaPago", "DiaVisita", "Banco", "Cuenta"}

    ''' <summary>
    ''' Builds a new array on each call, index-paired with CamposDatos: index 4 is txt_cp and "CP",
    ''' and index 16 is txt_cuenta and "Cuenta". ProveedorElegido and bt_aceptar_Click walk both
    ''' arrays by the same index, so they must keep equal length and order.
    ''' </summary>
    Private Function CajasDatos() As TextBox()
        Return {txt_nombre, txt_nif, txt_direccion, txt_poblacion, txt_cp, txt_provincia, txt_pais, txt_mail, txt_contacto,
            txt_telefono, txt_movil, txt_observaciones, txt_formapago, txt_diapago, txt_diavisita, txt_banco, txt_cuenta}
    End Function

    Private Sub frmPrincipal_Load(sender As Object, e As EventArgs) Handles Me.Load
        PantallaInicial()
    End Sub

    ''' <summary>
    ''' The first screen: empty, locked data boxes, the main buttons, and one button per supplier on the
    ''' touch panel.
    ''' </summary>
    Private Sub PantallaInicial()
        ' Boxes start empty and disabled, and only habilitardatos, reached through Modify or New,
        ' unlocks them again.
        For Each caja In CajasDatos()
            caja.Text = ""
            caja.Enabled = False
        Next
        ' Clearing TxtCod and TxtNombre drops the previous selection, so Delete and Modify have no
        ' supplier until a panel button is touched.
        TxtCod = ""
        TxtNombre = ""
        lb_datonombre.Text = ""
        ' With every box white, no box has color_foco, so keypad presses do nothing on this
        ' screen.
        colorcajatexto()
        cmdnuevo.Visible = True
        cmdmodificar.Visible = True
        cmdeliminar.Visible = True
        cmdBuscar.Visible = True
        cmdsalir.Visible = True
        bt_aceptar.Visible = False
        bt_cancelar.Visible = False
        ' Clearing the panel first makes each call rebuild it instead of appending, so it reflects
        ' any write just made by Accept or Delete.
        PanelTactil_proveedores.Controls.Clear()
        ' One 220 by 60 button per row, ordered by name. The row stored in Tag is what
        ' ProveedorElegido reads back, so the values shown are those read by this query.
        For Each fila As DataRow In Consulta_BD_Local("SELECT * FROM Proveedores ORDER BY Nombre").Rows
            Dim boton As New Button With {.Text = fila("Nombre").ToString(), .Tag = fila, .Size = New Size(220, 60)}
            AddHandler boton.Click, AddressOf ProveedorElegido
            PanelTactil_proveedores.Controls.Add(boton)
        Next
    End Sub

    ' Touching a supplier on the panel shows its data and makes it the one to modify or delete.
    Private Sub ProveedorElegido(sender As Object, e As EventArgs)
        ' Copies each column named in CamposDatos into its paired box. The boxes stay disabled, so
        ' a picked supplier can be viewed but not edited until Modify.
        Dim fila As DataRow = DirectCast(sender, Button).Tag
        Dim cajas As TextBox() = CajasDatos()
        For i = 0 To cajas.Length - 1
            cajas(i).Text = fila(CamposDatos(i)).ToString()
        Next
        ' TxtCod is the code that Delete filters on and that Accept writes back in "M" mode.
        ' TxtNombre feeds the confirmation texts.
        TxtCod = fila("Codigo").ToString()
        TxtNombre = fila("Nombre").ToString()
        lb_datonombre.Text = TxtNombre
    End Sub

    Private Sub habilitardatos()
        For Each caja In CajasDatos()
            caja.Enabled = True
        Next
    End Sub

    Private Sub colorcajatexto()
        For Each caja In CajasDatos()
            caja.BackColor = Color.White
        Next
    End Sub

    ''' <summary>
    ''' Starts a new supplier by emptying the boxes and reusing the Modify setup for buttons,
    ''' unlocking and focus.
    ''' </summary>
    Private Sub cmdnuevo_Click(sender As Object, e As EventArgs) Handles cmdnuevo.Click
        For Each caja In CajasDatos()
            caja.Text = ""
        Next
        cmdmodificar_Click(sender, e)
        ' This must come after the call above, which sets "M". Reversing the two lines would make
        ' Accept write a modification to TxtCod instead of a new row.
        ModoGrabacion = "N"
    End Sub

    ''' <summary>
    ''' Writes the supplier: a new one ("N") with the highest code plus one, 1 for the first; a modified
    ''' one ("M") by its own code. Then back to the first screen.
    ''' </summary>
    Private Sub bt_aceptar_Click(sender As Object, e As EventArgs) Handles bt_aceptar.Click
        ' In "M" mode the supplier keeps the code it was selected with. In "N" mode the code is
        ' replaced below.
        Dim codigo As String = TxtCod
        If ModoGrabacion = "N" Then
            ' MAX returns one row with DBNull on an empty table, which becomes 0 + 1 = 1. With
            ' codes 1, 2 and 7 present it gives 7 + 1 = "8", so gaps are never reused.
            Dim maximo As Object = Consulta_BD_Local("SELECT MAX(Codigo) FROM Proveedores").Rows(0)(0)
            codigo = CStr(If(IsDBNull(maximo), 0, CLng(maximo)) + 1)
        End If
        ' Builds one "Campo = valor" line per field, Codigo first and then the boxes in
        ' CamposDatos order, for example "Codigo = 8", "Nombre = …", "NIF = …". Box text is copied
        ' as typed.
        Dim campos As String = "Codigo = " + codigo + CRLF
        Dim cajas As TextBox() = CajasDatos()
        For i = 0 To cajas.Length - 1
            campos += CamposDatos(i) + " = " + cajas(i).Text + CRLF
        Next
        ' Exactly one of the two Boolean flags is True, chosen by ModoGrabacion. The filter names
        ' @Codigo rather than embedding the code.
        Update_BD_Local("Proveedores", campos, "", ModoGrabacion = "N", "Codigo = @Codigo", ModoGrabacion = "M", "", "", "", -1L)
        PantallaInicial()
    End Sub

    ''' <summary>
    ''' Discards the edit: PantallaInicial empties and locks the boxes and drops the selection.
    ''' </summary>
    Private Sub bt_cancelar_Click(sender As Object, e As EventArgs) Handles bt_cancelar.Click
        PantallaInicial()
    End Sub

    Private Sub cmdsalir_Click(sender As Object, e As EventArgs) Handles cmdsalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The on-screen keypad writes into the highlighted data box: CE empties it, any other key adds its
    ''' own text.
    ''' </summary>
    Private Sub EscribirTeclado(sender As Object)
        ' The target is chosen by colour: the box the focus handlers painted color_foco. On the
        ' first screen every box is white, so keys change nothing there.
        For Each caja In CajasDatos().Where(Function(c) c.BackColor = color_foco)
            ' CE empties the target box. Any other key appends its caption, so pressing "0" on a
            ' box holding "28" gives "280".
            If sender Is bt_ce Then caja.Text = "" Else caja.Text += DirectCast(sender, Button).Text
        Next
    End Sub
End Class
