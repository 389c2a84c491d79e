<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSheets
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents gbNormal As System.Windows.Forms.GroupBox
    Friend WithEvents btGuardar As System.Windows.Forms.Button
    Friend WithEvents btCerrar As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboSheets As melteLix.dormevanMCComboBox
    Friend WithEvents DormevanPanel1 As melteLix.dormevanPanel
    Friend WithEvents lblNombre As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents sfAsignacion As dormevanSheetField
    Friend WithEvents sfFecha As dormevanSheetField
    Friend WithEvents sfMensaje2 As dormevanSheetField
    Friend WithEvents sfMensaje As dormevanSheetField
    Friend WithEvents sfAspecto As dormevanSheetField
    Friend WithEvents sfMarco As dormevanSheetField
    Friend WithEvents sfTitulo As dormevanSheetField
    Friend WithEvents sfFuente As dormevanSheetField
    Friend WithEvents sfAyudante As dormevanSheetField
    Friend WithEvents sfEstudiante As dormevanSheetField
    Friend WithEvents sfSalaMas As dormevanSheetField
    Friend WithEvents sfSala3 As dormevanSheetField
    Friend WithEvents sfSala2 As dormevanSheetField
    Friend WithEvents sfSala1 As dormevanSheetField
    Friend WithEvents btNueva As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btBorrar As System.Windows.Forms.Button
    Friend WithEvents Panel1 As melteLix.dormevanPanel
    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSheets))
        Me.gbNormal = New System.Windows.Forms.GroupBox
        Me.btCerrar = New System.Windows.Forms.Button
        Me.btGuardar = New System.Windows.Forms.Button
        Me.Panel1 = New melteLix.dormevanPanel
        Me.DormevanPanel1 = New melteLix.dormevanPanel
        Me.lblNombre = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboSheets = New melteLix.dormevanMCComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btNueva = New System.Windows.Forms.Button
        Me.sfMensaje2 = New dormevanSheetField
        Me.sfMensaje = New dormevanSheetField
        Me.sfAspecto = New dormevanSheetField
        Me.sfMarco = New dormevanSheetField
        Me.sfTitulo = New dormevanSheetField
        Me.sfFuente = New dormevanSheetField
        Me.sfAyudante = New dormevanSheetField
        Me.sfEstudiante = New dormevanSheetField
        Me.sfSalaMas = New dormevanSheetField
        Me.sfSala3 = New dormevanSheetField
        Me.sfSala2 = New dormevanSheetField
        Me.sfSala1 = New dormevanSheetField
        Me.sfAsignacion = New dormevanSheetField
        Me.sfFecha = New dormevanSheetField
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btBorrar = New System.Windows.Forms.Button
        Me.gbNormal.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.DormevanPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbNormal
        '
        resources.ApplyResources(Me.gbNormal, "gbNormal")
        Me.gbNormal.Controls.Add(Me.btBorrar)
        Me.gbNormal.Controls.Add(Me.btNueva)
        Me.gbNormal.Controls.Add(Me.btCerrar)
        Me.gbNormal.Controls.Add(Me.btGuardar)
        Me.gbNormal.Name = "gbNormal"
        Me.gbNormal.TabStop = False
        '
        'btCerrar
        '
        resources.ApplyResources(Me.btCerrar, "btCerrar")
        Me.btCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btCerrar.Name = "btCerrar"
        '
        'btGuardar
        '
        resources.ApplyResources(Me.btGuardar, "btGuardar")
        Me.btGuardar.Name = "btGuardar"
        Me.ToolTip1.SetToolTip(Me.btGuardar, resources.GetString("btGuardar.ToolTip"))
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackColor = System.Drawing.Color.Gray
        Me.Panel1.BackColor2 = System.Drawing.SystemColors.Control
        Me.Panel1.BorderColor = System.Drawing.Color.Black
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.DormevanPanel1)
        Me.Panel1.Controls.Add(Me.cboSheets)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.CurveMode = melteLix.CornerCurveMode.None
        Me.Panel1.GradientMode = melteLix.LinearGradientMode.Horizontal
        Me.Panel1.Name = "Panel1"
        '
        'DormevanPanel1
        '
        resources.ApplyResources(Me.DormevanPanel1, "DormevanPanel1")
        Me.DormevanPanel1.BackColor = System.Drawing.Color.White
        Me.DormevanPanel1.BackColor2 = System.Drawing.Color.White
        Me.DormevanPanel1.BorderColor = System.Drawing.Color.Black
        Me.DormevanPanel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DormevanPanel1.Controls.Add(Me.sfMensaje2)
        Me.DormevanPanel1.Controls.Add(Me.sfMensaje)
        Me.DormevanPanel1.Controls.Add(Me.sfAspecto)
        Me.DormevanPanel1.Controls.Add(Me.sfMarco)
        Me.DormevanPanel1.Controls.Add(Me.sfTitulo)
        Me.DormevanPanel1.Controls.Add(Me.sfFuente)
        Me.DormevanPanel1.Controls.Add(Me.sfAyudante)
        Me.DormevanPanel1.Controls.Add(Me.sfEstudiante)
        Me.DormevanPanel1.Controls.Add(Me.sfSalaMas)
        Me.DormevanPanel1.Controls.Add(Me.sfSala3)
        Me.DormevanPanel1.Controls.Add(Me.sfSala2)
        Me.DormevanPanel1.Controls.Add(Me.sfSala1)
        Me.DormevanPanel1.Controls.Add(Me.sfAsignacion)
        Me.DormevanPanel1.Controls.Add(Me.sfFecha)
        Me.DormevanPanel1.Controls.Add(Me.lblNombre)
        Me.DormevanPanel1.Controls.Add(Me.Label2)
        Me.DormevanPanel1.Curvature = 10
        Me.DormevanPanel1.CurveMode = melteLix.CornerCurveMode.TopRight_BottomLeft
        Me.DormevanPanel1.GradientMode = melteLix.LinearGradientMode.Horizontal
        Me.DormevanPanel1.Name = "DormevanPanel1"
        '
        'lblNombre
        '
        resources.ApplyResources(Me.lblNombre, "lblNombre")
        Me.lblNombre.Name = "lblNombre"
        Me.lblNombre.Tag = "0"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'cboSheets
        '
        resources.ApplyResources(Me.cboSheets, "cboSheets")
        Me.cboSheets.BorderStyle = melteLix.dormevanMCComboBox.TipiBordi.MITTLERE_3D
        Me.cboSheets.CharacterCasing = Global.System.Windows.Forms.CharacterCasing.Normal
        Me.cboSheets.ColumnNum = 2
        Me.cboSheets.ColumnWidth = "121;0"
        Me.cboSheets.DisplayMember = "Text"
        Me.cboSheets.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboSheets.DropDownArrowBackColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.cboSheets.DropDownBackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cboSheets.DropDownForeColor = System.Drawing.Color.Black
        Me.cboSheets.DropDownStyle = melteLix.dormevanMCComboBox.CustomDropDownStyle.STANDARD
        Me.cboSheets.GridLineColor = System.Drawing.Color.LightGray
        Me.cboSheets.GridLineHorizontal = False
        Me.cboSheets.GridLineVertical = False
        Me.cboSheets.HighlightBorderColor = System.Drawing.Color.Blue
        Me.cboSheets.HighlightBorderOnMouseEvents = True
        Me.cboSheets.LoadingType = melteLix.dormevanMCComboBox.CaricamentoCombo.MANUAL
        Me.cboSheets.ManagingFastMouseMoving = True
        Me.cboSheets.ManagingFastMouseMovingInterval = 30
        Me.cboSheets.Name = "cboSheets"
        Me.cboSheets.NormalBorderColor = System.Drawing.Color.LightGray
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'btNueva
        '
        resources.ApplyResources(Me.btNueva, "btNueva")
        Me.btNueva.Name = "btNueva"
        Me.ToolTip1.SetToolTip(Me.btNueva, resources.GetString("btNueva.ToolTip"))
        '
        'sfMensaje2
        '
        Me.sfMensaje2.BackColor = System.Drawing.Color.White
        Me.sfMensaje2.FieldCut = False
        Me.sfMensaje2.FieldID = "11"
        Me.sfMensaje2.FieldLeft = 0
        Me.sfMensaje2.FieldLen = 0
        Me.sfMensaje2.FieldName = "Mensaje2"
        Me.sfMensaje2.FieldUp = 0
        resources.ApplyResources(Me.sfMensaje2, "sfMensaje2")
        Me.sfMensaje2.Name = "sfMensaje2"
        '
        'sfMensaje
        '
        Me.sfMensaje.BackColor = System.Drawing.Color.White
        Me.sfMensaje.FieldCut = False
        Me.sfMensaje.FieldID = "10"
        Me.sfMensaje.FieldLeft = 0
        Me.sfMensaje.FieldLen = 0
        Me.sfMensaje.FieldName = "Mensaje"
        Me.sfMensaje.FieldUp = 0
        resources.ApplyResources(Me.sfMensaje, "sfMensaje")
        Me.sfMensaje.Name = "sfMensaje"
        '
        'sfAspecto
        '
        Me.sfAspecto.BackColor = System.Drawing.Color.White
        Me.sfAspecto.FieldCut = True
        Me.sfAspecto.FieldID = "9"
        Me.sfAspecto.FieldLeft = 0
        Me.sfAspecto.FieldLen = 0
        Me.sfAspecto.FieldName = "Aspecto"
        Me.sfAspecto.FieldUp = 0
        resources.ApplyResources(Me.sfAspecto, "sfAspecto")
        Me.sfAspecto.Name = "sfAspecto"
        '
        'sfMarco
        '
        Me.sfMarco.BackColor = System.Drawing.Color.White
        Me.sfMarco.FieldCut = True
        Me.sfMarco.FieldID = "8"
        Me.sfMarco.FieldLeft = 0
        Me.sfMarco.FieldLen = 0
        Me.sfMarco.FieldName = "Marco"
        Me.sfMarco.FieldUp = 0
        resources.ApplyResources(Me.sfMarco, "sfMarco")
        Me.sfMarco.Name = "sfMarco"
        '
        'sfTitulo
        '
        Me.sfTitulo.BackColor = System.Drawing.Color.White
        Me.sfTitulo.FieldCut = False
        Me.sfTitulo.FieldID = "7"
        Me.sfTitulo.FieldLeft = 0
        Me.sfTitulo.FieldLen = 0
        Me.sfTitulo.FieldName = "Titulo"
        Me.sfTitulo.FieldUp = 0
        resources.ApplyResources(Me.sfTitulo, "sfTitulo")
        Me.sfTitulo.Name = "sfTitulo"
        '
        'sfFuente
        '
        Me.sfFuente.BackColor = System.Drawing.Color.White
        Me.sfFuente.FieldCut = False
        Me.sfFuente.FieldID = "6"
        Me.sfFuente.FieldLeft = 0
        Me.sfFuente.FieldLen = 0
        Me.sfFuente.FieldName = "Fuente"
        Me.sfFuente.FieldUp = 0
        resources.ApplyResources(Me.sfFuente, "sfFuente")
        Me.sfFuente.Name = "sfFuente"
        '
        'sfAyudante
        '
        Me.sfAyudante.BackColor = System.Drawing.Color.White
        Me.sfAyudante.FieldCut = True
        Me.sfAyudante.FieldID = "5"
        Me.sfAyudante.FieldLeft = 0
        Me.sfAyudante.FieldLen = 0
        Me.sfAyudante.FieldName = "Ayudante"
        Me.sfAyudante.FieldUp = 0
        resources.ApplyResources(Me.sfAyudante, "sfAyudante")
        Me.sfAyudante.Name = "sfAyudante"
        '
        'sfEstudiante
        '
        Me.sfEstudiante.BackColor = System.Drawing.Color.White
        Me.sfEstudiante.FieldCut = True
        Me.sfEstudiante.FieldID = "4"
        Me.sfEstudiante.FieldLeft = 0
        Me.sfEstudiante.FieldLen = 0
        Me.sfEstudiante.FieldName = "Estudiante"
        Me.sfEstudiante.FieldUp = 0
        resources.ApplyResources(Me.sfEstudiante, "sfEstudiante")
        Me.sfEstudiante.Name = "sfEstudiante"
        '
        'sfSalaMas
        '
        Me.sfSalaMas.BackColor = System.Drawing.Color.White
        Me.sfSalaMas.FieldCut = True
        Me.sfSalaMas.FieldID = "3"
        Me.sfSalaMas.FieldLeft = 0
        Me.sfSalaMas.FieldLen = 0
        Me.sfSalaMas.FieldName = "Sala+"
        Me.sfSalaMas.FieldUp = 0
        resources.ApplyResources(Me.sfSalaMas, "sfSalaMas")
        Me.sfSalaMas.Name = "sfSalaMas"
        '
        'sfSala3
        '
        Me.sfSala3.BackColor = System.Drawing.Color.White
        Me.sfSala3.FieldCut = True
        Me.sfSala3.FieldID = "3"
        Me.sfSala3.FieldLeft = 0
        Me.sfSala3.FieldLen = 0
        Me.sfSala3.FieldName = "Sala3"
        Me.sfSala3.FieldUp = 0
        resources.ApplyResources(Me.sfSala3, "sfSala3")
        Me.sfSala3.Name = "sfSala3"
        '
        'sfSala2
        '
        Me.sfSala2.BackColor = System.Drawing.Color.White
        Me.sfSala2.FieldCut = True
        Me.sfSala2.FieldID = "3"
        Me.sfSala2.FieldLeft = 0
        Me.sfSala2.FieldLen = 0
        Me.sfSala2.FieldName = "Sala2"
        Me.sfSala2.FieldUp = 0
        resources.ApplyResources(Me.sfSala2, "sfSala2")
        Me.sfSala2.Name = "sfSala2"
        '
        'sfSala1
        '
        Me.sfSala1.BackColor = System.Drawing.Color.White
        Me.sfSala1.FieldCut = True
        Me.sfSala1.FieldID = "3"
        Me.sfSala1.FieldLeft = 0
        Me.sfSala1.FieldLen = 0
        Me.sfSala1.FieldName = "Sala1"
        Me.sfSala1.FieldUp = 0
        resources.ApplyResources(Me.sfSala1, "sfSala1")
        Me.sfSala1.Name = "sfSala1"
        '
        'sfAsignacion
        '
        Me.sfAsignacion.BackColor = System.Drawing.Color.White
        Me.sfAsignacion.FieldCut = True
        Me.sfAsignacion.FieldID = "2"
        Me.sfAsignacion.FieldLeft = 0
        Me.sfAsignacion.FieldLen = 0
        Me.sfAsignacion.FieldName = "Asignacion"
        Me.sfAsignacion.FieldUp = 0
        resources.ApplyResources(Me.sfAsignacion, "sfAsignacion")
        Me.sfAsignacion.Name = "sfAsignacion"
        '
        'sfFecha
        '
        Me.sfFecha.BackColor = System.Drawing.Color.White
        Me.sfFecha.FieldCut = True
        Me.sfFecha.FieldID = "1"
        Me.sfFecha.FieldLeft = 0
        Me.sfFecha.FieldLen = 0
        Me.sfFecha.FieldName = "Fecha"
        Me.sfFecha.FieldUp = 0
        resources.ApplyResources(Me.sfFecha, "sfFecha")
        Me.sfFecha.Name = "sfFecha"
        '
        'btBorrar
        '
        resources.ApplyResources(Me.btBorrar, "btBorrar")
        Me.btBorrar.Name = "btBorrar"
        Me.ToolTip1.SetToolTip(Me.btBorrar, resources.GetString("btBorrar.ToolTip"))
        '
        'frmSheets
        '
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.btCerrar
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.gbNormal)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmSheets"
        Me.ShowIcon = False
        Me.gbNormal.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.DormevanPanel1.ResumeLayout(False)
        Me.DormevanPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
