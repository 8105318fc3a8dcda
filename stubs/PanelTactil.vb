' Stand-in for the maker's touch-panel control PanelTactil2017.PanelTactil, which can't be had
' here: a plain FlowLayoutPanel that holds the buttons the program puts on it.
Namespace PanelTactil2017
    Public Class PanelTactil
        Inherits FlowLayoutPanel
    End Class
End Namespace
