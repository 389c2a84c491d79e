Partial Class frmEscAsignar
    Inherits System.Windows.Forms.Form

    Friend WithEvents btNoModificarD As System.Windows.Forms.Button
    Friend WithEvents btSiModificarD As System.Windows.Forms.Button
    Friend WithEvents gbPartes As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblTiempo As System.Windows.Forms.Label
    Friend WithEvents paFecha As System.Windows.Forms.Panel
    Friend WithEvents ckAsignacion As melteLix.dormevanTouchCheckBox
    Friend WithEvents spSala As melteLix.dormevanSpinner
    Friend WithEvents spinComments As melteLix.dormevanSpinner
    Friend WithEvents spSalas As melteLix.dormevanSpinner
    Friend WithEvents txtTiempo As melteLix.dormevanTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents slPartes As dormevan.Library.dormevanSpeechList
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents paFechaB As System.Windows.Forms.Panel
    Friend WithEvents spSalasB As melteLix.dormevanSpinner
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents dtFechaB As melteLix.dormevanDateTimePicker
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents paPartes As System.Windows.Forms.Panel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btHide As System.Windows.Forms.Button
End Class
