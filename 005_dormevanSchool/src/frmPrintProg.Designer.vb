Partial Class frmPrintProg
    Inherits System.Windows.Forms.Form

    'Form esinvalida a Dispose para limpiar la lista de componentes.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents paNormal As melteLix.dormevanPanel
    Friend WithEvents lblCantico As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtFecha As melteLix.dormevanDateTimePicker
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents btCerrar As System.Windows.Forms.Button
    Friend WithEvents gbNormal As System.Windows.Forms.GroupBox
    Friend WithEvents btBorrar As System.Windows.Forms.Button
    Friend WithEvents lvDiscursos As melteLix.dormevanListView
    Friend WithEvents Fecha As System.Windows.Forms.ColumnHeader
    Friend WithEvents Discurso As System.Windows.Forms.ColumnHeader
    Friend WithEvents Titulo As System.Windows.Forms.ColumnHeader
    Friend WithEvents Fuente As System.Windows.Forms.ColumnHeader
    Friend WithEvents Ayudantes As System.Windows.Forms.ColumnHeader
    Friend WithEvents btImprimir As System.Windows.Forms.Button
    Friend WithEvents Sala As System.Windows.Forms.ColumnHeader
    Friend WithEvents Aspecto As System.Windows.Forms.ColumnHeader
    Friend WithEvents Marco As System.Windows.Forms.ColumnHeader
    Friend WithEvents Estudiante As System.Windows.Forms.ColumnHeader
    Friend WithEvents IdASP As System.Windows.Forms.ColumnHeader
    Friend WithEvents IdMar As System.Windows.Forms.ColumnHeader
    Friend WithEvents IdDisc As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvLista As melteLix.dormevanListView
    Friend WithEvents btAgregar As System.Windows.Forms.Button
    Friend WithEvents Cantico As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btPreview As System.Windows.Forms.Button
    Friend WithEvents btAgregarMes As System.Windows.Forms.Button
    Friend WithEvents nudAnnoActual As melteLix.dormevanNumericUpDown
    Friend WithEvents nudMesActual As melteLix.dormevanNumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblEspecial As System.Windows.Forms.Label
    Friend WithEvents Visita As System.Windows.Forms.ColumnHeader
    Friend WithEvents Repaso As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblOracion As System.Windows.Forms.Label
    Friend WithEvents Oracion As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrintProg))
        Me.paNormal = New melteLix.dormevanPanel
        Me.lblOracion = New System.Windows.Forms.Label
        Me.lblEspecial = New System.Windows.Forms.Label
        Me.nudAnnoActual = New melteLix.dormevanNumericUpDown
        Me.nudMesActual = New melteLix.dormevanNumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.btAgregarMes = New System.Windows.Forms.Button
        Me.lvLista = New melteLix.dormevanListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader
        Me.lvDiscursos = New melteLix.dormevanListView
        Me.Fecha = New System.Windows.Forms.ColumnHeader
        Me.Discurso = New System.Windows.Forms.ColumnHeader
        Me.Sala = New System.Windows.Forms.ColumnHeader
        Me.Estudiante = New System.Windows.Forms.ColumnHeader
        Me.Titulo = New System.Windows.Forms.ColumnHeader
        Me.Fuente = New System.Windows.Forms.ColumnHeader
        Me.Aspecto = New System.Windows.Forms.ColumnHeader
        Me.Marco = New System.Windows.Forms.ColumnHeader
        Me.Ayudantes = New System.Windows.Forms.ColumnHeader
        Me.IdASP = New System.Windows.Forms.ColumnHeader
        Me.IdMar = New System.Windows.Forms.ColumnHeader
        Me.IdDisc = New System.Windows.Forms.ColumnHeader
        Me.Cantico = New System.Windows.Forms.ColumnHeader
        Me.Visita = New System.Windows.Forms.ColumnHeader
        Me.Repaso = New System.Windows.Forms.ColumnHeader
        Me.Oracion = New System.Windows.Forms.ColumnHeader
        Me.lblCantico = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.dtFecha = New melteLix.dormevanDateTimePicker
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btCerrar = New System.Windows.Forms.Button
        Me.btBorrar = New System.Windows.Forms.Button
        Me.btAgregar = New System.Windows.Forms.Button
        Me.btImprimir = New System.Windows.Forms.Button
        Me.btPreview = New System.Windows.Forms.Button
        Me.gbNormal = New System.Windows.Forms.GroupBox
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
        Me.paNormal.Controls.Add(Me.lblOracion)
        Me.paNormal.Controls.Add(Me.lblEspecial)
        Me.paNormal.Controls.Add(Me.nudAnnoActual)
        Me.paNormal.Controls.Add(Me.nudMesActual)
        Me.paNormal.Controls.Add(Me.Label1)
        Me.paNormal.Controls.Add(Me.Label2)
        Me.paNormal.Controls.Add(Me.btAgregarMes)
        Me.paNormal.Controls.Add(Me.lvLista)
        Me.paNormal.Controls.Add(Me.lvDiscursos)
        Me.paNormal.Controls.Add(Me.lblCantico)
        Me.paNormal.Controls.Add(Me.Label4)
        Me.paNormal.Controls.Add(Me.Label3)
        Me.paNormal.Controls.Add(Me.Label5)
        Me.paNormal.CurveMode = melteLix.CornerCurveMode.None
        Me.paNormal.GradientMode = melteLix.LinearGradientMode.Horizontal
        Me.paNormal.Name = "paNormal"
        '
        'lblOracion
        '
        resources.ApplyResources(Me.lblOracion, "lblOracion")
        Me.lblOracion.Name = "lblOracion"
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
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'btAgregarMes
        '
        resources.ApplyResources(Me.btAgregarMes, "btAgregarMes")
        Me.btAgregarMes.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btAgregarMes.Name = "btAgregarMes"
        Me.ToolTip.SetToolTip(Me.btAgregarMes, resources.GetString("btAgregarMes.ToolTip"))
        '
        'lvLista
        '
        Me.lvLista.AlterRowColor = System.Drawing.Color.Silver
        Me.lvLista.AlterRowColors = False
        resources.ApplyResources(Me.lvLista, "lvLista")
        Me.lvLista.BorderColor = System.Drawing.Color.Silver
        Me.lvLista.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvLista.ColorSelected = True
        Me.lvLista.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader10, Me.ColumnHeader15, Me.ColumnHeader16})
        Me.lvLista.FullRowSelect = True
        Me.lvLista.GridLines = True
        Me.lvLista.Name = "lvLista"
        Me.lvLista.SelectedColor = System.Drawing.Color.LightSteelBlue
        Me.lvLista.SortInColumnClick = True
        Me.lvLista.Sorting = System.Windows.Forms.SortOrder.Ascending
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
        'ColumnHeader10
        '
        resources.ApplyResources(Me.ColumnHeader10, "ColumnHeader10")
        '
        'ColumnHeader15
        '
        resources.ApplyResources(Me.ColumnHeader15, "ColumnHeader15")
        '
        'ColumnHeader16
        '
        resources.ApplyResources(Me.ColumnHeader16, "ColumnHeader16")
        '
        'lvDiscursos
        '
        Me.lvDiscursos.AlterRowColor = System.Drawing.Color.Silver
        Me.lvDiscursos.AlterRowColors = False
        resources.ApplyResources(Me.lvDiscursos, "lvDiscursos")
        Me.lvDiscursos.BorderColor = System.Drawing.Color.Silver
        Me.lvDiscursos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvDiscursos.ColorSelected = True
        Me.lvDiscursos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Fecha, Me.Discurso, Me.Sala, Me.Estudiante, Me.Titulo, Me.Fuente, Me.Aspecto, Me.Marco, Me.Ayudantes, Me.IdASP, Me.IdMar, Me.IdDisc, Me.Cantico, Me.Visita, Me.Repaso, Me.Oracion})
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
        'Estudiante
        '
        resources.ApplyResources(Me.Estudiante, "Estudiante")
        '
        'Titulo
        '
        resources.ApplyResources(Me.Titulo, "Titulo")
        '
        'Fuente
        '
        resources.ApplyResources(Me.Fuente, "Fuente")
        '
        'Aspecto
        '
        resources.ApplyResources(Me.Aspecto, "Aspecto")
        '
        'Marco
        '
        resources.ApplyResources(Me.Marco, "Marco")
        '
        'Ayudantes
        '
        resources.ApplyResources(Me.Ayudantes, "Ayudantes")
        '
        'IdASP
        '
        resources.ApplyResources(Me.IdASP, "IdASP")
        '
        'IdMar
        '
        resources.ApplyResources(Me.IdMar, "IdMar")
        '
        'IdDisc
        '
        resources.ApplyResources(Me.IdDisc, "IdDisc")
        '
        'Cantico
        '
        resources.ApplyResources(Me.Cantico, "Cantico")
        '
        'Visita
        '
        resources.ApplyResources(Me.Visita, "Visita")
        '
        'Repaso
        '
        resources.ApplyResources(Me.Repaso, "Repaso")
        '
        'Oracion
        '
        resources.ApplyResources(Me.Oracion, "Oracion")
        '
        'lblCantico
        '
        resources.ApplyResources(Me.lblCantico, "lblCantico")
        Me.lblCantico.Name = "lblCantico"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'dtFecha
        '
        Me.dtFecha.BorderColor = System.Drawing.Color.LightGray
        Me.dtFecha.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtFecha.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.dtFecha, "dtFecha")
        Me.dtFecha.Name = "dtFecha"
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
        resources.ApplyResources(Me.btAgregar, "btAgregar")
        Me.btAgregar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btAgregar.Name = "btAgregar"
        Me.ToolTip.SetToolTip(Me.btAgregar, resources.GetString("btAgregar.ToolTip"))
        '
        'btImprimir
        '
        resources.ApplyResources(Me.btImprimir, "btImprimir")
        Me.btImprimir.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btImprimir.Name = "btImprimir"
        Me.ToolTip.SetToolTip(Me.btImprimir, resources.GetString("btImprimir.ToolTip"))
        '
        'btPreview
        '
        resources.ApplyResources(Me.btPreview, "btPreview")
        Me.btPreview.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btPreview.Name = "btPreview"
        Me.ToolTip.SetToolTip(Me.btPreview, resources.GetString("btPreview.ToolTip"))
        '
        'gbNormal
        '
        resources.ApplyResources(Me.gbNormal, "gbNormal")
        Me.gbNormal.Controls.Add(Me.btAgregar)
        Me.gbNormal.Controls.Add(Me.btImprimir)
        Me.gbNormal.Controls.Add(Me.btPreview)
        Me.gbNormal.Controls.Add(Me.btBorrar)
        Me.gbNormal.Name = "gbNormal"
        Me.gbNormal.TabStop = False
        '
        'frmPrintProg
        '
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.btCerrar
        Me.Controls.Add(Me.dtFecha)
        Me.Controls.Add(Me.btCerrar)
        Me.Controls.Add(Me.gbNormal)
        Me.Controls.Add(Me.paNormal)
        Me.Name = "frmPrintProg"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.paNormal.ResumeLayout(False)
        CType(Me.nudAnnoActual, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMesActual, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbNormal.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
