Partial Class frmEntregaAsig
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Puede modificarse usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    Friend WithEvents paNormal As melteLix.dormevanPanel
    Friend WithEvents lblCantico As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtFecha As melteLix.dormevanDateTimePicker
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents btCerrar As System.Windows.Forms.Button
    Friend WithEvents gbNormal As System.Windows.Forms.GroupBox
    Friend WithEvents lvDiscursos As melteLix.dormevanListView
    Friend WithEvents Fecha As System.Windows.Forms.ColumnHeader
    Friend WithEvents Discurso As System.Windows.Forms.ColumnHeader
    Friend WithEvents Titulo As System.Windows.Forms.ColumnHeader
    Friend WithEvents Fuente As System.Windows.Forms.ColumnHeader
    Friend WithEvents Ayudantes As System.Windows.Forms.ColumnHeader
    Friend WithEvents Sala As System.Windows.Forms.ColumnHeader
    Friend WithEvents Aspecto As System.Windows.Forms.ColumnHeader
    Friend WithEvents Marco As System.Windows.Forms.ColumnHeader
    Friend WithEvents Mensaje As System.Windows.Forms.ColumnHeader
    Friend WithEvents Estudiante As System.Windows.Forms.ColumnHeader
    Friend WithEvents IdASP As System.Windows.Forms.ColumnHeader
    Friend WithEvents IdMar As System.Windows.Forms.ColumnHeader
    Friend WithEvents IdDisc As System.Windows.Forms.ColumnHeader
    Friend WithEvents btAgregarMes As System.Windows.Forms.Button
    Friend WithEvents nudAnnoActual As melteLix.dormevanNumericUpDown
    Friend WithEvents nudMesActual As melteLix.dormevanNumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblEspecial As System.Windows.Forms.Label
    Friend WithEvents btGuardar As System.Windows.Forms.Button
    Friend WithEvents Id As System.Windows.Forms.ColumnHeader
    Friend WithEvents IdPro As System.Windows.Forms.ColumnHeader
    Friend WithEvents IdDisType As System.Windows.Forms.ColumnHeader
    Friend WithEvents btImprimir As System.Windows.Forms.Button
    Friend WithEvents btSoloSinEntregar As System.Windows.Forms.Button
    Friend WithEvents lblCantidad As System.Windows.Forms.Label
#End Region

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEntregaAsig))
        Me.paNormal = New melteLix.dormevanPanel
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
        Me.Mensaje = New System.Windows.Forms.ColumnHeader
        Me.IdASP = New System.Windows.Forms.ColumnHeader
        Me.IdMar = New System.Windows.Forms.ColumnHeader
        Me.IdDisc = New System.Windows.Forms.ColumnHeader
        Me.Id = New System.Windows.Forms.ColumnHeader
        Me.IdPro = New System.Windows.Forms.ColumnHeader
        Me.IdDisType = New System.Windows.Forms.ColumnHeader
        Me.lblCantidad = New System.Windows.Forms.Label
        Me.lblEspecial = New System.Windows.Forms.Label
        Me.nudAnnoActual = New melteLix.dormevanNumericUpDown
        Me.nudMesActual = New melteLix.dormevanNumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.btAgregarMes = New System.Windows.Forms.Button
        Me.lblCantico = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.dtFecha = New melteLix.dormevanDateTimePicker
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btCerrar = New System.Windows.Forms.Button
        Me.btGuardar = New System.Windows.Forms.Button
        Me.btImprimir = New System.Windows.Forms.Button
        Me.btSoloSinEntregar = New System.Windows.Forms.Button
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
        Me.paNormal.Controls.Add(Me.lvDiscursos)
        Me.paNormal.Controls.Add(Me.lblCantidad)
        Me.paNormal.Controls.Add(Me.lblEspecial)
        Me.paNormal.Controls.Add(Me.nudAnnoActual)
        Me.paNormal.Controls.Add(Me.nudMesActual)
        Me.paNormal.Controls.Add(Me.Label1)
        Me.paNormal.Controls.Add(Me.Label2)
        Me.paNormal.Controls.Add(Me.btAgregarMes)
        Me.paNormal.Controls.Add(Me.lblCantico)
        Me.paNormal.Controls.Add(Me.Label4)
        Me.paNormal.Controls.Add(Me.Label5)
        Me.paNormal.CurveMode = melteLix.CornerCurveMode.Standar
        Me.paNormal.GradientMode = melteLix.LinearGradientMode.Horizontal
        Me.paNormal.Name = "paNormal"
        '
        'lvDiscursos
        '
        Me.lvDiscursos.AlterRowColor = System.Drawing.Color.Silver
        Me.lvDiscursos.AlterRowColors = False
        resources.ApplyResources(Me.lvDiscursos, "lvDiscursos")
        Me.lvDiscursos.BorderColor = System.Drawing.Color.Silver
        Me.lvDiscursos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvDiscursos.CheckBoxes = True
        Me.lvDiscursos.ColorSelected = True
        Me.lvDiscursos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Fecha, Me.Discurso, Me.Sala, Me.Estudiante, Me.Titulo, Me.Fuente, Me.Aspecto, Me.Marco, Me.Ayudantes, Me.Mensaje, Me.IdASP, Me.IdMar, Me.IdDisc, Me.Id, Me.IdPro, Me.IdDisType})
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
        'Mensaje
        '
        resources.ApplyResources(Me.Mensaje, "Mensaje")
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
        'Id
        '
        resources.ApplyResources(Me.Id, "Id")
        '
        'IdPro
        '
        resources.ApplyResources(Me.IdPro, "IdPro")
        '
        'IdDisType
        '
        resources.ApplyResources(Me.IdDisType, "IdDisType")
        '
        'lblCantidad
        '
        resources.ApplyResources(Me.lblCantidad, "lblCantidad")
        Me.lblCantidad.Name = "lblCantidad"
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
        'Label5
        '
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
        'btCerrar
        '
        resources.ApplyResources(Me.btCerrar, "btCerrar")
        Me.btCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btCerrar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btCerrar.Name = "btCerrar"
        Me.ToolTip.SetToolTip(Me.btCerrar, resources.GetString("btCerrar.ToolTip"))
        '
        'btGuardar
        '
        Me.btGuardar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btGuardar, "btGuardar")
        Me.btGuardar.Name = "btGuardar"
        Me.ToolTip.SetToolTip(Me.btGuardar, resources.GetString("btGuardar.ToolTip"))
        '
        'btImprimir
        '
        Me.btImprimir.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btImprimir, "btImprimir")
        Me.btImprimir.Name = "btImprimir"
        Me.ToolTip.SetToolTip(Me.btImprimir, resources.GetString("btImprimir.ToolTip"))
        '
        'btSoloSinEntregar
        '
        Me.btSoloSinEntregar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btSoloSinEntregar, "btSoloSinEntregar")
        Me.btSoloSinEntregar.Name = "btSoloSinEntregar"
        Me.ToolTip.SetToolTip(Me.btSoloSinEntregar, resources.GetString("btSoloSinEntregar.ToolTip"))
        '
        'gbNormal
        '
        resources.ApplyResources(Me.gbNormal, "gbNormal")
        Me.gbNormal.Controls.Add(Me.btSoloSinEntregar)
        Me.gbNormal.Controls.Add(Me.btImprimir)
        Me.gbNormal.Controls.Add(Me.btGuardar)
        Me.gbNormal.Name = "gbNormal"
        Me.gbNormal.TabStop = False
        '
        'frmEntregaAsig
        '
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.btCerrar
        Me.Controls.Add(Me.dtFecha)
        Me.Controls.Add(Me.btCerrar)
        Me.Controls.Add(Me.gbNormal)
        Me.Controls.Add(Me.paNormal)
        Me.Name = "frmEntregaAsig"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.paNormal.ResumeLayout(False)
        CType(Me.nudAnnoActual, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMesActual, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbNormal.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
