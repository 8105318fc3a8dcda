<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmPrincipal
    Inherits System.Windows.Forms.Form

    Friend WithEvents PanelFondo As Panel
    Friend WithEvents SeparacionSuperior As Panel
    Friend WithEvents tmrIdiomas As Timer
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label2 As Label
    Friend WithEvents lb_proveedores As Label
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents cmdnuevo As Button
    Friend WithEvents cmdmodificar As Button
    Friend WithEvents cmdeliminar As Button
    Friend WithEvents bt_cancelar As Button
    Friend WithEvents bt_aceptar As Button
    Friend WithEvents cmdsalir As Button
    Friend WithEvents cmdBuscar As Button
    Friend WithEvents lb_datonombre As Label
    Friend WithEvents lb_titulogrid As Label
    Friend WithEvents grid_productosproveedor As DataGridView
    Friend WithEvents txt_diavisita As TextBox
    Friend WithEvents lb_diavisita As Label
    Friend WithEvents txt_cuenta As TextBox
    Friend WithEvents lb_cuenta As Label
    Friend WithEvents txt_banco As TextBox
    Friend WithEvents lb_banco As Label
    Friend WithEvents txt_diapago As TextBox
    Friend WithEvents lb_diapago As Label
    Friend WithEvents txt_formapago As TextBox
    Friend WithEvents lb_formapago As Label
    Friend WithEvents txt_observaciones As TextBox
    Friend WithEvents lb_observaciones As Label
    Friend WithEvents txt_mail As TextBox
    Friend WithEvents lb_mail As Label
    Friend WithEvents txt_movil As TextBox
    Friend WithEvents lb_movil As Label
    Friend WithEvents txt_telefono As TextBox
    Friend WithEvents lb_telefono As Label
    Friend WithEvents txt_direccion As TextBox
    Friend WithEvents lb_direccion As Label
    Friend WithEvents txt_poblacion As TextBox
    Friend WithEvents lb_poblacion As Label
    Friend WithEvents txt_cp As TextBox
    Friend WithEvents lb_cp As Label
    Friend WithEvents txt_provincia As TextBox
    Friend WithEvents lb_provincia As Label
    Friend WithEvents txt_pais As TextBox
    Friend WithEvents lb_pais As Label
    Friend WithEvents txt_nif As TextBox
    Friend WithEvents lb_nif As Label
    Friend WithEvents txt_contacto As TextBox
    Friend WithEvents lb_contacto As Label
    Friend WithEvents txt_nombre As TextBox
    Friend WithEvents lb_nombre As Label
    Friend WithEvents PanelTactil_proveedores As PanelTactil2017.PanelTactil
    Friend WithEvents Panel1 As Panel
    Friend WithEvents PanelTeclado As Panel
    Friend WithEvents bt_8 As Button
    Friend WithEvents Button24 As Button
    Friend WithEvents bt_9 As Button
    Friend WithEvents Button25 As Button
    Friend WithEvents bt_6 As Button
    Friend WithEvents Button26 As Button
    Friend WithEvents bt_5 As Button
    Friend WithEvents Button27 As Button
    Friend WithEvents bt_4 As Button
    Friend WithEvents Button28 As Button
    Friend WithEvents bt_1 As Button
    Friend WithEvents bt_2 As Button
    Friend WithEvents bt_3 As Button
    Friend WithEvents bt_7 As Button
    Friend WithEvents Button32 As Button
    Friend WithEvents bt_0 As Button
    Friend WithEvents Button33 As Button
    Friend WithEvents bt_ce As Button
    Friend WithEvents Button11 As Button
    Friend WithEvents Button13 As Button
    Friend WithEvents Button10 As Button
    Friend WithEvents Button14 As Button

    Private components As System.ComponentModel.IContainer

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.tmrIdiomas = New Timer(Me.components)
        Me.PictureBox1 = New PictureBox With {.Location = New Point(10, 5), .Size = New Size(50, 50)}
        Me.Label2 = New Label With {.Text = "Mantenimiento de", .Location = New Point(70, 6), .AutoSize = True, .ForeColor = Color.White}
        Me.lb_proveedores = New Label With {.Text = "Proveedores", .Location = New Point(70, 28), .AutoSize = True, .ForeColor = Color.White, .Font = New Font("Microsoft Sans Serif", 14, FontStyle.Bold)}
        Me.PictureBox2 = New PictureBox With {.Location = New Point(964, 5), .Size = New Size(50, 50)}
        Me.SeparacionSuperior = New Panel With {.Dock = DockStyle.Top, .Height = 60, .BackColor = Color.SteelBlue}
        Me.PanelTactil_proveedores = New PanelTactil2017.PanelTactil With {.Location = New Point(10, 70), .Size = New Size(250, 688), .AutoScroll = True, .BorderStyle = BorderStyle.FixedSingle}
        Me.lb_nombre = New Label With {.Text = "Nombre", .Location = New Point(5, 11), .AutoSize = True}
        Me.txt_nombre = New TextBox With {.Location = New Point(115, 8), .Width = 250}
        Me.lb_nif = New Label With {.Text = "NIF", .Location = New Point(5, 55), .AutoSize = True}
        Me.txt_nif = New TextBox With {.Location = New Point(115, 52), .Width = 250}
        Me.lb_direccion = New Label With {.Text = "Dirección", .Location = New Point(5, 99), .AutoSize = True}
        Me.txt_direccion = New TextBox With {.Location = New Point(115, 96), .Width = 250}
        Me.lb_poblacion = New Label With {.Text = "Población", .Location = New Point(5, 143), .AutoSize = True}
        Me.txt_poblacion = New TextBox With {.Location = New Point(115, 140), .Width = 250}
        Me.lb_cp = New Label With {.Text = "C.P.", .Location = New Point(5, 187), .AutoSize = True}
        Me.txt_cp = New TextBox With {.Location = New Point(115, 184), .Width = 250}
        Me.lb_provincia = New Label With {.Text = "Provincia", .Location = New Point(5, 231), .AutoSize = True}
        Me.txt_provincia = New TextBox With {.Location = New Point(115, 228), .Width = 250}
        Me.lb_pais = New Label With {.Text = "País", .Location = New Point(5, 275), .AutoSize = True}
        Me.txt_pais = New TextBox With {.Location = New Point(115, 272), .Width = 250}
        Me.lb_mail = New Label With {.Text = "E-mail", .Location = New Point(5, 319), .AutoSize = True}
        Me.txt_mail = New TextBox With {.Location = New Point(115, 316), .Width = 250}
        Me.lb_contacto = New Label With {.Text = "Contacto", .Location = New Point(5, 363), .AutoSize = True}
        Me.txt_contacto = New TextBox With {.Location = New Point(115, 360), .Width = 250}
        Me.lb_telefono = New Label With {.Text = "Teléfono", .Location = New Point(375, 11), .AutoSize = True}
        Me.txt_telefono = New TextBox With {.Location = New Point(490, 8), .Width = 250}
        Me.lb_movil = New Label With {.Text = "Móvil", .Location = New Point(375, 55), .AutoSize = True}
        Me.txt_movil = New TextBox With {.Location = New Point(490, 52), .Width = 250}
        Me.lb_observaciones = New Label With {.Text = "Observaciones", .Location = New Point(375, 99), .AutoSize = True}
        Me.txt_observaciones = New TextBox With {.Location = New Point(490, 96), .Width = 250}
        Me.lb_formapago = New Label With {.Text = "Forma de pago", .Location = New Point(375, 143), .AutoSize = True}
        Me.txt_formapago = New TextBox With {.Location = New Point(490, 140), .Width = 250}
        Me.lb_diapago = New Label With {.Text = "Día de pago", .Location = New Point(375, 187), .AutoSize = True}
        Me.txt_diapago = New TextBox With {.Location = New Point(490, 184), .Width = 250}
        Me.lb_diavisita = New Label With {.Text = "Día de visita", .Location = New Point(375, 231), .AutoSize = True}
        Me.txt_diavisita = New TextBox With {.Location = New Point(490, 228), .Width = 250}
        Me.lb_banco = New Label With {.Text = "Banco", .Location = New Point(375, 275), .AutoSize = True}
        Me.txt_banco = New TextBox With {.Location = New Point(490, 272), .Width = 250}
        Me.lb_cuenta = New Label With {.Text = "Cuenta", .Location = New Point(375, 319), .AutoSize = True}
        Me.txt_cuenta = New TextBox With {.Location = New Point(490, 316), .Width = 250}
        Me.Panel1 = New Panel With {.Location = New Point(270, 70), .Size = New Size(744, 400)}
        Me.lb_datonombre = New Label With {.Location = New Point(270, 475), .Size = New Size(744, 30), .Font = New Font("Microsoft Sans Serif", 14, FontStyle.Bold)}
        Me.lb_titulogrid = New Label With {.Text = "Productos del proveedor", .Location = New Point(270, 512), .AutoSize = True}
        Me.grid_productosproveedor = New DataGridView With {.Location = New Point(270, 536), .Size = New Size(300, 222), .ReadOnly = True}
        Me.bt_1 = New Button With {.Text = "1", .Location = New Point(2, 2), .Size = New Size(68, 36)}
        Me.bt_2 = New Button With {.Text = "2", .Location = New Point(74, 2), .Size = New Size(68, 36)}
        Me.bt_3 = New Button With {.Text = "3", .Location = New Point(146, 2), .Size = New Size(68, 36)}
        Me.Button24 = New Button With {.Text = ".", .Location = New Point(218, 2), .Size = New Size(68, 36)}
        Me.Button25 = New Button With {.Text = ",", .Location = New Point(290, 2), .Size = New Size(68, 36)}
        Me.Button26 = New Button With {.Text = "-", .Location = New Point(362, 2), .Size = New Size(68, 36)}
        Me.bt_4 = New Button With {.Text = "4", .Location = New Point(2, 42), .Size = New Size(68, 36)}
        Me.bt_5 = New Button With {.Text = "5", .Location = New Point(74, 42), .Size = New Size(68, 36)}
        Me.bt_6 = New Button With {.Text = "6", .Location = New Point(146, 42), .Size = New Size(68, 36)}
        Me.Button27 = New Button With {.Text = "/", .Location = New Point(218, 42), .Size = New Size(68, 36)}
        Me.Button28 = New Button With {.Text = "@", .Location = New Point(290, 42), .Size = New Size(68, 36)}
        Me.Button32 = New Button With {.Text = "+", .Location = New Point(362, 42), .Size = New Size(68, 36)}
        Me.bt_7 = New Button With {.Text = "7", .Location = New Point(2, 82), .Size = New Size(68, 36)}
        Me.bt_8 = New Button With {.Text = "8", .Location = New Point(74, 82), .Size = New Size(68, 36)}
        Me.bt_9 = New Button With {.Text = "9", .Location = New Point(146, 82), .Size = New Size(68, 36)}
        Me.Button33 = New Button With {.Text = "(", .Location = New Point(218, 82), .Size = New Size(68, 36)}
        Me.Button11 = New Button With {.Text = ")", .Location = New Point(290, 82), .Size = New Size(68, 36)}
        Me.Button13 = New Button With {.Text = "_", .Location = New Point(362, 82), .Size = New Size(68, 36)}
        Me.bt_ce = New Button With {.Text = "CE", .Location = New Point(2, 122), .Size = New Size(68, 36)}
        Me.bt_0 = New Button With {.Text = "0", .Location = New Point(74, 122), .Size = New Size(68, 36)}
        Me.Button10 = New Button With {.Text = "#", .Location = New Point(146, 122), .Size = New Size(68, 36)}
        Me.Button14 = New Button With {.Text = " ", .Location = New Point(218, 122), .Size = New Size(212, 36)}
        Me.PanelTeclado = New Panel With {.Location = New Point(580, 512), .Size = New Size(434, 160)}
        Me.cmdnuevo = New Button With {.Text = "Nuevo", .Location = New Point(580, 680), .Size = New Size(84, 78), .FlatStyle = FlatStyle.Flat}
        Me.cmdmodificar = New Button With {.Text = "Modificar", .Location = New Point(667, 680), .Size = New Size(84, 78), .FlatStyle = FlatStyle.Flat}
        Me.cmdeliminar = New Button With {.Text = "Eliminar", .Location = New Point(754, 680), .Size = New Size(84, 78), .FlatStyle = FlatStyle.Flat}
        Me.cmdBuscar = New Button With {.Text = "Buscar", .Location = New Point(841, 680), .Size = New Size(84, 78), .FlatStyle = FlatStyle.Flat}
        Me.cmdsalir = New Button With {.Text = "Salir", .Location = New Point(928, 680), .Size = New Size(84, 78), .FlatStyle = FlatStyle.Flat}
        Me.bt_aceptar = New Button With {.Text = "Aceptar", .Size = New Size(84, 78), .FlatStyle = FlatStyle.Flat, .Visible = False}
        Me.bt_cancelar = New Button With {.Text = "Cancelar", .Size = New Size(84, 78), .FlatStyle = FlatStyle.Flat, .Visible = False}
        Me.PanelFondo = New Panel With {.Dock = DockStyle.Fill}
        Me.SeparacionSuperior.Controls.AddRange({Me.PictureBox1, Me.Label2, Me.lb_proveedores, Me.PictureBox2})
        Me.Panel1.Controls.AddRange({Me.lb_nombre, Me.txt_nombre, Me.lb_nif, Me.txt_nif, Me.lb_direccion, Me.txt_direccion, Me.lb_poblacion, Me.txt_poblacion, Me.lb_cp, Me.txt_cp, Me.lb_provincia, Me.txt_provincia, Me.lb_pais, Me.txt_pais, Me.lb_mail, Me.txt_mail, Me.lb_contacto, Me.txt_contacto, Me.lb_telefono, Me.txt_telefono, Me.lb_movil, Me.txt_movil, Me.lb_observaciones, Me.txt_observaciones, Me.lb_formapago, Me.txt_formapago, Me.lb_diapago, Me.txt_diapago, Me.lb_diavisita, Me.txt_diavisita, Me.lb_banco, Me.txt_banco, Me.lb_cuenta, Me.txt_cuenta})
        Me.PanelTeclado.Controls.AddRange({Me.bt_1, Me.bt_2, Me.bt_3, Me.Button24, Me.Button25, Me.Button26, Me.bt_4, Me.bt_5, Me.bt_6, Me.Button27, Me.Button28, Me.Button32, Me.bt_7, Me.bt_8, Me.bt_9, Me.Button33, Me.Button11, Me.Button13, Me.bt_ce, Me.bt_0, Me.Button10, Me.Button14})
        Me.PanelFondo.Controls.AddRange({Me.SeparacionSuperior, Me.PanelTactil_proveedores, Me.Panel1, Me.lb_datonombre, Me.lb_titulogrid, Me.grid_productosproveedor, Me.PanelTeclado, Me.bt_aceptar, Me.bt_cancelar, Me.cmdnuevo, Me.cmdmodificar, Me.cmdeliminar, Me.cmdBuscar, Me.cmdsalir})
        Me.Controls.Add(Me.PanelFondo)
        Me.ClientSize = New Size(1024, 768)
        Me.FormBorderStyle = FormBorderStyle.None
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Font = New Font("Microsoft Sans Serif", 11)
        Me.Text = "Proveedores"
    End Sub
End Class
