<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBorrarMes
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
    Friend WithEvents btCerrar As System.Windows.Forms.Button
    Friend WithEvents btCancelar As System.Windows.Forms.Button
    Friend WithEvents btGuardar As System.Windows.Forms.Button
    Friend WithEvents paNormal As melteLix.dormevanPanel
    Friend WithEvents btRun As System.Windows.Forms.Button
    Friend WithEvents nudAnnoActual As melteLix.dormevanNumericUpDown
    Friend WithEvents nudMesActual As melteLix.dormevanNumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lvDatos As melteLix.dormevanListView
    Friend WithEvents Detalle As System.Windows.Forms.ColumnHeader
    Friend WithEvents Valor As System.Windows.Forms.ColumnHeader
    Friend WithEvents btEstadistica As System.Windows.Forms.Button

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBorrarMes))
        Me.gbNormal = New System.Windows.Forms.GroupBox
        Me.btEstadistica = New System.Windows.Forms.Button
        Me.btRun = New System.Windows.Forms.Button
        Me.btCerrar = New System.Windows.Forms.Button
        Me.btCancelar = New System.Windows.Forms.Button
        Me.btGuardar = New System.Windows.Forms.Button
        Me.paNormal = New melteLix.dormevanPanel
        Me.lvDatos = New melteLix.dormevanListView
        Me.Detalle = New System.Windows.Forms.ColumnHeader
        Me.Valor = New System.Windows.Forms.ColumnHeader
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.nudAnnoActual = New melteLix.dormevanNumericUpDown
        Me.nudMesActual = New melteLix.dormevanNumericUpDown
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbNormal.SuspendLayout()
        Me.paNormal.SuspendLayout()
        CType(Me.nudAnnoActual, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMesActual, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbNormal
        '
        Me.gbNormal.Controls.Add(Me.btEstadistica)
        Me.gbNormal.Controls.Add(Me.btRun)
        Me.gbNormal.Controls.Add(Me.btCerrar)
        Me.gbNormal.Controls.Add(Me.btCancelar)
        Me.gbNormal.Controls.Add(Me.btGuardar)
        resources.ApplyResources(Me.gbNormal, "gbNormal")
        Me.gbNormal.Name = "gbNormal"
        Me.gbNormal.TabStop = False
        '
        'btEstadistica
        '
        resources.ApplyResources(Me.btEstadistica, "btEstadistica")
        Me.btEstadistica.Name = "btEstadistica"
        Me.ToolTip1.SetToolTip(Me.btEstadistica, resources.GetString("btEstadistica.ToolTip"))
        '
        'btRun
        '
        resources.ApplyResources(Me.btRun, "btRun")
        Me.btRun.Name = "btRun"
        Me.ToolTip1.SetToolTip(Me.btRun, resources.GetString("btRun.ToolTip"))
        '
        'btCerrar
        '
        Me.btCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btCerrar, "btCerrar")
        Me.btCerrar.Name = "btCerrar"
        Me.ToolTip1.SetToolTip(Me.btCerrar, resources.GetString("btCerrar.ToolTip"))
        '
        'btCancelar
        '
        resources.ApplyResources(Me.btCancelar, "btCancelar")
        Me.btCancelar.Name = "btCancelar"
        Me.ToolTip1.SetToolTip(Me.btCancelar, resources.GetString("btCancelar.ToolTip"))
        '
        'btGuardar
        '
        resources.ApplyResources(Me.btGuardar, "btGuardar")
        Me.btGuardar.Name = "btGuardar"
        Me.ToolTip1.SetToolTip(Me.btGuardar, resources.GetString("btGuardar.ToolTip"))
        '
        'paNormal
        '
        Me.paNormal.BackColor = System.Drawing.Color.Gray
        Me.paNormal.BackColor2 = System.Drawing.SystemColors.Control
        Me.paNormal.BorderColor = System.Drawing.Color.Black
        Me.paNormal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paNormal.Controls.Add(Me.lvDatos)
        Me.paNormal.Controls.Add(Me.Label2)
        Me.paNormal.Controls.Add(Me.Label1)
        Me.paNormal.Controls.Add(Me.nudAnnoActual)
        Me.paNormal.Controls.Add(Me.nudMesActual)
        Me.paNormal.CurveMode = melteLix.CornerCurveMode.All
        Me.paNormal.GradientMode = melteLix.LinearGradientMode.Vertical
        resources.ApplyResources(Me.paNormal, "paNormal")
        Me.paNormal.Name = "paNormal"
        '
        'lvDatos
        '
        Me.lvDatos.AlterRowColor = System.Drawing.Color.Silver
        Me.lvDatos.AlterRowColors = False
        Me.lvDatos.BorderColor = System.Drawing.Color.Silver
        Me.lvDatos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvDatos.ColorSelected = True
        Me.lvDatos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Detalle, Me.Valor})
        Me.lvDatos.FullRowSelect = True
        Me.lvDatos.GridLines = True
        resources.ApplyResources(Me.lvDatos, "lvDatos")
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
        'frmBorrarMes
        '
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.btCerrar
        Me.Controls.Add(Me.paNormal)
        Me.Controls.Add(Me.gbNormal)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBorrarMes"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TopMost = True
        Me.gbNormal.ResumeLayout(False)
        Me.paNormal.ResumeLayout(False)
        CType(Me.nudAnnoActual, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMesActual, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
