<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAOControl
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAOControl))
        Me.paNormal = New melteLix.dormevanPanel
        Me.nudAnnoActual = New melteLix.dormevanNumericUpDown
        Me.nudMesActual = New melteLix.dormevanNumericUpDown
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.nudMeses = New melteLix.dormevanNumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.lvLista = New melteLix.dormevanListView
        Me.ID = New System.Windows.Forms.ColumnHeader
        Me.Lectura = New System.Windows.Forms.ColumnHeader
        Me.Demostración = New System.Windows.Forms.ColumnHeader
        Me.Discurso = New System.Windows.Forms.ColumnHeader
        Me.Nombre = New System.Windows.Forms.ColumnHeader
        Me.Cantidad = New System.Windows.Forms.ColumnHeader
        Me.CantNO = New System.Windows.Forms.ColumnHeader
        Me.UltFecha = New System.Windows.Forms.ColumnHeader
        Me.gbNormal = New System.Windows.Forms.GroupBox
        Me.btBuscar = New System.Windows.Forms.Button
        Me.btPrintList = New System.Windows.Forms.Button
        Me.btCerrar = New System.Windows.Forms.Button
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.paNormal.SuspendLayout()
        CType(Me.nudAnnoActual, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMesActual, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMeses, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbNormal.SuspendLayout()
        Me.SuspendLayout()
        '
        'paNormal
        '
        resources.ApplyResources(Me.paNormal, "paNormal")
        Me.paNormal.BackColor = System.Drawing.Color.Gray
        Me.paNormal.BackColor2 = System.Drawing.SystemColors.Control
        Me.paNormal.BorderColor = System.Drawing.Color.Gray
        Me.paNormal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paNormal.Controls.Add(Me.nudAnnoActual)
        Me.paNormal.Controls.Add(Me.nudMesActual)
        Me.paNormal.Controls.Add(Me.Label7)
        Me.paNormal.Controls.Add(Me.Label8)
        Me.paNormal.Controls.Add(Me.nudMeses)
        Me.paNormal.Controls.Add(Me.Label3)
        Me.paNormal.Controls.Add(Me.lvLista)
        Me.paNormal.CurveMode = melteLix.CornerCurveMode.None
        Me.paNormal.GradientMode = melteLix.LinearGradientMode.Horizontal
        Me.paNormal.Name = "paNormal"
        '
        'nudAnnoActual
        '
        Me.nudAnnoActual.BorderColor = System.Drawing.Color.LightGray
        Me.nudAnnoActual.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudAnnoActual.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.nudAnnoActual, "nudAnnoActual")
        Me.nudAnnoActual.Maximum = New Decimal(New Integer() {2100, 0, 0, 0})
        Me.nudAnnoActual.Minimum = New Decimal(New Integer() {1984, 0, 0, 0})
        Me.nudAnnoActual.Name = "nudAnnoActual"
        Me.nudAnnoActual.Value = New Decimal(New Integer() {1984, 0, 0, 0})
        '
        'nudMesActual
        '
        Me.nudMesActual.BorderColor = System.Drawing.Color.LightGray
        Me.nudMesActual.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudMesActual.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.nudMesActual, "nudMesActual")
        Me.nudMesActual.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.nudMesActual.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudMesActual.Name = "nudMesActual"
        Me.nudMesActual.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'nudMeses
        '
        Me.nudMeses.BorderColor = System.Drawing.Color.LightGray
        Me.nudMeses.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudMeses.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.nudMeses, "nudMeses")
        Me.nudMeses.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.nudMeses.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudMeses.Name = "nudMeses"
        Me.nudMeses.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        Me.ToolTip1.SetToolTip(Me.Label3, resources.GetString("Label3.ToolTip"))
        '
        'lvLista
        '
        Me.lvLista.AlterRowColor = System.Drawing.Color.Silver
        Me.lvLista.AlterRowColors = False
        resources.ApplyResources(Me.lvLista, "lvLista")
        Me.lvLista.BorderColor = System.Drawing.Color.Silver
        Me.lvLista.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvLista.ColorSelected = True
        Me.lvLista.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ID, Me.Lectura, Me.Demostración, Me.Discurso, Me.Nombre, Me.Cantidad, Me.CantNO, Me.UltFecha})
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
        'Lectura
        '
        resources.ApplyResources(Me.Lectura, "Lectura")
        '
        'Demostración
        '
        resources.ApplyResources(Me.Demostración, "Demostración")
        '
        'Discurso
        '
        resources.ApplyResources(Me.Discurso, "Discurso")
        '
        'Nombre
        '
        resources.ApplyResources(Me.Nombre, "Nombre")
        '
        'Cantidad
        '
        resources.ApplyResources(Me.Cantidad, "Cantidad")
        '
        'CantNO
        '
        resources.ApplyResources(Me.CantNO, "CantNO")
        '
        'UltFecha
        '
        resources.ApplyResources(Me.UltFecha, "UltFecha")
        '
        'gbNormal
        '
        resources.ApplyResources(Me.gbNormal, "gbNormal")
        Me.gbNormal.Controls.Add(Me.btBuscar)
        Me.gbNormal.Controls.Add(Me.btPrintList)
        Me.gbNormal.Controls.Add(Me.btCerrar)
        Me.gbNormal.Name = "gbNormal"
        Me.gbNormal.TabStop = False
        '
        'btBuscar
        '
        Me.btBuscar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btBuscar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btBuscar, "btBuscar")
        Me.btBuscar.Name = "btBuscar"
        Me.ToolTip.SetToolTip(Me.btBuscar, resources.GetString("btBuscar.ToolTip"))
        '
        'btPrintList
        '
        Me.btPrintList.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btPrintList.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btPrintList, "btPrintList")
        Me.btPrintList.Name = "btPrintList"
        Me.ToolTip.SetToolTip(Me.btPrintList, resources.GetString("btPrintList.ToolTip"))
        '
        'btCerrar
        '
        resources.ApplyResources(Me.btCerrar, "btCerrar")
        Me.btCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btCerrar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btCerrar.Name = "btCerrar"
        Me.ToolTip.SetToolTip(Me.btCerrar, resources.GetString("btCerrar.ToolTip"))
        '
        'frmAOControl
        '
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.btCerrar
        Me.Controls.Add(Me.gbNormal)
        Me.Controls.Add(Me.paNormal)
        Me.Name = "frmAOControl"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.paNormal.ResumeLayout(False)
        CType(Me.nudAnnoActual, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMesActual, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMeses, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbNormal.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lvLista As melteLix.dormevanListView
    Friend WithEvents ID As System.Windows.Forms.ColumnHeader
    Friend WithEvents btCerrar As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents paNormal As melteLix.dormevanPanel
    Friend WithEvents gbNormal As System.Windows.Forms.GroupBox
    Friend WithEvents Lectura As System.Windows.Forms.ColumnHeader
    Friend WithEvents Demostración As System.Windows.Forms.ColumnHeader
    Friend WithEvents Discurso As System.Windows.Forms.ColumnHeader
    Friend WithEvents Nombre As System.Windows.Forms.ColumnHeader
    Friend WithEvents btPrintList As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Cantidad As System.Windows.Forms.ColumnHeader
    Friend WithEvents UltFecha As System.Windows.Forms.ColumnHeader
    Friend WithEvents btBuscar As System.Windows.Forms.Button
    Friend WithEvents nudAnnoActual As melteLix.dormevanNumericUpDown
    Friend WithEvents nudMesActual As melteLix.dormevanNumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents nudMeses As melteLix.dormevanNumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CantNO As System.Windows.Forms.ColumnHeader
End Class
