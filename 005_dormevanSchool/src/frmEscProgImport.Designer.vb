Partial Class frmEscProgImport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Friend WithEvents lvLista As melteLix.dormevanListView
    Friend WithEvents ID As System.Windows.Forms.ColumnHeader
    Friend WithEvents btModificar As System.Windows.Forms.Button
    Friend WithEvents btAgregar As System.Windows.Forms.Button
    Friend WithEvents btBorrar As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents paNormal As melteLix.dormevanPanel
    Friend WithEvents gbNormal As System.Windows.Forms.GroupBox
    Friend WithEvents paValues As melteLix.dormevanPanel
    Friend WithEvents btNoModificar As System.Windows.Forms.Button
    Friend WithEvents btSiModificar As System.Windows.Forms.Button
    Friend WithEvents txtID As melteLix.dormevanFlexMaskEditBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Discurso As System.Windows.Forms.ColumnHeader
    Friend WithEvents Titulo As System.Windows.Forms.ColumnHeader
    Friend WithEvents Fuente As System.Windows.Forms.ColumnHeader
    Friend WithEvents SexoEst As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCantico As melteLix.dormevanFlexMaskEditBox
    Friend WithEvents txtDiscurso As melteLix.dormevanTextBox
    Friend WithEvents txtTitulo As melteLix.dormevanTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtFuente As melteLix.dormevanTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lnkDiscurso As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkSexo As System.Windows.Forms.LinkLabel
    Friend WithEvents txtSexo As melteLix.dormevanTextBox
    Friend WithEvents dtFecha As melteLix.dormevanDateTimePicker
    Friend WithEvents btCerrar As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudCantidad As melteLix.dormevanNumericUpDown
    Friend WithEvents Cantidad As System.Windows.Forms.ColumnHeader
    Friend WithEvents lnkFecha As System.Windows.Forms.LinkLabel
    Friend WithEvents IdDis As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtDetalle As melteLix.dormevanTextBox
    Friend WithEvents ckRepaso As melteLix.dormevanCheckBox
    Friend WithEvents ckVisita As melteLix.dormevanCheckBox
    Friend WithEvents btGuardar As System.Windows.Forms.Button
    Friend WithEvents btCancelar As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents nudAnnoActual As melteLix.dormevanNumericUpDown
    Friend WithEvents nudMesActual As melteLix.dormevanNumericUpDown
    Friend WithEvents btAgregarMes As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btAddProgram As System.Windows.Forms.Button
    Friend WithEvents ckAsamblea As melteLix.dormevanCheckBox
    Friend WithEvents btImportar As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btDelProgram As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEscProgImport))
        Me.paNormal = New melteLix.dormevanPanel()
        Me.ckAsamblea = New melteLix.dormevanCheckBox()
        Me.ckVisita = New melteLix.dormevanCheckBox()
        Me.ckRepaso = New melteLix.dormevanCheckBox()
        Me.lvLista = New melteLix.dormevanListView()
        Me.ID = New System.Windows.Forms.ColumnHeader()
        Me.Discurso = New System.Windows.Forms.ColumnHeader()
        Me.Titulo = New System.Windows.Forms.ColumnHeader()
        Me.Fuente = New System.Windows.Forms.ColumnHeader()
        Me.SexoEst = New System.Windows.Forms.ColumnHeader()
        Me.Cantidad = New System.Windows.Forms.ColumnHeader()
        Me.IdDis = New System.Windows.Forms.ColumnHeader()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtDetalle = New melteLix.dormevanTextBox()
        Me.lnkFecha = New System.Windows.Forms.LinkLabel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCantico = New melteLix.dormevanFlexMaskEditBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btImportar = New System.Windows.Forms.Button()
        Me.nudAnnoActual = New melteLix.dormevanNumericUpDown()
        Me.nudMesActual = New melteLix.dormevanNumericUpDown()
        Me.btAgregarMes = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.paValues = New melteLix.dormevanPanel()
        Me.txtTitulo = New melteLix.dormevanTextBox()
        Me.nudCantidad = New melteLix.dormevanNumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lnkSexo = New System.Windows.Forms.LinkLabel()
        Me.txtSexo = New melteLix.dormevanTextBox()
        Me.txtFuente = New melteLix.dormevanTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lnkDiscurso = New System.Windows.Forms.LinkLabel()
        Me.txtDiscurso = New melteLix.dormevanTextBox()
        Me.btNoModificar = New System.Windows.Forms.Button()
        Me.btSiModificar = New System.Windows.Forms.Button()
        Me.txtID = New melteLix.dormevanFlexMaskEditBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gbNormal = New System.Windows.Forms.GroupBox()
        Me.btCancelar = New System.Windows.Forms.Button()
        Me.btGuardar = New System.Windows.Forms.Button()
        Me.btBorrar = New System.Windows.Forms.Button()
        Me.btAgregar = New System.Windows.Forms.Button()
        Me.btModificar = New System.Windows.Forms.Button()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btCerrar = New System.Windows.Forms.Button()
        Me.btAddProgram = New System.Windows.Forms.Button()
        Me.btDelProgram = New System.Windows.Forms.Button()
        Me.dtFecha = New melteLix.dormevanDateTimePicker()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.paNormal.SuspendLayout()
        Me.GroupBox1.SuspendLayout
        CType(Me.nudAnnoActual,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.nudMesActual,System.ComponentModel.ISupportInitialize).BeginInit
        Me.paValues.SuspendLayout()
        CType(Me.nudCantidad,System.ComponentModel.ISupportInitialize).BeginInit
        Me.gbNormal.SuspendLayout()
        Me.SuspendLayout
        '
        'paNormal
        '
        resources.ApplyResources(Me.paNormal, "paNormal")
        Me.paNormal.BackColor = System.Drawing.SystemColors.Control
        Me.paNormal.BackColor2 = System.Drawing.SystemColors.Control
        Me.paNormal.BorderColor = System.Drawing.Color.Black
        Me.paNormal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paNormal.Controls.Add(Me.ckAsamblea)
        Me.paNormal.Controls.Add(Me.ckVisita)
        Me.paNormal.Controls.Add(Me.ckRepaso)
        Me.paNormal.Controls.Add(Me.lvLista)
        Me.paNormal.Controls.Add(Me.Label9)
        Me.paNormal.Controls.Add(Me.txtDetalle)
        Me.paNormal.Controls.Add(Me.lnkFecha)
        Me.paNormal.Controls.Add(Me.Label4)
        Me.paNormal.Controls.Add(Me.txtCantico)
        Me.paNormal.Controls.Add(Me.Label5)
        Me.paNormal.CurveMode = Global.melteLix.CornerCurveMode.enCurveNone
        Me.paNormal.GradientMode = Global.melteLix.LinearGradientMode.enHorizontal
        Me.paNormal.Name = "paNormal"
        '
        'ckAsamblea
        '
        resources.ApplyResources(Me.ckAsamblea, "ckAsamblea")
        Me.ckAsamblea.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckAsamblea.Name = "ckAsamblea"
        '
        'ckVisita
        '
        resources.ApplyResources(Me.ckVisita, "ckVisita")
        Me.ckVisita.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckVisita.Name = "ckVisita"
        '
        'ckRepaso
        '
        resources.ApplyResources(Me.ckRepaso, "ckRepaso")
        Me.ckRepaso.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckRepaso.Name = "ckRepaso"
        '
        'lvLista
        '
        Me.lvLista.AlterRowColor = System.Drawing.Color.Silver
        Me.lvLista.AlterRowColors = false
        resources.ApplyResources(Me.lvLista, "lvLista")
        Me.lvLista.BorderColor = System.Drawing.Color.Empty
        Me.lvLista.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvLista.ColorSelected = true
        Me.lvLista.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ID, Me.Discurso, Me.Titulo, Me.Fuente, Me.SexoEst, Me.Cantidad, Me.IdDis})
        Me.lvLista.FullRowSelect = true
        Me.lvLista.GridLines = true
        Me.lvLista.HideSelection = false
        Me.lvLista.HighlightColor = System.Drawing.Color.Empty
        Me.lvLista.Name = "lvLista"
        Me.lvLista.SelectedColor = System.Drawing.Color.LightSteelBlue
        Me.lvLista.SortInColumnClick = true
        Me.lvLista.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvLista.UseCompatibleStateImageBehavior = false
        Me.lvLista.View = System.Windows.Forms.View.Details
        '
        'ID
        '
        resources.ApplyResources(Me.ID, "ID")
        '
        'Discurso
        '
        resources.ApplyResources(Me.Discurso, "Discurso")
        '
        'Titulo
        '
        resources.ApplyResources(Me.Titulo, "Titulo")
        '
        'Fuente
        '
        resources.ApplyResources(Me.Fuente, "Fuente")
        '
        'SexoEst
        '
        resources.ApplyResources(Me.SexoEst, "SexoEst")
        '
        'Cantidad
        '
        resources.ApplyResources(Me.Cantidad, "Cantidad")
        '
        'IdDis
        '
        resources.ApplyResources(Me.IdDis, "IdDis")
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'txtDetalle
        '
        resources.ApplyResources(Me.txtDetalle, "txtDetalle")
        Me.txtDetalle.BorderColor = System.Drawing.Color.LightGray
        Me.txtDetalle.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtDetalle.Name = "txtDetalle"
        '
        'lnkFecha
        '
        resources.ApplyResources(Me.lnkFecha, "lnkFecha")
        Me.lnkFecha.Name = "lnkFecha"
        Me.lnkFecha.TabStop = true
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'txtCantico
        '
        Me.txtCantico.BorderColor = System.Drawing.Color.LightGray
        Me.txtCantico.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCantico.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.txtCantico, "txtCantico")
        Me.txtCantico.Mask = "999"
        Me.txtCantico.Name = "txtCantico"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.btImportar)
        Me.GroupBox1.Controls.Add(Me.nudAnnoActual)
        Me.GroupBox1.Controls.Add(Me.nudMesActual)
        Me.GroupBox1.Controls.Add(Me.btAgregarMes)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = false
        '
        'btImportar
        '
        Me.btImportar.BackColor = System.Drawing.Color.Transparent
        Me.btImportar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btImportar, "btImportar")
        Me.btImportar.Name = "btImportar"
        Me.ToolTip.SetToolTip(Me.btImportar, resources.GetString("btImportar.ToolTip"))
        Me.btImportar.UseVisualStyleBackColor = false
        '
        'nudAnnoActual
        '
        Me.nudAnnoActual.BorderColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.nudAnnoActual, "nudAnnoActual")
        Me.nudAnnoActual.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.nudAnnoActual.Maximum = New Decimal(New Integer() {2100, 0, 0, 0})
        Me.nudAnnoActual.Minimum = New Decimal(New Integer() {1984, 0, 0, 0})
        Me.nudAnnoActual.Name = "nudAnnoActual"
        Me.nudAnnoActual.Value = New Decimal(New Integer() {1984, 0, 0, 0})
        '
        'nudMesActual
        '
        Me.nudMesActual.BorderColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.nudMesActual, "nudMesActual")
        Me.nudMesActual.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.nudMesActual.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.nudMesActual.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudMesActual.Name = "nudMesActual"
        Me.nudMesActual.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btAgregarMes
        '
        Me.btAgregarMes.BackColor = System.Drawing.Color.Transparent
        Me.btAgregarMes.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btAgregarMes, "btAgregarMes")
        Me.btAgregarMes.Name = "btAgregarMes"
        Me.ToolTip.SetToolTip(Me.btAgregarMes, resources.GetString("btAgregarMes.ToolTip"))
        Me.btAgregarMes.UseVisualStyleBackColor = false
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'paValues
        '
        Me.paValues.BackColor = System.Drawing.Color.Gray
        Me.paValues.BackColor2 = System.Drawing.SystemColors.Control
        Me.paValues.BorderColor = System.Drawing.Color.DimGray
        Me.paValues.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paValues.BorderWidth = 2
        Me.paValues.Controls.Add(Me.txtTitulo)
        Me.paValues.Controls.Add(Me.nudCantidad)
        Me.paValues.Controls.Add(Me.Label3)
        Me.paValues.Controls.Add(Me.lnkSexo)
        Me.paValues.Controls.Add(Me.txtSexo)
        Me.paValues.Controls.Add(Me.txtFuente)
        Me.paValues.Controls.Add(Me.Label6)
        Me.paValues.Controls.Add(Me.Label2)
        Me.paValues.Controls.Add(Me.lnkDiscurso)
        Me.paValues.Controls.Add(Me.txtDiscurso)
        Me.paValues.Controls.Add(Me.btNoModificar)
        Me.paValues.Controls.Add(Me.btSiModificar)
        Me.paValues.Controls.Add(Me.txtID)
        Me.paValues.Controls.Add(Me.Label1)
        Me.paValues.Cursor = System.Windows.Forms.Cursors.Default
        Me.paValues.Curvature = 10
        Me.paValues.CurveMode = Global.melteLix.CornerCurveMode.enCurveNone
        Me.paValues.GradientMode = Global.melteLix.LinearGradientMode.enHorizontal
        resources.ApplyResources(Me.paValues, "paValues")
        Me.paValues.Name = "paValues"
        '
        'txtTitulo
        '
        Me.txtTitulo.BorderColor = System.Drawing.Color.LightGray
        Me.txtTitulo.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.txtTitulo, "txtTitulo")
        Me.txtTitulo.Name = "txtTitulo"
        '
        'nudCantidad
        '
        Me.nudCantidad.BorderColor = System.Drawing.Color.LightGray
        Me.nudCantidad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudCantidad.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.nudCantidad, "nudCantidad")
        Me.nudCantidad.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudCantidad.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudCantidad.Name = "nudCantidad"
        Me.nudCantidad.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'lnkSexo
        '
        Me.lnkSexo.LinkColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.lnkSexo, "lnkSexo")
        Me.lnkSexo.Name = "lnkSexo"
        Me.lnkSexo.TabStop = true
        Me.lnkSexo.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'txtSexo
        '
        Me.txtSexo.BackColor = System.Drawing.Color.White
        Me.txtSexo.BorderColor = System.Drawing.Color.LightGray
        Me.txtSexo.ForeColor = System.Drawing.Color.Black
        Me.txtSexo.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.txtSexo, "txtSexo")
        Me.txtSexo.Name = "txtSexo"
        Me.txtSexo.ReadOnly = true
        '
        'txtFuente
        '
        Me.txtFuente.BorderColor = System.Drawing.Color.LightGray
        Me.txtFuente.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.txtFuente, "txtFuente")
        Me.txtFuente.Name = "txtFuente"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'lnkDiscurso
        '
        Me.lnkDiscurso.LinkColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.lnkDiscurso, "lnkDiscurso")
        Me.lnkDiscurso.Name = "lnkDiscurso"
        Me.lnkDiscurso.TabStop = true
        Me.lnkDiscurso.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'txtDiscurso
        '
        Me.txtDiscurso.BackColor = System.Drawing.Color.White
        Me.txtDiscurso.BorderColor = System.Drawing.Color.LightGray
        Me.txtDiscurso.ForeColor = System.Drawing.Color.Black
        Me.txtDiscurso.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.txtDiscurso, "txtDiscurso")
        Me.txtDiscurso.Name = "txtDiscurso"
        Me.txtDiscurso.ReadOnly = true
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
        'txtID
        '
        Me.txtID.BorderColor = System.Drawing.Color.LightGray
        Me.txtID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtID.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.txtID, "txtID")
        Me.txtID.Mask = "999999"
        Me.txtID.Name = "txtID"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'gbNormal
        '
        resources.ApplyResources(Me.gbNormal, "gbNormal")
        Me.gbNormal.BackColor = System.Drawing.SystemColors.Control
        Me.gbNormal.Controls.Add(Me.btCancelar)
        Me.gbNormal.Controls.Add(Me.btGuardar)
        Me.gbNormal.Controls.Add(Me.btBorrar)
        Me.gbNormal.Controls.Add(Me.btAgregar)
        Me.gbNormal.Controls.Add(Me.btModificar)
        Me.gbNormal.Name = "gbNormal"
        Me.gbNormal.TabStop = false
        '
        'btCancelar
        '
        Me.btCancelar.BackColor = System.Drawing.Color.Transparent
        Me.btCancelar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btCancelar, "btCancelar")
        Me.btCancelar.Name = "btCancelar"
        Me.ToolTip.SetToolTip(Me.btCancelar, resources.GetString("btCancelar.ToolTip"))
        Me.btCancelar.UseVisualStyleBackColor = false
        '
        'btGuardar
        '
        Me.btGuardar.BackColor = System.Drawing.Color.Transparent
        Me.btGuardar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btGuardar, "btGuardar")
        Me.btGuardar.Name = "btGuardar"
        Me.ToolTip.SetToolTip(Me.btGuardar, resources.GetString("btGuardar.ToolTip"))
        Me.btGuardar.UseVisualStyleBackColor = false
        '
        'btBorrar
        '
        Me.btBorrar.BackColor = System.Drawing.Color.Transparent
        Me.btBorrar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btBorrar, "btBorrar")
        Me.btBorrar.Name = "btBorrar"
        Me.ToolTip.SetToolTip(Me.btBorrar, resources.GetString("btBorrar.ToolTip"))
        Me.btBorrar.UseVisualStyleBackColor = false
        '
        'btAgregar
        '
        Me.btAgregar.BackColor = System.Drawing.Color.Transparent
        Me.btAgregar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btAgregar, "btAgregar")
        Me.btAgregar.Name = "btAgregar"
        Me.ToolTip.SetToolTip(Me.btAgregar, resources.GetString("btAgregar.ToolTip"))
        Me.btAgregar.UseVisualStyleBackColor = false
        '
        'btModificar
        '
        Me.btModificar.BackColor = System.Drawing.Color.Transparent
        Me.btModificar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btModificar, "btModificar")
        Me.btModificar.Name = "btModificar"
        Me.ToolTip.SetToolTip(Me.btModificar, resources.GetString("btModificar.ToolTip"))
        Me.btModificar.UseVisualStyleBackColor = false
        '
        'btCerrar
        '
        resources.ApplyResources(Me.btCerrar, "btCerrar")
        Me.btCerrar.BackColor = System.Drawing.Color.Transparent
        Me.btCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btCerrar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btCerrar.Name = "btCerrar"
        Me.ToolTip.SetToolTip(Me.btCerrar, resources.GetString("btCerrar.ToolTip"))
        Me.btCerrar.UseVisualStyleBackColor = false
        '
        'btAddProgram
        '
        resources.ApplyResources(Me.btAddProgram, "btAddProgram")
        Me.btAddProgram.BackColor = System.Drawing.Color.Transparent
        Me.btAddProgram.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btAddProgram.Name = "btAddProgram"
        Me.ToolTip.SetToolTip(Me.btAddProgram, resources.GetString("btAddProgram.ToolTip"))
        Me.btAddProgram.UseVisualStyleBackColor = false
        '
        'btDelProgram
        '
        resources.ApplyResources(Me.btDelProgram, "btDelProgram")
        Me.btDelProgram.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btDelProgram.Name = "btDelProgram"
        Me.ToolTip.SetToolTip(Me.btDelProgram, resources.GetString("btDelProgram.ToolTip"))
        '
        'dtFecha
        '
        Me.dtFecha.BorderColor = System.Drawing.Color.LightGray
        Me.dtFecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtFecha.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.dtFecha, "dtFecha")
        Me.dtFecha.Name = "dtFecha"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmEscProgImport
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.paValues)
        Me.Controls.Add(Me.btAddProgram)
        Me.Controls.Add(Me.btDelProgram)
        Me.Controls.Add(Me.btCerrar)
        Me.Controls.Add(Me.dtFecha)
        Me.Controls.Add(Me.gbNormal)
        Me.Controls.Add(Me.paNormal)
        Me.Name = "frmEscProgImport"
        Me.ShowIcon = false
        Me.ShowInTaskbar = false
        Me.TransparencyKey = System.Drawing.SystemColors.Control
        Me.paNormal.ResumeLayout(false)
        Me.paNormal.PerformLayout
        Me.GroupBox1.ResumeLayout(false)
        CType(Me.nudAnnoActual,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudMesActual,System.ComponentModel.ISupportInitialize).EndInit
        Me.paValues.ResumeLayout(false)
        Me.paValues.PerformLayout
        CType(Me.nudCantidad,System.ComponentModel.ISupportInitialize).EndInit
        Me.gbNormal.ResumeLayout(false)
        Me.ResumeLayout(false)

    End Sub

End Class
