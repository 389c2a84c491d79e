<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMantAsigEst
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lvLista As melteLix.dormevanListView
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents paNormal As melteLix.dormevanPanel
    Friend WithEvents paValues As melteLix.dormevanPanel
    Friend WithEvents btNoModificar As System.Windows.Forms.Button
    Friend WithEvents btSiModificar As System.Windows.Forms.Button

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMantAsigEst))
        Me.paNormal = New melteLix.dormevanPanel
        Me.lvLista = New melteLix.dormevanListView
        Me.Fecha = New System.Windows.Forms.ColumnHeader
        Me.Aspecto = New System.Windows.Forms.ColumnHeader
        Me.Asignacion = New System.Windows.Forms.ColumnHeader
        Me.Ayudante = New System.Windows.Forms.ColumnHeader
        Me.Sala = New System.Windows.Forms.ColumnHeader
        Me.Estado = New System.Windows.Forms.ColumnHeader
        Me.Comentario = New System.Windows.Forms.ColumnHeader
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btNoModificar = New System.Windows.Forms.Button
        Me.btSiModificar = New System.Windows.Forms.Button
        Me.btCerrar = New System.Windows.Forms.Button
        Me.btCancelar = New System.Windows.Forms.Button
        Me.btBorrar = New System.Windows.Forms.Button
        Me.btAgregar = New System.Windows.Forms.Button
        Me.btModificar = New System.Windows.Forms.Button
        Me.btGuardar = New System.Windows.Forms.Button
        Me.btPrintList = New System.Windows.Forms.Button
        Me.lnkAspecto = New System.Windows.Forms.LinkLabel
        Me.paValues = New melteLix.dormevanPanel
        Me.txtAspecto = New melteLix.dormevanTextBox
        Me.txtDetalle = New melteLix.dormevanTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lnkEstado = New System.Windows.Forms.LinkLabel
        Me.lnkAsignacion = New System.Windows.Forms.LinkLabel
        Me.Label3 = New System.Windows.Forms.Label
        Me.nudSala = New melteLix.dormevanNumericUpDown
        Me.ckAyudante = New melteLix.dormevanCheckBox
        Me.dtpFecha = New melteLix.dormevanDateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtEstado = New melteLix.dormevanTextBox
        Me.txtAsignacion = New melteLix.dormevanTextBox
        Me.txtEstudiante = New melteLix.dormevanTextBox
        Me.lnkEstudiante = New System.Windows.Forms.LinkLabel
        Me.gbNormal = New System.Windows.Forms.GroupBox
        Me.paNormal.SuspendLayout()
        Me.paValues.SuspendLayout()
        CType(Me.nudSala, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbNormal.SuspendLayout()
        Me.SuspendLayout()
        '
        'paNormal
        '
        Me.paNormal.BackColor = System.Drawing.Color.Gray
        Me.paNormal.BackColor2 = System.Drawing.SystemColors.Control
        Me.paNormal.BorderColor = System.Drawing.Color.Black
        Me.paNormal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paNormal.Controls.Add(Me.lvLista)
        Me.paNormal.CurveMode = melteLix.CornerCurveMode.OnlyTopLeft
        Me.paNormal.GradientMode = melteLix.LinearGradientMode.Vertical
        resources.ApplyResources(Me.paNormal, "paNormal")
        Me.paNormal.Name = "paNormal"
        '
        'lvLista
        '
        Me.lvLista.AlterRowColor = System.Drawing.Color.Silver
        Me.lvLista.AlterRowColors = False
        Me.lvLista.BorderColor = System.Drawing.Color.Empty
        Me.lvLista.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvLista.ColorSelected = True
        Me.lvLista.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Fecha, Me.Aspecto, Me.Asignacion, Me.Ayudante, Me.Sala, Me.Estado, Me.Comentario})
        Me.lvLista.FullRowSelect = True
        Me.lvLista.GridLines = True
        Me.lvLista.HideSelection = False
        Me.lvLista.HighlightColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.lvLista, "lvLista")
        Me.lvLista.Name = "lvLista"
        Me.lvLista.SelectedColor = System.Drawing.Color.LightSteelBlue
        Me.lvLista.SortInColumnClick = True
        Me.lvLista.UseCompatibleStateImageBehavior = False
        Me.lvLista.View = System.Windows.Forms.View.Details
        '
        'Fecha
        '
        resources.ApplyResources(Me.Fecha, "Fecha")
        '
        'Aspecto
        '
        resources.ApplyResources(Me.Aspecto, "Aspecto")
        '
        'Asignacion
        '
        resources.ApplyResources(Me.Asignacion, "Asignacion")
        '
        'Ayudante
        '
        resources.ApplyResources(Me.Ayudante, "Ayudante")
        '
        'Sala
        '
        resources.ApplyResources(Me.Sala, "Sala")
        '
        'Estado
        '
        resources.ApplyResources(Me.Estado, "Estado")
        '
        'Comentario
        '
        resources.ApplyResources(Me.Comentario, "Comentario")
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
        'btCerrar
        '
        Me.btCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btCerrar, "btCerrar")
        Me.btCerrar.Name = "btCerrar"
        Me.ToolTip.SetToolTip(Me.btCerrar, resources.GetString("btCerrar.ToolTip"))
        '
        'btCancelar
        '
        Me.btCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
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
        'btPrintList
        '
        Me.btPrintList.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btPrintList, "btPrintList")
        Me.btPrintList.Name = "btPrintList"
        Me.ToolTip.SetToolTip(Me.btPrintList, resources.GetString("btPrintList.ToolTip"))
        '
        'lnkAspecto
        '
        resources.ApplyResources(Me.lnkAspecto, "lnkAspecto")
        Me.lnkAspecto.LinkColor = System.Drawing.Color.Blue
        Me.lnkAspecto.Name = "lnkAspecto"
        Me.lnkAspecto.TabStop = True
        Me.ToolTip.SetToolTip(Me.lnkAspecto, resources.GetString("lnkAspecto.ToolTip"))
        Me.lnkAspecto.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'paValues
        '
        Me.paValues.BackColor = System.Drawing.Color.Gray
        Me.paValues.BackColor2 = System.Drawing.SystemColors.Control
        Me.paValues.BorderColor = System.Drawing.Color.Black
        Me.paValues.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paValues.Controls.Add(Me.lnkAspecto)
        Me.paValues.Controls.Add(Me.txtAspecto)
        Me.paValues.Controls.Add(Me.txtDetalle)
        Me.paValues.Controls.Add(Me.Label1)
        Me.paValues.Controls.Add(Me.lnkEstado)
        Me.paValues.Controls.Add(Me.lnkAsignacion)
        Me.paValues.Controls.Add(Me.Label3)
        Me.paValues.Controls.Add(Me.nudSala)
        Me.paValues.Controls.Add(Me.ckAyudante)
        Me.paValues.Controls.Add(Me.dtpFecha)
        Me.paValues.Controls.Add(Me.Label4)
        Me.paValues.Controls.Add(Me.btNoModificar)
        Me.paValues.Controls.Add(Me.btSiModificar)
        Me.paValues.Controls.Add(Me.txtEstado)
        Me.paValues.Controls.Add(Me.txtAsignacion)
        Me.paValues.CurveMode = melteLix.CornerCurveMode.OnlyTopLeft
        Me.paValues.GradientMode = melteLix.LinearGradientMode.Vertical
        resources.ApplyResources(Me.paValues, "paValues")
        Me.paValues.Name = "paValues"
        '
        'txtAspecto
        '
        Me.txtAspecto.BackColor = System.Drawing.Color.White
        Me.txtAspecto.BorderColor = System.Drawing.Color.LightGray
        Me.txtAspecto.ForeColor = System.Drawing.Color.Black
        Me.txtAspecto.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.txtAspecto, "txtAspecto")
        Me.txtAspecto.Name = "txtAspecto"
        Me.txtAspecto.ReadOnly = True
        '
        'txtDetalle
        '
        Me.txtDetalle.BorderColor = System.Drawing.Color.LightGray
        Me.txtDetalle.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.txtDetalle, "txtDetalle")
        Me.txtDetalle.Name = "txtDetalle"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'lnkEstado
        '
        resources.ApplyResources(Me.lnkEstado, "lnkEstado")
        Me.lnkEstado.Name = "lnkEstado"
        Me.lnkEstado.TabStop = True
        '
        'lnkAsignacion
        '
        resources.ApplyResources(Me.lnkAsignacion, "lnkAsignacion")
        Me.lnkAsignacion.Name = "lnkAsignacion"
        Me.lnkAsignacion.TabStop = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'nudSala
        '
        Me.nudSala.BorderColor = System.Drawing.Color.LightGray
        Me.nudSala.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudSala.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.nudSala, "nudSala")
        Me.nudSala.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudSala.Name = "nudSala"
        Me.nudSala.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ckAyudante
        '
        resources.ApplyResources(Me.ckAyudante, "ckAyudante")
        Me.ckAyudante.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckAyudante.Name = "ckAyudante"
        '
        'dtpFecha
        '
        Me.dtpFecha.BorderColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.dtpFecha, "dtpFecha")
        Me.dtpFecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFecha.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.dtpFecha.Name = "dtpFecha"
        Me.dtpFecha.Value = New Date(2012, 2, 4, 0, 0, 0, 0)
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'txtEstado
        '
        Me.txtEstado.BackColor = System.Drawing.Color.White
        Me.txtEstado.BorderColor = System.Drawing.Color.LightGray
        Me.txtEstado.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.txtEstado, "txtEstado")
        Me.txtEstado.Name = "txtEstado"
        Me.txtEstado.ReadOnly = True
        '
        'txtAsignacion
        '
        Me.txtAsignacion.BackColor = System.Drawing.Color.White
        Me.txtAsignacion.BorderColor = System.Drawing.Color.LightGray
        Me.txtAsignacion.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.txtAsignacion, "txtAsignacion")
        Me.txtAsignacion.Name = "txtAsignacion"
        Me.txtAsignacion.ReadOnly = True
        '
        'txtEstudiante
        '
        Me.txtEstudiante.BackColor = System.Drawing.Color.White
        Me.txtEstudiante.BorderColor = System.Drawing.Color.LightGray
        Me.txtEstudiante.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.txtEstudiante, "txtEstudiante")
        Me.txtEstudiante.Name = "txtEstudiante"
        Me.txtEstudiante.ReadOnly = True
        '
        'lnkEstudiante
        '
        resources.ApplyResources(Me.lnkEstudiante, "lnkEstudiante")
        Me.lnkEstudiante.Name = "lnkEstudiante"
        Me.lnkEstudiante.TabStop = True
        '
        'gbNormal
        '
        Me.gbNormal.Controls.Add(Me.btPrintList)
        Me.gbNormal.Controls.Add(Me.btCerrar)
        Me.gbNormal.Controls.Add(Me.btCancelar)
        Me.gbNormal.Controls.Add(Me.btBorrar)
        Me.gbNormal.Controls.Add(Me.btAgregar)
        Me.gbNormal.Controls.Add(Me.btModificar)
        Me.gbNormal.Controls.Add(Me.btGuardar)
        resources.ApplyResources(Me.gbNormal, "gbNormal")
        Me.gbNormal.Name = "gbNormal"
        Me.gbNormal.TabStop = False
        '
        'frmMantAsigEst
        '
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.btCerrar
        Me.Controls.Add(Me.gbNormal)
        Me.Controls.Add(Me.txtEstudiante)
        Me.Controls.Add(Me.lnkEstudiante)
        Me.Controls.Add(Me.paValues)
        Me.Controls.Add(Me.paNormal)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmMantAsigEst"
        Me.ShowInTaskbar = False
        Me.paNormal.ResumeLayout(False)
        Me.paValues.ResumeLayout(False)
        Me.paValues.PerformLayout()
        CType(Me.nudSala, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbNormal.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Asignacion As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtEstudiante As melteLix.dormevanTextBox
    Friend WithEvents lnkEstudiante As System.Windows.Forms.LinkLabel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ckAyudante As melteLix.dormevanCheckBox
    Friend WithEvents dtpFecha As melteLix.dormevanDateTimePicker
    Friend WithEvents txtAsignacion As melteLix.dormevanTextBox
    Friend WithEvents nudSala As melteLix.dormevanNumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lnkAsignacion As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkEstado As System.Windows.Forms.LinkLabel
    Friend WithEvents Fecha As System.Windows.Forms.ColumnHeader
    Friend WithEvents Sala As System.Windows.Forms.ColumnHeader
    Friend WithEvents Estado As System.Windows.Forms.ColumnHeader
    Friend WithEvents Ayudante As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtEstado As melteLix.dormevanTextBox
    Friend WithEvents gbNormal As System.Windows.Forms.GroupBox
    Friend WithEvents btCerrar As System.Windows.Forms.Button
    Friend WithEvents btCancelar As System.Windows.Forms.Button
    Friend WithEvents btBorrar As System.Windows.Forms.Button
    Friend WithEvents btAgregar As System.Windows.Forms.Button
    Friend WithEvents btModificar As System.Windows.Forms.Button
    Friend WithEvents btGuardar As System.Windows.Forms.Button
    Friend WithEvents btPrintList As System.Windows.Forms.Button
    Friend WithEvents Comentario As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lnkAspecto As System.Windows.Forms.LinkLabel
    Friend WithEvents txtAspecto As melteLix.dormevanTextBox
    Friend WithEvents Aspecto As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtDetalle As melteLix.dormevanTextBox
End Class
