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
End Class
