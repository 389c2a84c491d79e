<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintMes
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

    Friend WithEvents paNormal As melteLix.dormevanPanel
    Friend WithEvents lblCantico As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtFecha As melteLix.dormevanDateTimePicker
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents btCerrar As System.Windows.Forms.Button
    Friend WithEvents gbNormal As System.Windows.Forms.GroupBox
    Friend WithEvents btBorrar As System.Windows.Forms.Button
    Friend WithEvents lvDiscursos As melteLix.dormevanListView
    Friend WithEvents Fecha As System.Windows.Forms.ColumnHeader
    Friend WithEvents Discurso As System.Windows.Forms.ColumnHeader
    Friend WithEvents btImprimir As System.Windows.Forms.Button
    Friend WithEvents Sala As System.Windows.Forms.ColumnHeader
    Friend WithEvents Estudiante As System.Windows.Forms.ColumnHeader
    Friend WithEvents btAgregar As System.Windows.Forms.Button
    Friend WithEvents btAgregarMes As System.Windows.Forms.Button
    Friend WithEvents nudAnnoActual As melteLix.dormevanNumericUpDown
    Friend WithEvents nudMesActual As melteLix.dormevanNumericUpDown
    Friend WithEvents lblEspecial As System.Windows.Forms.Label
    Friend WithEvents AO As System.Windows.Forms.ColumnHeader
    Friend WithEvents Ayudante As System.Windows.Forms.ColumnHeader
    Friend WithEvents Estado As System.Windows.Forms.ColumnHeader
    Friend WithEvents Asig As System.Windows.Forms.ColumnHeader
    Friend WithEvents Ejer As System.Windows.Forms.ColumnHeader
    Friend WithEvents Conc As System.Windows.Forms.ColumnHeader
    Friend WithEvents Comentarios As System.Windows.Forms.ColumnHeader
    Friend WithEvents Tiempo As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvLista As melteLix.dormevanListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents MR As System.Windows.Forms.ColumnHeader
    Friend WithEvents IdDis As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblAno As System.Windows.Forms.Label
    Friend WithEvents lblMes As System.Windows.Forms.Label
    Friend WithEvents lblFecha As System.Windows.Forms.Label
    Friend WithEvents lblLista As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrintMes))
        Me.paNormal = New melteLix.dormevanPanel()
        Me.lvLista = New melteLix.dormevanListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblEspecial = New System.Windows.Forms.Label()
        Me.nudAnnoActual = New melteLix.dormevanNumericUpDown()
        Me.nudMesActual = New melteLix.dormevanNumericUpDown()
        Me.lblAno = New System.Windows.Forms.Label()
        Me.lblMes = New System.Windows.Forms.Label()
        Me.btAgregarMes = New System.Windows.Forms.Button()
        Me.lvDiscursos = New melteLix.dormevanListView()
        Me.Fecha = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Discurso = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Sala = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Estado = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Estudiante = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Ayudante = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.AO = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.MR = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Asig = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Ejer = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Conc = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Tiempo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Comentarios = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.IdDis = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblCantico = New System.Windows.Forms.Label()
        Me.lblFecha = New System.Windows.Forms.Label()
        Me.lblLista = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dtFecha = New melteLix.dormevanDateTimePicker()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btCerrar = New System.Windows.Forms.Button()
        Me.btBorrar = New System.Windows.Forms.Button()
        Me.btAgregar = New System.Windows.Forms.Button()
        Me.btImprimir = New System.Windows.Forms.Button()
        Me.gbNormal = New System.Windows.Forms.GroupBox()
        Me.paNormal.SuspendLayout()
        CType(Me.nudAnnoActual, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMesActual, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbNormal.SuspendLayout()
        Me.SuspendLayout()
        '
        'paNormal
        '
        resources.ApplyResources(Me.paNormal, "paNormal")
        Me.paNormal.BackColor = System.Drawing.Color.Gray
        Me.paNormal.BackColor2 = System.Drawing.SystemColors.Control
        Me.paNormal.BorderColor = System.Drawing.Color.Black
        Me.paNormal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paNormal.Controls.Add(Me.lvLista)
        Me.paNormal.Controls.Add(Me.lblEspecial)
        Me.paNormal.Controls.Add(Me.nudAnnoActual)
        Me.paNormal.Controls.Add(Me.nudMesActual)
        Me.paNormal.Controls.Add(Me.lblAno)
        Me.paNormal.Controls.Add(Me.lblMes)
        Me.paNormal.Controls.Add(Me.btAgregarMes)
        Me.paNormal.Controls.Add(Me.lvDiscursos)
        Me.paNormal.Controls.Add(Me.lblCantico)
        Me.paNormal.Controls.Add(Me.lblFecha)
        Me.paNormal.Controls.Add(Me.lblLista)
        Me.paNormal.Controls.Add(Me.Label5)
        Me.paNormal.CurveMode = melteLix.CornerCurveMode.None
        Me.paNormal.GradientMode = melteLix.LinearGradientMode.None
        Me.paNormal.Name = "paNormal"
        '
        'lvLista
        '
        Me.lvLista.AlterRowColor = System.Drawing.Color.Silver
        Me.lvLista.AlterRowColors = False
        resources.ApplyResources(Me.lvLista, "lvLista")
        Me.lvLista.BorderColor = System.Drawing.Color.Silver
        Me.lvLista.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvLista.ColorSelected = True
        Me.lvLista.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14})
        Me.lvLista.FullRowSelect = True
        Me.lvLista.GridLines = True
        Me.lvLista.Name = "lvLista"
        Me.lvLista.SelectedColor = System.Drawing.Color.LightSteelBlue
        Me.lvLista.SortInColumnClick = True
        Me.lvLista.UseCompatibleStateImageBehavior = False
        Me.lvLista.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        resources.ApplyResources(Me.ColumnHeader1, "ColumnHeader1")
        '
        'ColumnHeader2
        '
        resources.ApplyResources(Me.ColumnHeader2, "ColumnHeader2")
        '
        'ColumnHeader3
        '
        resources.ApplyResources(Me.ColumnHeader3, "ColumnHeader3")
        '
        'ColumnHeader4
        '
        resources.ApplyResources(Me.ColumnHeader4, "ColumnHeader4")
        '
        'ColumnHeader5
        '
        resources.ApplyResources(Me.ColumnHeader5, "ColumnHeader5")
        '
        'ColumnHeader6
        '
        resources.ApplyResources(Me.ColumnHeader6, "ColumnHeader6")
        '
        'ColumnHeader7
        '
        resources.ApplyResources(Me.ColumnHeader7, "ColumnHeader7")
        '
        'ColumnHeader8
        '
        resources.ApplyResources(Me.ColumnHeader8, "ColumnHeader8")
        '
        'ColumnHeader9
        '
        resources.ApplyResources(Me.ColumnHeader9, "ColumnHeader9")
        '
        'ColumnHeader10
        '
        resources.ApplyResources(Me.ColumnHeader10, "ColumnHeader10")
        '
        'ColumnHeader11
        '
        resources.ApplyResources(Me.ColumnHeader11, "ColumnHeader11")
        '
        'ColumnHeader12
        '
        resources.ApplyResources(Me.ColumnHeader12, "ColumnHeader12")
        '
        'ColumnHeader13
        '
        resources.ApplyResources(Me.ColumnHeader13, "ColumnHeader13")
        '
        'ColumnHeader14
        '
        resources.ApplyResources(Me.ColumnHeader14, "ColumnHeader14")
        '
        'lblEspecial
        '
        resources.ApplyResources(Me.lblEspecial, "lblEspecial")
        Me.lblEspecial.Name = "lblEspecial"
        '
        'nudAnnoActual
        '
        resources.ApplyResources(Me.nudAnnoActual, "nudAnnoActual")
        Me.nudAnnoActual.BorderColor = System.Drawing.Color.LightGray
        Me.nudAnnoActual.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudAnnoActual.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.nudAnnoActual.Maximum = New Decimal(New Integer() {2100, 0, 0, 0})
        Me.nudAnnoActual.Minimum = New Decimal(New Integer() {1984, 0, 0, 0})
        Me.nudAnnoActual.Name = "nudAnnoActual"
        Me.nudAnnoActual.Value = New Decimal(New Integer() {1984, 0, 0, 0})
        '
        'nudMesActual
        '
        resources.ApplyResources(Me.nudMesActual, "nudMesActual")
        Me.nudMesActual.BorderColor = System.Drawing.Color.LightGray
        Me.nudMesActual.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudMesActual.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.nudMesActual.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.nudMesActual.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudMesActual.Name = "nudMesActual"
        Me.nudMesActual.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblAno
        '
        resources.ApplyResources(Me.lblAno, "lblAno")
        Me.lblAno.ForeColor = System.Drawing.Color.Orange
        Me.lblAno.Name = "lblAno"
        '
        'lblMes
        '
        resources.ApplyResources(Me.lblMes, "lblMes")
        Me.lblMes.ForeColor = System.Drawing.Color.Orange
        Me.lblMes.Name = "lblMes"
        '
        'btAgregarMes
        '
        resources.ApplyResources(Me.btAgregarMes, "btAgregarMes")
        Me.btAgregarMes.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btAgregarMes.Name = "btAgregarMes"
        Me.ToolTip.SetToolTip(Me.btAgregarMes, resources.GetString("btAgregarMes.ToolTip"))
        '
        'lvDiscursos
        '
        Me.lvDiscursos.AlterRowColor = System.Drawing.Color.Silver
        Me.lvDiscursos.AlterRowColors = False
        resources.ApplyResources(Me.lvDiscursos, "lvDiscursos")
        Me.lvDiscursos.BorderColor = System.Drawing.Color.Silver
        Me.lvDiscursos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvDiscursos.ColorSelected = True
        Me.lvDiscursos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Fecha, Me.Discurso, Me.Sala, Me.Estado, Me.Estudiante, Me.Ayudante, Me.AO, Me.MR, Me.Asig, Me.Ejer, Me.Conc, Me.Tiempo, Me.Comentarios, Me.IdDis})
        Me.lvDiscursos.FullRowSelect = True
        Me.lvDiscursos.GridLines = True
        Me.lvDiscursos.Name = "lvDiscursos"
        Me.lvDiscursos.SelectedColor = System.Drawing.Color.LightSteelBlue
        Me.lvDiscursos.SortInColumnClick = True
        Me.lvDiscursos.UseCompatibleStateImageBehavior = False
        Me.lvDiscursos.View = System.Windows.Forms.View.Details
        '
        'Fecha
        '
        resources.ApplyResources(Me.Fecha, "Fecha")
        '
        'Discurso
        '
        resources.ApplyResources(Me.Discurso, "Discurso")
        '
        'Sala
        '
        resources.ApplyResources(Me.Sala, "Sala")
        '
        'Estado
        '
        resources.ApplyResources(Me.Estado, "Estado")
        '
        'Estudiante
        '
        resources.ApplyResources(Me.Estudiante, "Estudiante")
        '
        'Ayudante
        '
        resources.ApplyResources(Me.Ayudante, "Ayudante")
        '
        'AO
        '
        resources.ApplyResources(Me.AO, "AO")
        '
        'MR
        '
        resources.ApplyResources(Me.MR, "MR")
        '
        'Asig
        '
        resources.ApplyResources(Me.Asig, "Asig")
        '
        'Ejer
        '
        resources.ApplyResources(Me.Ejer, "Ejer")
        '
        'Conc
        '
        resources.ApplyResources(Me.Conc, "Conc")
        '
        'Tiempo
        '
        resources.ApplyResources(Me.Tiempo, "Tiempo")
        '
        'Comentarios
        '
        resources.ApplyResources(Me.Comentarios, "Comentarios")
        '
        'IdDis
        '
        resources.ApplyResources(Me.IdDis, "IdDis")
        '
        'lblCantico
        '
        resources.ApplyResources(Me.lblCantico, "lblCantico")
        Me.lblCantico.Name = "lblCantico"
        '
        'lblFecha
        '
        Me.lblFecha.ForeColor = System.Drawing.Color.Orange
        resources.ApplyResources(Me.lblFecha, "lblFecha")
        Me.lblFecha.Name = "lblFecha"
        '
        'lblLista
        '
        resources.ApplyResources(Me.lblLista, "lblLista")
        Me.lblLista.Name = "lblLista"
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.Orange
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'dtFecha
        '
        Me.dtFecha.BorderColor = System.Drawing.Color.LightGray
        Me.dtFecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtFecha.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.dtFecha, "dtFecha")
        Me.dtFecha.Name = "dtFecha"
        '
        'ToolTip
        '
        '
        'btCerrar
        '
        resources.ApplyResources(Me.btCerrar, "btCerrar")
        Me.btCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btCerrar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btCerrar.Name = "btCerrar"
        Me.ToolTip.SetToolTip(Me.btCerrar, resources.GetString("btCerrar.ToolTip"))
        '
        'btBorrar
        '
        resources.ApplyResources(Me.btBorrar, "btBorrar")
        Me.btBorrar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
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
        'btImprimir
        '
        Me.btImprimir.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btImprimir, "btImprimir")
        Me.btImprimir.Name = "btImprimir"
        Me.ToolTip.SetToolTip(Me.btImprimir, resources.GetString("btImprimir.ToolTip"))
        '
        'gbNormal
        '
        resources.ApplyResources(Me.gbNormal, "gbNormal")
        Me.gbNormal.Controls.Add(Me.btBorrar)
        Me.gbNormal.Controls.Add(Me.btAgregar)
        Me.gbNormal.Controls.Add(Me.btImprimir)
        Me.gbNormal.Name = "gbNormal"
        Me.gbNormal.TabStop = False
        '
        'frmPrintMes
        '
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.btCerrar
        Me.Controls.Add(Me.dtFecha)
        Me.Controls.Add(Me.btCerrar)
        Me.Controls.Add(Me.gbNormal)
        Me.Controls.Add(Me.paNormal)
        Me.Name = "frmPrintMes"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.paNormal.ResumeLayout(False)
        CType(Me.nudAnnoActual, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMesActual, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbNormal.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
