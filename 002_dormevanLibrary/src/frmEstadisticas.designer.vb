<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEstadisticas
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEstadisticas))
        Me.gbNormal = New System.Windows.Forms.GroupBox()
        Me.btPrintList = New System.Windows.Forms.Button()
        Me.btEstadistica = New System.Windows.Forms.Button()
        Me.btCerrar = New System.Windows.Forms.Button()
        Me.paNormal = New melteLix.dormevanPanel()
        Me.nudAnnoActual = New melteLix.dormevanNumericUpDown()
        Me.nudMesActual = New melteLix.dormevanNumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.nudMeses = New melteLix.dormevanNumericUpDown()
        Me.lvDatos = New melteLix.dormevanListView()
        Me.Detalle = New System.Windows.Forms.ColumnHeader()
        Me.Valor = New System.Windows.Forms.ColumnHeader()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbNormal.SuspendLayout()
        Me.paNormal.SuspendLayout()
        CType(Me.nudAnnoActual, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMesActual, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMeses, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbNormal
        '
        resources.ApplyResources(Me.gbNormal, "gbNormal")
        Me.gbNormal.Controls.Add(Me.btPrintList)
        Me.gbNormal.Controls.Add(Me.btEstadistica)
        Me.gbNormal.Controls.Add(Me.btCerrar)
        Me.gbNormal.Name = "gbNormal"
        Me.gbNormal.TabStop = False
        '
        'btPrintList
        '
        Me.btPrintList.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btPrintList, "btPrintList")
        Me.btPrintList.Name = "btPrintList"
        Me.ToolTip1.SetToolTip(Me.btPrintList, resources.GetString("btPrintList.ToolTip"))
        '
        'btEstadistica
        '
        resources.ApplyResources(Me.btEstadistica, "btEstadistica")
        Me.btEstadistica.Name = "btEstadistica"
        Me.ToolTip1.SetToolTip(Me.btEstadistica, resources.GetString("btEstadistica.ToolTip"))
        '
        'btCerrar
        '
        resources.ApplyResources(Me.btCerrar, "btCerrar")
        Me.btCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btCerrar.Name = "btCerrar"
        Me.ToolTip1.SetToolTip(Me.btCerrar, resources.GetString("btCerrar.ToolTip"))
        '
        'paNormal
        '
        resources.ApplyResources(Me.paNormal, "paNormal")
        Me.paNormal.BackColor = System.Drawing.Color.Gray
        Me.paNormal.BackColor2 = System.Drawing.SystemColors.Control
        Me.paNormal.BorderColor = System.Drawing.Color.Black
        Me.paNormal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paNormal.Controls.Add(Me.nudAnnoActual)
        Me.paNormal.Controls.Add(Me.nudMesActual)
        Me.paNormal.Controls.Add(Me.Label7)
        Me.paNormal.Controls.Add(Me.Label8)
        Me.paNormal.Controls.Add(Me.nudMeses)
        Me.paNormal.Controls.Add(Me.lvDatos)
        Me.paNormal.Controls.Add(Me.Label1)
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
        Me.ToolTip1.SetToolTip(Me.nudMesActual, resources.GetString("nudMesActual.ToolTip"))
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
        Me.ToolTip1.SetToolTip(Me.nudMeses, resources.GetString("nudMeses.ToolTip"))
        Me.nudMeses.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'lvDatos
        '
        Me.lvDatos.AlterRowColor = System.Drawing.Color.Silver
        Me.lvDatos.AlterRowColors = False
        resources.ApplyResources(Me.lvDatos, "lvDatos")
        Me.lvDatos.BorderColor = System.Drawing.Color.Silver
        Me.lvDatos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvDatos.ColorSelected = True
        Me.lvDatos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Detalle, Me.Valor})
        Me.lvDatos.FullRowSelect = True
        Me.lvDatos.GridLines = True
        Me.lvDatos.Name = "lvDatos"
        Me.lvDatos.SelectedColor = System.Drawing.Color.LightSteelBlue
        Me.lvDatos.SortInColumnClick = True
        Me.lvDatos.UseCompatibleStateImageBehavior = False
        Me.lvDatos.View = System.Windows.Forms.View.Details
        '
        'Detalle
        '
        resources.ApplyResources(Me.Detalle, "Detalle")
        '
        'Valor
        '
        resources.ApplyResources(Me.Valor, "Valor")
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        Me.ToolTip1.SetToolTip(Me.Label1, resources.GetString("Label1.ToolTip"))
        '
        'frmEstadisticas
        '
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.btCerrar
        Me.Controls.Add(Me.paNormal)
        Me.Controls.Add(Me.gbNormal)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEstadisticas"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.gbNormal.ResumeLayout(False)
        Me.paNormal.ResumeLayout(False)
        CType(Me.nudAnnoActual, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMesActual, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMeses, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gbNormal As System.Windows.Forms.GroupBox
    Friend WithEvents btCerrar As System.Windows.Forms.Button
    Friend WithEvents paNormal As melteLix.dormevanPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lvDatos As melteLix.dormevanListView
    Friend WithEvents Detalle As System.Windows.Forms.ColumnHeader
    Friend WithEvents Valor As System.Windows.Forms.ColumnHeader
    Friend WithEvents btEstadistica As System.Windows.Forms.Button
    Friend WithEvents nudMeses As melteLix.dormevanNumericUpDown
    Friend WithEvents nudAnnoActual As melteLix.dormevanNumericUpDown
    Friend WithEvents nudMesActual As melteLix.dormevanNumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btPrintList As System.Windows.Forms.Button
End Class
