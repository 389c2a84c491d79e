Partial Class frmEscAsignar
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblTiempo As System.Windows.Forms.Label
    Friend WithEvents xlPartes As melteLix.dormevanXPanderList
    Friend WithEvents lblParte0 As dormevan.Library.dormevanEntrada
    Friend WithEvents paFecha As System.Windows.Forms.Panel
    Friend WithEvents ckAsignacion As melteLix.dormevanTouchCheckBox
    Friend WithEvents spSala As melteLix.dormevanSpinner
    Friend WithEvents spinComments As melteLix.dormevanSpinner
    Friend WithEvents spSalas As melteLix.dormevanSpinner
    Friend WithEvents txtTiempo As melteLix.dormevanTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lnkOracion As System.Windows.Forms.LinkLabel
End Class
