#Region " ****  Código generado por el Diseñador de Windows Forms  "
Partial Public Class MDITS2
    Inherits System.Windows.Forms.Form
    'Administrador del panel ToolTip desplegable
End Class
#End Region
