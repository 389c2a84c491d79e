<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMantAspec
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

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Puede modificarse utilizando el Diseñador de Windows Forms.
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMantAspec))
        Me.paNormal = New melteLix.dormevanPanel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btBorrarD = New System.Windows.Forms.Button
        Me.btAgregarD = New System.Windows.Forms.Button
        Me.btModificarD = New System.Windows.Forms.Button
        Me.lvDetalle = New melteLix.dormevanListView
        Me.DetId = New System.Windows.Forms.ColumnHeader
        Me.DetNombre = New System.Windows.Forms.ColumnHeader
        Me.DetDetalle = New System.Windows.Forms.ColumnHeader
        Me.colPagina = New System.Windows.Forms.ColumnHeader
        Me.lvLista = New melteLix.dormevanListView
        Me.ID = New System.Windows.Forms.ColumnHeader
        Me.Lectura = New System.Windows.Forms.ColumnHeader
        Me.Demostración = New System.Windows.Forms.ColumnHeader
        Me.Discurso = New System.Windows.Forms.ColumnHeader
        Me.Nombre = New System.Windows.Forms.ColumnHeader
        Me.Categoria = New System.Windows.Forms.ColumnHeader
        Me.Implica = New System.Windows.Forms.ColumnHeader
        Me.gbNormal = New System.Windows.Forms.GroupBox
        Me.btPrintList = New System.Windows.Forms.Button
        Me.btCerrar = New System.Windows.Forms.Button
        Me.btCancelar = New System.Windows.Forms.Button
        Me.btBorrar = New System.Windows.Forms.Button
        Me.btAgregar = New System.Windows.Forms.Button
        Me.btModificar = New System.Windows.Forms.Button
        Me.btGuardar = New System.Windows.Forms.Button
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btNoModificar = New System.Windows.Forms.Button
        Me.btSiModificar = New System.Windows.Forms.Button
        Me.btNoModificarD = New System.Windows.Forms.Button
        Me.btSiModificarD = New System.Windows.Forms.Button
        Me.ckActivo = New melteLix.dormevanCheckBox
        Me.paValues = New melteLix.dormevanPanel
        Me.txtImplica = New melteLix.dormevanTextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.lnkCategoria = New System.Windows.Forms.LinkLabel
        Me.ckDiscurso = New melteLix.dormevanCheckBox
        Me.ckDemostracion = New melteLix.dormevanCheckBox
        Me.ckLectura = New melteLix.dormevanCheckBox
        Me.txtCategoria = New melteLix.dormevanTextBox
        Me.txtNombre = New melteLix.dormevanTextBox
        Me.txtID = New melteLix.dormevanTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.paDetalle = New melteLix.dormevanPanel
        Me.txtPagina = New melteLix.dormevanTextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtNombreD = New melteLix.dormevanTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtDetalle = New melteLix.dormevanTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtIdD = New melteLix.dormevanTextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.paNormal.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.gbNormal.SuspendLayout()
        Me.paValues.SuspendLayout()
        Me.paDetalle.SuspendLayout()
        Me.SuspendLayout()
        '
        'paNormal
        '
        resources.ApplyResources(Me.paNormal, "paNormal")
        Me.paNormal.BackColor = System.Drawing.Color.WhiteSmoke
        Me.paNormal.BackColor2 = System.Drawing.Color.WhiteSmoke
        Me.paNormal.BorderColor = System.Drawing.Color.Black
        Me.paNormal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paNormal.Controls.Add(Me.GroupBox1)
        Me.paNormal.Controls.Add(Me.lvDetalle)
        Me.paNormal.Controls.Add(Me.lvLista)
        Me.paNormal.CurveMode = melteLix.CornerCurveMode.X
        Me.paNormal.GradientMode = melteLix.LinearGradientMode.Horizontal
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
        Me.btBorrarD.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btBorrarD, "btBorrarD")
        Me.btBorrarD.Name = "btBorrarD"
        Me.ToolTip.SetToolTip(Me.btBorrarD, resources.GetString("btBorrarD.ToolTip"))
        '
        'btAgregarD
        '
        Me.btAgregarD.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btAgregarD, "btAgregarD")
        Me.btAgregarD.Name = "btAgregarD"
        Me.ToolTip.SetToolTip(Me.btAgregarD, resources.GetString("btAgregarD.ToolTip"))
        '
        'btModificarD
        '
        Me.btModificarD.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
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
        Me.lvDetalle.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.DetId, Me.DetNombre, Me.DetDetalle, Me.colPagina})
        Me.lvDetalle.FullRowSelect = True
        Me.lvDetalle.GridLines = True
        Me.lvDetalle.HideSelection = False
        Me.lvDetalle.Name = "lvDetalle"
        Me.lvDetalle.SelectedColor = System.Drawing.Color.LightSteelBlue
        Me.lvDetalle.SortInColumnClick = True
        Me.lvDetalle.UseCompatibleStateImageBehavior = False
        Me.lvDetalle.View = System.Windows.Forms.View.Details
        '
        'DetId
        '
        resources.ApplyResources(Me.DetId, "DetId")
        '
        'DetNombre
        '
        resources.ApplyResources(Me.DetNombre, "DetNombre")
        '
        'DetDetalle
        '
        resources.ApplyResources(Me.DetDetalle, "DetDetalle")
        '
        'colPagina
        '
        resources.ApplyResources(Me.colPagina, "colPagina")
        '
        'lvLista
        '
        Me.lvLista.AlterRowColor = System.Drawing.Color.Silver
        Me.lvLista.AlterRowColors = False
        resources.ApplyResources(Me.lvLista, "lvLista")
        Me.lvLista.BorderColor = System.Drawing.Color.Silver
        Me.lvLista.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvLista.ColorSelected = True
        Me.lvLista.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ID, Me.Lectura, Me.Demostración, Me.Discurso, Me.Nombre, Me.Categoria, Me.Implica})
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
        'Categoria
        '
        resources.ApplyResources(Me.Categoria, "Categoria")
        '
        'Implica
        '
        resources.ApplyResources(Me.Implica, "Implica")
        '
        'gbNormal
        '
        resources.ApplyResources(Me.gbNormal, "gbNormal")
        Me.gbNormal.Controls.Add(Me.btPrintList)
        Me.gbNormal.Controls.Add(Me.btCerrar)
        Me.gbNormal.Controls.Add(Me.btCancelar)
        Me.gbNormal.Controls.Add(Me.btBorrar)
        Me.gbNormal.Controls.Add(Me.btAgregar)
        Me.gbNormal.Controls.Add(Me.btModificar)
        Me.gbNormal.Controls.Add(Me.btGuardar)
        Me.gbNormal.Name = "gbNormal"
        Me.gbNormal.TabStop = False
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
        'btCancelar
        '
        Me.btCancelar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btCancelar, "btCancelar")
        Me.btCancelar.Name = "btCancelar"
        Me.ToolTip.SetToolTip(Me.btCancelar, resources.GetString("btCancelar.ToolTip"))
        '
        'btBorrar
        '
        Me.btBorrar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btBorrar, "btBorrar")
        Me.btBorrar.Name = "btBorrar"
        Me.ToolTip.SetToolTip(Me.btBorrar, resources.GetString("btBorrar.ToolTip"))
        '
        'btAgregar
        '
        Me.btAgregar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btAgregar, "btAgregar")
        Me.btAgregar.Name = "btAgregar"
        Me.ToolTip.SetToolTip(Me.btAgregar, resources.GetString("btAgregar.ToolTip"))
        '
        'btModificar
        '
        Me.btModificar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btModificar, "btModificar")
        Me.btModificar.Name = "btModificar"
        Me.ToolTip.SetToolTip(Me.btModificar, resources.GetString("btModificar.ToolTip"))
        '
        'btGuardar
        '
        Me.btGuardar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btGuardar, "btGuardar")
        Me.btGuardar.Name = "btGuardar"
        Me.ToolTip.SetToolTip(Me.btGuardar, resources.GetString("btGuardar.ToolTip"))
        '
        'btNoModificar
        '
        Me.btNoModificar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btNoModificar, "btNoModificar")
        Me.btNoModificar.Name = "btNoModificar"
        Me.ToolTip.SetToolTip(Me.btNoModificar, resources.GetString("btNoModificar.ToolTip"))
        '
        'btSiModificar
        '
        Me.btSiModificar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btSiModificar, "btSiModificar")
        Me.btSiModificar.Name = "btSiModificar"
        Me.ToolTip.SetToolTip(Me.btSiModificar, resources.GetString("btSiModificar.ToolTip"))
        '
        'btNoModificarD
        '
        resources.ApplyResources(Me.btNoModificarD, "btNoModificarD")
        Me.btNoModificarD.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btNoModificarD.Name = "btNoModificarD"
        Me.ToolTip.SetToolTip(Me.btNoModificarD, resources.GetString("btNoModificarD.ToolTip"))
        '
        'btSiModificarD
        '
        resources.ApplyResources(Me.btSiModificarD, "btSiModificarD")
        Me.btSiModificarD.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btSiModificarD.Name = "btSiModificarD"
        Me.ToolTip.SetToolTip(Me.btSiModificarD, resources.GetString("btSiModificarD.ToolTip"))
        '
        'ckActivo
        '
        Me.ckActivo.Checked = True
        Me.ckActivo.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.ckActivo, "ckActivo")
        Me.ckActivo.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckActivo.Name = "ckActivo"
        Me.ToolTip.SetToolTip(Me.ckActivo, resources.GetString("ckActivo.ToolTip"))
        '
        'paValues
        '
        Me.paValues.BackColor = System.Drawing.Color.WhiteSmoke
        Me.paValues.BackColor2 = System.Drawing.Color.WhiteSmoke
        Me.paValues.BorderColor = System.Drawing.Color.Black
        Me.paValues.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paValues.Controls.Add(Me.ckActivo)
        Me.paValues.Controls.Add(Me.txtImplica)
        Me.paValues.Controls.Add(Me.Label5)
        Me.paValues.Controls.Add(Me.lnkCategoria)
        Me.paValues.Controls.Add(Me.ckDiscurso)
        Me.paValues.Controls.Add(Me.ckDemostracion)
        Me.paValues.Controls.Add(Me.ckLectura)
        Me.paValues.Controls.Add(Me.txtCategoria)
        Me.paValues.Controls.Add(Me.btNoModificar)
        Me.paValues.Controls.Add(Me.btSiModificar)
        Me.paValues.Controls.Add(Me.txtNombre)
        Me.paValues.Controls.Add(Me.txtID)
        Me.paValues.Controls.Add(Me.Label2)
        Me.paValues.Controls.Add(Me.Label1)
        Me.paValues.CurveMode = melteLix.CornerCurveMode.X
        Me.paValues.GradientMode = melteLix.LinearGradientMode.Horizontal
        resources.ApplyResources(Me.paValues, "paValues")
        Me.paValues.Name = "paValues"
        '
        'txtImplica
        '
        Me.txtImplica.BorderColor = System.Drawing.Color.LightGray
        Me.txtImplica.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.txtImplica, "txtImplica")
        Me.txtImplica.Name = "txtImplica"
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.Orange
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'lnkCategoria
        '
        Me.lnkCategoria.ForeColor = System.Drawing.Color.Orange
        Me.lnkCategoria.LinkColor = System.Drawing.Color.Orange
        resources.ApplyResources(Me.lnkCategoria, "lnkCategoria")
        Me.lnkCategoria.Name = "lnkCategoria"
        Me.lnkCategoria.TabStop = True
        Me.lnkCategoria.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'ckDiscurso
        '
        resources.ApplyResources(Me.ckDiscurso, "ckDiscurso")
        Me.ckDiscurso.ForeColor = System.Drawing.Color.Orange
        Me.ckDiscurso.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckDiscurso.Name = "ckDiscurso"
        '
        'ckDemostracion
        '
        resources.ApplyResources(Me.ckDemostracion, "ckDemostracion")
        Me.ckDemostracion.ForeColor = System.Drawing.Color.Orange
        Me.ckDemostracion.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckDemostracion.Name = "ckDemostracion"
        '
        'ckLectura
        '
        resources.ApplyResources(Me.ckLectura, "ckLectura")
        Me.ckLectura.ForeColor = System.Drawing.Color.Orange
        Me.ckLectura.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckLectura.Name = "ckLectura"
        '
        'txtCategoria
        '
        Me.txtCategoria.BackColor = System.Drawing.Color.White
        Me.txtCategoria.BorderColor = System.Drawing.Color.LightGray
        Me.txtCategoria.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.txtCategoria, "txtCategoria")
        Me.txtCategoria.Name = "txtCategoria"
        Me.txtCategoria.ReadOnly = True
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
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Orange
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Orange
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'paDetalle
        '
        resources.ApplyResources(Me.paDetalle, "paDetalle")
        Me.paDetalle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.paDetalle.BackColor2 = System.Drawing.Color.WhiteSmoke
        Me.paDetalle.BorderColor = System.Drawing.Color.Black
        Me.paDetalle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paDetalle.Controls.Add(Me.txtPagina)
        Me.paDetalle.Controls.Add(Me.Label7)
        Me.paDetalle.Controls.Add(Me.txtNombreD)
        Me.paDetalle.Controls.Add(Me.Label4)
        Me.paDetalle.Controls.Add(Me.txtDetalle)
        Me.paDetalle.Controls.Add(Me.Label3)
        Me.paDetalle.Controls.Add(Me.btNoModificarD)
        Me.paDetalle.Controls.Add(Me.btSiModificarD)
        Me.paDetalle.Controls.Add(Me.txtIdD)
        Me.paDetalle.Controls.Add(Me.Label6)
        Me.paDetalle.Curvature = 10
        Me.paDetalle.CurveMode = melteLix.CornerCurveMode.X
        Me.paDetalle.GradientMode = melteLix.LinearGradientMode.Horizontal
        Me.paDetalle.Name = "paDetalle"
        '
        'txtPagina
        '
        resources.ApplyResources(Me.txtPagina, "txtPagina")
        Me.txtPagina.BackColor = System.Drawing.Color.White
        Me.txtPagina.BorderColor = System.Drawing.Color.LightGray
        Me.txtPagina.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtPagina.Name = "txtPagina"
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.Orange
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'txtNombreD
        '
        resources.ApplyResources(Me.txtNombreD, "txtNombreD")
        Me.txtNombreD.BackColor = System.Drawing.Color.White
        Me.txtNombreD.BorderColor = System.Drawing.Color.LightGray
        Me.txtNombreD.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtNombreD.Name = "txtNombreD"
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.Orange
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'txtDetalle
        '
        resources.ApplyResources(Me.txtDetalle, "txtDetalle")
        Me.txtDetalle.BorderColor = System.Drawing.Color.LightGray
        Me.txtDetalle.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtDetalle.Name = "txtDetalle"
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.Orange
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtIdD
        '
        resources.ApplyResources(Me.txtIdD, "txtIdD")
        Me.txtIdD.BackColor = System.Drawing.Color.White
        Me.txtIdD.BorderColor = System.Drawing.Color.LightGray
        Me.txtIdD.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtIdD.Name = "txtIdD"
        Me.txtIdD.ReadOnly = True
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.Orange
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'frmMantAspec
        '
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.btCerrar
        Me.Controls.Add(Me.paDetalle)
        Me.Controls.Add(Me.paValues)
        Me.Controls.Add(Me.gbNormal)
        Me.Controls.Add(Me.paNormal)
        Me.Name = "frmMantAspec"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TopMost = True
        Me.paNormal.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.gbNormal.ResumeLayout(False)
        Me.paValues.ResumeLayout(False)
        Me.paValues.PerformLayout()
        Me.paDetalle.ResumeLayout(False)
        Me.paDetalle.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lvLista As melteLix.dormevanListView
    Friend WithEvents ID As System.Windows.Forms.ColumnHeader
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
    Friend WithEvents btNoModificar As System.Windows.Forms.Button
    Friend WithEvents btSiModificar As System.Windows.Forms.Button
    Friend WithEvents txtNombre As melteLix.dormevanTextBox
    Friend WithEvents txtID As melteLix.dormevanTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ckDiscurso As melteLix.dormevanCheckBox
    Friend WithEvents ckDemostracion As melteLix.dormevanCheckBox
    Friend WithEvents ckLectura As melteLix.dormevanCheckBox
    Friend WithEvents txtCategoria As melteLix.dormevanTextBox
    Friend WithEvents Lectura As System.Windows.Forms.ColumnHeader
    Friend WithEvents Demostración As System.Windows.Forms.ColumnHeader
    Friend WithEvents Discurso As System.Windows.Forms.ColumnHeader
    Friend WithEvents Nombre As System.Windows.Forms.ColumnHeader
    Friend WithEvents Categoria As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvDetalle As melteLix.dormevanListView
    Friend WithEvents DetId As System.Windows.Forms.ColumnHeader
    Friend WithEvents DetDetalle As System.Windows.Forms.ColumnHeader
    Friend WithEvents paDetalle As melteLix.dormevanPanel
    Friend WithEvents txtDetalle As melteLix.dormevanTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btBorrarD As System.Windows.Forms.Button
    Friend WithEvents btAgregarD As System.Windows.Forms.Button
    Friend WithEvents btModificarD As System.Windows.Forms.Button
    Friend WithEvents btNoModificarD As System.Windows.Forms.Button
    Friend WithEvents btSiModificarD As System.Windows.Forms.Button
    Friend WithEvents txtIdD As melteLix.dormevanTextBox
    Friend WithEvents lnkCategoria As System.Windows.Forms.LinkLabel
    Friend WithEvents btPrintList As System.Windows.Forms.Button
    Friend WithEvents DetNombre As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtNombreD As melteLix.dormevanTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Implica As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtImplica As melteLix.dormevanTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ckActivo As melteLix.dormevanCheckBox
    Friend WithEvents txtPagina As melteLix.dormevanTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents colPagina As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
