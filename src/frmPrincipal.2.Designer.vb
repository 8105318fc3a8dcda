Partial Class frmPrincipal
    Inherits System.Windows.Forms.Form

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

End Class
