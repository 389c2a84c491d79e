<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMantCateg
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Private components As System.ComponentModel.IContainer
    Friend WithEvents lvLista As melteLix.dormevanListView
    Friend WithEvents ID As System.Windows.Forms.ColumnHeader
    Friend WithEvents Nombre As System.Windows.Forms.ColumnHeader
    Friend WithEvents Detalle As System.Windows.Forms.ColumnHeader
    Friend WithEvents btGuardar As System.Windows.Forms.Button
    Friend WithEvents btModificar As System.Windows.Forms.Button
    Friend WithEvents btAgregar As System.Windows.Forms.Button
    Friend WithEvents btBorrar As System.Windows.Forms.Button
    Friend WithEvents btCancelar As System.Windows.Forms.Button
    Friend WithEvents btCerrar As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents paNormal As melteLix.dormevanPanel
    Friend WithEvents gbNormal As System.Windows.Forms.GroupBox
    Friend WithEvents paValues As melteLix.dormevanPanel
    Friend WithEvents txtID As melteLix.dormevanTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btNoModificar As System.Windows.Forms.Button
    Friend WithEvents btSiModificar As System.Windows.Forms.Button
    Friend WithEvents txtDetalle As melteLix.dormevanTextBox
    Friend WithEvents txtNombre As melteLix.dormevanTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudMeses As melteLix.dormevanNumericUpDown
    Friend WithEvents Meses As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btBorrarD As System.Windows.Forms.Button
    Friend WithEvents btAgregarD As System.Windows.Forms.Button
    Friend WithEvents btModificarD As System.Windows.Forms.Button
    Friend WithEvents lvDetalle As melteLix.dormevanListView
    Friend WithEvents TipDisc As System.Windows.Forms.ColumnHeader
    Friend WithEvents paDetalle As melteLix.dormevanPanel
    Friend WithEvents lnkTipo As System.Windows.Forms.LinkLabel
    Friend WithEvents txtTipDisc As melteLix.dormevanTextBox
    Friend WithEvents btNoModificarD As System.Windows.Forms.Button
    Friend WithEvents btSiModificarD As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMantCateg))
        Me.paNormal = New melteLix.dormevanPanel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btBorrarD = New System.Windows.Forms.Button()
        Me.btAgregarD = New System.Windows.Forms.Button()
        Me.btModificarD = New System.Windows.Forms.Button()
        Me.lvDetalle = New melteLix.dormevanListView()
        Me.TipDisc = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvLista = New melteLix.dormevanListView()
        Me.ID = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Nombre = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Detalle = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Meses = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.gbNormal = New System.Windows.Forms.GroupBox()
        Me.btCerrar = New System.Windows.Forms.Button()
        Me.btCancelar = New System.Windows.Forms.Button()
        Me.btBorrar = New System.Windows.Forms.Button()
        Me.btAgregar = New System.Windows.Forms.Button()
        Me.btModificar = New System.Windows.Forms.Button()
        Me.btGuardar = New System.Windows.Forms.Button()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btNoModificar = New System.Windows.Forms.Button()
        Me.btSiModificar = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btNoModificarD = New System.Windows.Forms.Button()
        Me.btSiModificarD = New System.Windows.Forms.Button()
        Me.paValues = New melteLix.dormevanPanel()
        Me.nudMeses = New melteLix.dormevanNumericUpDown()
        Me.txtDetalle = New melteLix.dormevanTextBox()
        Me.txtNombre = New melteLix.dormevanTextBox()
        Me.txtID = New melteLix.dormevanTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.paDetalle = New melteLix.dormevanPanel()
        Me.lnkTipo = New System.Windows.Forms.LinkLabel()
        Me.txtTipDisc = New melteLix.dormevanTextBox()
        Me.paNormal.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.gbNormal.SuspendLayout()
        Me.paValues.SuspendLayout()
        CType(Me.nudMeses, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.paDetalle.SuspendLayout()
        Me.SuspendLayout()
        '
        'paNormal
        '
        resources.ApplyResources(Me.paNormal, "paNormal")
        Me.paNormal.BackColor = System.Drawing.Color.Gray
        Me.paNormal.BackColor2 = System.Drawing.SystemColors.Control
        Me.paNormal.BorderColor = System.Drawing.Color.Black
        Me.paNormal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paNormal.Controls.Add(Me.GroupBox1)
        Me.paNormal.Controls.Add(Me.lvDetalle)
        Me.paNormal.Controls.Add(Me.lvLista)
        Me.paNormal.CurveMode = melteLix.CornerCurveMode.All
        Me.paNormal.GradientMode = melteLix.LinearGradientMode.Vertical
        Me.paNormal.Name = "paNormal"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.btBorrarD)
        Me.GroupBox1.Controls.Add(Me.btAgregarD)
        Me.GroupBox1.Controls.Add(Me.btModificarD)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'btBorrarD
        '
        resources.ApplyResources(Me.btBorrarD, "btBorrarD")
        Me.btBorrarD.Name = "btBorrarD"
        Me.ToolTip.SetToolTip(Me.btBorrarD, resources.GetString("btBorrarD.ToolTip"))
        '
        'btAgregarD
        '
        resources.ApplyResources(Me.btAgregarD, "btAgregarD")
        Me.btAgregarD.Name = "btAgregarD"
        Me.ToolTip.SetToolTip(Me.btAgregarD, resources.GetString("btAgregarD.ToolTip"))
        '
        'btModificarD
        '
        resources.ApplyResources(Me.btModificarD, "btModificarD")
        Me.btModificarD.Name = "btModificarD"
        Me.ToolTip.SetToolTip(Me.btModificarD, resources.GetString("btModificarD.ToolTip"))
        '
        'lvDetalle
        '
        Me.lvDetalle.AlterRowColor = System.Drawing.Color.Silver
        Me.lvDetalle.AlterRowColors = False
        resources.ApplyResources(Me.lvDetalle, "lvDetalle")
        Me.lvDetalle.BorderColor = System.Drawing.Color.Silver
        Me.lvDetalle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvDetalle.ColorSelected = True
        Me.lvDetalle.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.TipDisc})
        Me.lvDetalle.FullRowSelect = True
        Me.lvDetalle.GridLines = True
        Me.lvDetalle.HideSelection = False
        Me.lvDetalle.Name = "lvDetalle"
        Me.lvDetalle.SelectedColor = System.Drawing.Color.LightSteelBlue
        Me.lvDetalle.SortInColumnClick = True
        Me.lvDetalle.UseCompatibleStateImageBehavior = False
        Me.lvDetalle.View = System.Windows.Forms.View.Details
        '
        'TipDisc
        '
        resources.ApplyResources(Me.TipDisc, "TipDisc")
        '
        'lvLista
        '
        Me.lvLista.AlterRowColor = System.Drawing.Color.Silver
        Me.lvLista.AlterRowColors = False
        resources.ApplyResources(Me.lvLista, "lvLista")
        Me.lvLista.BorderColor = System.Drawing.Color.Silver
        Me.lvLista.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvLista.ColorSelected = True
        Me.lvLista.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ID, Me.Nombre, Me.Detalle, Me.Meses})
        Me.lvLista.FullRowSelect = True
        Me.lvLista.GridLines = True
        Me.lvLista.HideSelection = False
        Me.lvLista.Name = "lvLista"
        Me.lvLista.SelectedColor = System.Drawing.Color.LightSteelBlue
        Me.lvLista.SortInColumnClick = True
        Me.lvLista.UseCompatibleStateImageBehavior = False
        Me.lvLista.View = System.Windows.Forms.View.Details
        '
        'ID
        '
        resources.ApplyResources(Me.ID, "ID")
        '
        'Nombre
        '
        resources.ApplyResources(Me.Nombre, "Nombre")
        '
        'Detalle
        '
        resources.ApplyResources(Me.Detalle, "Detalle")
        '
        'Meses
        '
        resources.ApplyResources(Me.Meses, "Meses")
        '
        'gbNormal
        '
        resources.ApplyResources(Me.gbNormal, "gbNormal")
        Me.gbNormal.Controls.Add(Me.btCerrar)
        Me.gbNormal.Controls.Add(Me.btCancelar)
        Me.gbNormal.Controls.Add(Me.btBorrar)
        Me.gbNormal.Controls.Add(Me.btAgregar)
        Me.gbNormal.Controls.Add(Me.btModificar)
        Me.gbNormal.Controls.Add(Me.btGuardar)
        Me.gbNormal.Name = "gbNormal"
        Me.gbNormal.TabStop = False
        '
        'btCerrar
        '
        resources.ApplyResources(Me.btCerrar, "btCerrar")
        Me.btCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btCerrar.Name = "btCerrar"
        Me.ToolTip.SetToolTip(Me.btCerrar, resources.GetString("btCerrar.ToolTip"))
        '
        'btCancelar
        '
        resources.ApplyResources(Me.btCancelar, "btCancelar")
        Me.btCancelar.Name = "btCancelar"
        Me.ToolTip.SetToolTip(Me.btCancelar, resources.GetString("btCancelar.ToolTip"))
        '
        'btBorrar
        '
        resources.ApplyResources(Me.btBorrar, "btBorrar")
        Me.btBorrar.Name = "btBorrar"
        Me.ToolTip.SetToolTip(Me.btBorrar, resources.GetString("btBorrar.ToolTip"))
        '
        'btAgregar
        '
        resources.ApplyResources(Me.btAgregar, "btAgregar")
        Me.btAgregar.Name = "btAgregar"
        Me.ToolTip.SetToolTip(Me.btAgregar, resources.GetString("btAgregar.ToolTip"))
        '
        'btModificar
        '
        resources.ApplyResources(Me.btModificar, "btModificar")
        Me.btModificar.Name = "btModificar"
        Me.ToolTip.SetToolTip(Me.btModificar, resources.GetString("btModificar.ToolTip"))
        '
        'btGuardar
        '
        resources.ApplyResources(Me.btGuardar, "btGuardar")
        Me.btGuardar.Name = "btGuardar"
        Me.ToolTip.SetToolTip(Me.btGuardar, resources.GetString("btGuardar.ToolTip"))
        '
        'btNoModificar
        '
        resources.ApplyResources(Me.btNoModificar, "btNoModificar")
        Me.btNoModificar.Name = "btNoModificar"
        Me.ToolTip.SetToolTip(Me.btNoModificar, resources.GetString("btNoModificar.ToolTip"))
        '
        'btSiModificar
        '
        resources.ApplyResources(Me.btSiModificar, "btSiModificar")
        Me.btSiModificar.Name = "btSiModificar"
        Me.ToolTip.SetToolTip(Me.btSiModificar, resources.GetString("btSiModificar.ToolTip"))
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        Me.ToolTip.SetToolTip(Me.Label4, resources.GetString("Label4.ToolTip"))
        '
        'btNoModificarD
        '
        resources.ApplyResources(Me.btNoModificarD, "btNoModificarD")
        Me.btNoModificarD.Name = "btNoModificarD"
        Me.ToolTip.SetToolTip(Me.btNoModificarD, resources.GetString("btNoModificarD.ToolTip"))
        '
        'btSiModificarD
        '
        resources.ApplyResources(Me.btSiModificarD, "btSiModificarD")
        Me.btSiModificarD.Name = "btSiModificarD"
        Me.ToolTip.SetToolTip(Me.btSiModificarD, resources.GetString("btSiModificarD.ToolTip"))
        '
        'paValues
        '
        Me.paValues.BackColor = System.Drawing.Color.Gray
        Me.paValues.BackColor2 = System.Drawing.SystemColors.Control
        Me.paValues.BorderColor = System.Drawing.Color.Black
        Me.paValues.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paValues.Controls.Add(Me.nudMeses)
        Me.paValues.Controls.Add(Me.Label4)
        Me.paValues.Controls.Add(Me.btNoModificar)
        Me.paValues.Controls.Add(Me.btSiModificar)
        Me.paValues.Controls.Add(Me.txtDetalle)
        Me.paValues.Controls.Add(Me.txtNombre)
        Me.paValues.Controls.Add(Me.txtID)
        Me.paValues.Controls.Add(Me.Label3)
        Me.paValues.Controls.Add(Me.Label2)
        Me.paValues.Controls.Add(Me.Label1)
        Me.paValues.CurveMode = melteLix.CornerCurveMode.All
        Me.paValues.GradientMode = melteLix.LinearGradientMode.Vertical
        resources.ApplyResources(Me.paValues, "paValues")
        Me.paValues.Name = "paValues"
        '
        'nudMeses
        '
        Me.nudMeses.BorderColor = System.Drawing.Color.LightGray
        Me.nudMeses.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudMeses.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.nudMeses, "nudMeses")
        Me.nudMeses.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.nudMeses.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudMeses.Name = "nudMeses"
        Me.nudMeses.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtDetalle
        '
        Me.txtDetalle.BorderColor = System.Drawing.Color.LightGray
        Me.txtDetalle.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.txtDetalle, "txtDetalle")
        Me.txtDetalle.Name = "txtDetalle"
        '
        'txtNombre
        '
        Me.txtNombre.BorderColor = System.Drawing.Color.LightGray
        Me.txtNombre.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.txtNombre, "txtNombre")
        Me.txtNombre.Name = "txtNombre"
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.Color.White
        Me.txtID.BorderColor = System.Drawing.Color.LightGray
        Me.txtID.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.txtID, "txtID")
        Me.txtID.Name = "txtID"
        Me.txtID.ReadOnly = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'paDetalle
        '
        resources.ApplyResources(Me.paDetalle, "paDetalle")
        Me.paDetalle.BackColor = System.Drawing.Color.Gray
        Me.paDetalle.BackColor2 = System.Drawing.SystemColors.Control
        Me.paDetalle.BorderColor = System.Drawing.Color.Black
        Me.paDetalle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paDetalle.Controls.Add(Me.lnkTipo)
        Me.paDetalle.Controls.Add(Me.txtTipDisc)
        Me.paDetalle.Controls.Add(Me.btNoModificarD)
        Me.paDetalle.Controls.Add(Me.btSiModificarD)
        Me.paDetalle.CurveMode = melteLix.CornerCurveMode.All
        Me.paDetalle.GradientMode = melteLix.LinearGradientMode.Vertical
        Me.paDetalle.Name = "paDetalle"
        '
        'lnkTipo
        '
        Me.lnkTipo.LinkColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.lnkTipo, "lnkTipo")
        Me.lnkTipo.Name = "lnkTipo"
        Me.lnkTipo.TabStop = True
        Me.lnkTipo.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'txtTipDisc
        '
        Me.txtTipDisc.BorderColor = System.Drawing.Color.LightGray
        Me.txtTipDisc.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.txtTipDisc, "txtTipDisc")
        Me.txtTipDisc.Name = "txtTipDisc"
        Me.txtTipDisc.ReadOnly = True
        '
        'frmMantCateg
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.btCerrar
        Me.Controls.Add(Me.paDetalle)
        Me.Controls.Add(Me.paValues)
        Me.Controls.Add(Me.gbNormal)
        Me.Controls.Add(Me.paNormal)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmMantCateg"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.paNormal.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.gbNormal.ResumeLayout(False)
        Me.paValues.ResumeLayout(False)
        Me.paValues.PerformLayout()
        CType(Me.nudMeses, System.ComponentModel.ISupportInitialize).EndInit()
        Me.paDetalle.ResumeLayout(False)
        Me.paDetalle.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
