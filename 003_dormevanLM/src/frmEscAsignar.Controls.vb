Partial Public Class frmEscAsignar
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEscAsignar))
        Me.paNormal = New System.Windows.Forms.GroupBox
        Me.paFecha = New System.Windows.Forms.Panel
        Me.spSalas = New melteLix.dormevanSpinner
        Me.Label4 = New System.Windows.Forms.Label
        Me.dtFecha = New melteLix.dormevanDateTimePicker
        Me.Label14 = New System.Windows.Forms.Label
        Me.lblEspecial = New System.Windows.Forms.Label
        Me.txtDetalle = New melteLix.dormevanTextBox
        Me.lblCantico = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lvAsignaciones = New melteLix.dormevanListView
        Me.IdA = New System.Windows.Forms.ColumnHeader
        Me.Estudiante = New System.Windows.Forms.ColumnHeader
        Me.Sala = New System.Windows.Forms.ColumnHeader
        Me.Aspecto = New System.Windows.Forms.ColumnHeader
        Me.Marco = New System.Windows.Forms.ColumnHeader
        Me.Ayudante = New System.Windows.Forms.ColumnHeader
        Me.EstadoA = New System.Windows.Forms.ColumnHeader
        Me.Asignacion = New System.Windows.Forms.ColumnHeader
        Me.Ejercicios = New System.Windows.Forms.ColumnHeader
        Me.Conclusion = New System.Windows.Forms.ColumnHeader
        Me.Tiempo = New System.Windows.Forms.ColumnHeader
        Me.Mensaje = New System.Windows.Forms.ColumnHeader
        Me.Comentario = New System.Windows.Forms.ColumnHeader
        Me.IdAsp = New System.Windows.Forms.ColumnHeader
        Me.IdMar = New System.Windows.Forms.ColumnHeader
        Me.Entregada = New System.Windows.Forms.ColumnHeader
        Me.TextoAdicional = New System.Windows.Forms.ColumnHeader
        Me.Label5 = New System.Windows.Forms.Label
        Me.lvLista = New melteLix.dormevanListView
        Me.ID = New System.Windows.Forms.ColumnHeader
        Me.Discurso = New System.Windows.Forms.ColumnHeader
        Me.Titulo = New System.Windows.Forms.ColumnHeader
        Me.Fuente = New System.Windows.Forms.ColumnHeader
        Me.SexoEst = New System.Windows.Forms.ColumnHeader
        Me.Cantidad = New System.Windows.Forms.ColumnHeader
        Me.IDDisc = New System.Windows.Forms.ColumnHeader
        Me.IDSex = New System.Windows.Forms.ColumnHeader
        Me.gbPartes = New System.Windows.Forms.GroupBox
        Me.paPartes = New System.Windows.Forms.Panel
        Me.Label15 = New System.Windows.Forms.Label
        Me.paFechaB = New System.Windows.Forms.Panel
        Me.spSalasB = New melteLix.dormevanSpinner
        Me.Label16 = New System.Windows.Forms.Label
        Me.dtFechaB = New melteLix.dormevanDateTimePicker
        Me.Label17 = New System.Windows.Forms.Label
        Me.gbNormal = New System.Windows.Forms.GroupBox
        Me.btHide = New System.Windows.Forms.Button
        Me.btTable = New System.Windows.Forms.Button
        Me.btAutomatic = New System.Windows.Forms.Button
        Me.btImprimir = New System.Windows.Forms.Button
        Me.btBorrar = New System.Windows.Forms.Button
        Me.btGuardar = New System.Windows.Forms.Button
        Me.btAsignar = New System.Windows.Forms.Button
        Me.btCancelar = New System.Windows.Forms.Button
        Me.btCerrar = New System.Windows.Forms.Button
        Me.btModificar = New System.Windows.Forms.Button
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btNoModificar = New System.Windows.Forms.Button
        Me.btSiModificar = New System.Windows.Forms.Button
        Me.btNoCalificar = New System.Windows.Forms.Button
        Me.btCalificar = New System.Windows.Forms.Button
        Me.btVerCalificar = New System.Windows.Forms.Button
        Me.btSeguimiento = New System.Windows.Forms.Button
        Me.lnkMarco = New System.Windows.Forms.LinkLabel
        Me.lnkAspecto = New System.Windows.Forms.LinkLabel
        Me.lnkEstudiante = New System.Windows.Forms.LinkLabel
        Me.lnkAyudante = New System.Windows.Forms.LinkLabel
        Me.btNextAO = New System.Windows.Forms.Button
        Me.btEst = New System.Windows.Forms.Button
        Me.btAyu = New System.Windows.Forms.Button
        Me.lnkTextoAdic = New System.Windows.Forms.LinkLabel
        Me.ckCompletar = New melteLix.dormevanTouchCheckBox
        Me.btAOs = New System.Windows.Forms.Button
        Me.btAOClose = New System.Windows.Forms.Button
        Me.btAdd = New System.Windows.Forms.Button
        Me.btNoModificarD = New System.Windows.Forms.Button
        Me.btSiModificarD = New System.Windows.Forms.Button
        Me.btAddAo = New System.Windows.Forms.Button
        Me.paValues = New melteLix.dormevanPanel
        Me.txtParte = New melteLix.dormevanTextBox
        Me.spSala = New melteLix.dormevanSpinner
        Me.lblParte = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtTextoAdicional = New melteLix.dormevanTextBox
        Me.txtId = New melteLix.dormevanFlexMaskEditBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtMensaje = New melteLix.dormevanTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtMarco = New melteLix.dormevanTextBox
        Me.txtEstudiante = New melteLix.dormevanTextBox
        Me.txtAspecto = New melteLix.dormevanTextBox
        Me.txtAyudante = New melteLix.dormevanTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.paCalificar = New melteLix.dormevanPanel
        Me.spinComments = New melteLix.dormevanSpinner
        Me.ckConclusion = New melteLix.dormevanTouchCheckBox
        Me.ckEjercicios = New melteLix.dormevanTouchCheckBox
        Me.ckAsignacion = New melteLix.dormevanTouchCheckBox
        Me.txtComentario = New melteLix.dormevanRichTextBoxEdit
        Me.txtTiempo = New melteLix.dormevanTextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblTiempo = New System.Windows.Forms.Label
        Me.lnkEstado = New System.Windows.Forms.LinkLabel
        Me.txtEstado = New melteLix.dormevanTextBox
        Me.ckEntregada = New melteLix.dormevanTouchCheckBox
        Me.lblTime = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lnkSeguimiento = New System.Windows.Forms.LinkLabel
        Me.paAOs = New melteLix.dormevanPanel
        Me.paDetalle = New melteLix.dormevanPanel
        Me.txtPagina = New melteLix.dormevanTextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtNombreD = New melteLix.dormevanTextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtDetalleD = New melteLix.dormevanTextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.lvDetalle = New melteLix.dormevanListView
        Me.DetNombre = New System.Windows.Forms.ColumnHeader
        Me.DetDetalle = New System.Windows.Forms.ColumnHeader
        Me.colPagina = New System.Windows.Forms.ColumnHeader
        Me.DetId = New System.Windows.Forms.ColumnHeader
        Me.Label9 = New System.Windows.Forms.Label
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.slPartes = New dormevan.Library.dormevanSpeechList
        Me.paNormal.SuspendLayout()
        Me.paFecha.SuspendLayout()
        Me.gbPartes.SuspendLayout()
        Me.paPartes.SuspendLayout()
        Me.paFechaB.SuspendLayout()
        Me.gbNormal.SuspendLayout()
        Me.paValues.SuspendLayout()
        Me.paCalificar.SuspendLayout()
        Me.paAOs.SuspendLayout()
        Me.paDetalle.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'paNormal
        '
        Me.paNormal.BackColor = System.Drawing.SystemColors.Control
        Me.paNormal.Controls.Add(Me.paFecha)
        Me.paNormal.Controls.Add(Me.lblEspecial)
        Me.paNormal.Controls.Add(Me.txtDetalle)
        Me.paNormal.Controls.Add(Me.lblCantico)
        Me.paNormal.Controls.Add(Me.Label3)
        Me.paNormal.Controls.Add(Me.lvAsignaciones)
        Me.paNormal.Controls.Add(Me.Label5)
        Me.paNormal.Controls.Add(Me.lvLista)
        Me.paNormal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.paNormal.Location = New System.Drawing.Point(0, 0)
        Me.paNormal.Name = "paNormal"
        Me.paNormal.Size = New System.Drawing.Size(780, 731)
        Me.paNormal.TabIndex = 0
        Me.paNormal.TabStop = False
        '
        'paFecha
        '
        Me.paFecha.Controls.Add(Me.spSalas)
        Me.paFecha.Controls.Add(Me.Label4)
        Me.paFecha.Controls.Add(Me.dtFecha)
        Me.paFecha.Controls.Add(Me.Label14)
        Me.paFecha.Location = New System.Drawing.Point(10, 14)
        Me.paFecha.Name = "paFecha"
        Me.paFecha.Size = New System.Drawing.Size(241, 60)
        Me.paFecha.TabIndex = 40
        '
        'spSalas
        '
        Me.spSalas.BackColor = System.Drawing.Color.Transparent
        Me.spSalas.Curvature = 1
        Me.spSalas.Increment = 1
        Me.spSalas.Location = New System.Drawing.Point(61, 29)
        Me.spSalas.Maximum = 1
        Me.spSalas.Minimum = 1
        Me.spSalas.Name = "spSalas"
        Me.spSalas.Size = New System.Drawing.Size(176, 28)
        Me.spSalas.TabIndex = 45
        Me.spSalas.Value = 1
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Orange
        Me.Label4.Location = New System.Drawing.Point(3, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 20)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Fecha"
        '
        'dtFecha
        '
        Me.dtFecha.BorderColor = System.Drawing.Color.LightGray
        Me.dtFecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtFecha.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.dtFecha.Location = New System.Drawing.Point(61, 6)
        Me.dtFecha.Name = "dtFecha"
        Me.dtFecha.Size = New System.Drawing.Size(176, 20)
        Me.dtFecha.TabIndex = 15
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Orange
        Me.Label14.Location = New System.Drawing.Point(3, 32)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(61, 20)
        Me.Label14.TabIndex = 36
        Me.Label14.Text = "Sala"
        '
        'lblEspecial
        '
        Me.lblEspecial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEspecial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblEspecial.Location = New System.Drawing.Point(672, 14)
        Me.lblEspecial.Name = "lblEspecial"
        Me.lblEspecial.Size = New System.Drawing.Size(93, 18)
        Me.lblEspecial.TabIndex = 20
        Me.lblEspecial.Text = "Especial"
        Me.lblEspecial.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblEspecial.Visible = False
        '
        'txtDetalle
        '
        Me.txtDetalle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDetalle.BorderColor = System.Drawing.SystemColors.Control
        Me.txtDetalle.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtDetalle.Location = New System.Drawing.Point(575, 35)
        Me.txtDetalle.Multiline = True
        Me.txtDetalle.Name = "txtDetalle"
        Me.txtDetalle.ReadOnly = True
        Me.txtDetalle.Size = New System.Drawing.Size(199, 27)
        Me.txtDetalle.TabIndex = 19
        Me.txtDetalle.Visible = False
        '
        'lblCantico
        '
        Me.lblCantico.Location = New System.Drawing.Point(680, 34)
        Me.lblCantico.Name = "lblCantico"
        Me.lblCantico.Size = New System.Drawing.Size(104, 16)
        Me.lblCantico.TabIndex = 18
        Me.lblCantico.Visible = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Orange
        Me.Label3.Location = New System.Drawing.Point(6, 354)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(183, 22)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Asignaciones"
        '
        'lvAsignaciones
        '
        Me.lvAsignaciones.AlterRowColor = System.Drawing.Color.Silver
        Me.lvAsignaciones.AlterRowColors = False
        Me.lvAsignaciones.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvAsignaciones.BorderColor = System.Drawing.Color.Empty
        Me.lvAsignaciones.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvAsignaciones.ColorSelected = True
        Me.lvAsignaciones.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.IdA, Me.Estudiante, Me.Sala, Me.Aspecto, Me.Marco, Me.Ayudante, Me.EstadoA, Me.Asignacion, Me.Ejercicios, Me.Conclusion, Me.Tiempo, Me.Mensaje, Me.Comentario, Me.IdAsp, Me.IdMar, Me.Entregada, Me.TextoAdicional})
        Me.lvAsignaciones.FullRowSelect = True
        Me.lvAsignaciones.GridLines = True
        Me.lvAsignaciones.HighlightColor = System.Drawing.Color.Empty
        Me.lvAsignaciones.Location = New System.Drawing.Point(9, 379)
        Me.lvAsignaciones.Name = "lvAsignaciones"
        Me.lvAsignaciones.SelectedColor = System.Drawing.Color.LightSteelBlue
        Me.lvAsignaciones.Size = New System.Drawing.Size(756, 346)
        Me.lvAsignaciones.SortInColumnClick = True
        Me.lvAsignaciones.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvAsignaciones.TabIndex = 15
        Me.lvAsignaciones.UseCompatibleStateImageBehavior = False
        Me.lvAsignaciones.View = System.Windows.Forms.View.Details
        '
        'IdA
        '
        Me.IdA.Text = "Id"
        Me.IdA.Width = 0
        '
        'Estudiante
        '
        Me.Estudiante.Text = "Participante"
        Me.Estudiante.Width = 130
        '
        'Sala
        '
        Me.Sala.Text = "Sala"
        Me.Sala.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Sala.Width = 67
        '
        'Aspecto
        '
        Me.Aspecto.Text = "Aspecto"
        Me.Aspecto.Width = 150
        '
        'Marco
        '
        Me.Marco.Text = "Marco"
        Me.Marco.Width = 0
        '
        'Ayudante
        '
        Me.Ayudante.Text = "Ayudante"
        Me.Ayudante.Width = 130
        '
        'EstadoA
        '
        Me.EstadoA.Text = "Estado"
        Me.EstadoA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.EstadoA.Width = 50
        '
        'Asignacion
        '
        Me.Asignacion.Text = "Asignacion"
        Me.Asignacion.Width = 30
        '
        'Ejercicios
        '
        Me.Ejercicios.Text = "Ejercicios"
        Me.Ejercicios.Width = 30
        '
        'Conclusion
        '
        Me.Conclusion.Text = "Conclusion"
        Me.Conclusion.Width = 30
        '
        'Tiempo
        '
        Me.Tiempo.Text = "Tiempo"
        '
        'Mensaje
        '
        Me.Mensaje.Text = "Mensaje"
        Me.Mensaje.Width = 100
        '
        'Comentario
        '
        Me.Comentario.Text = "Comentario"
        Me.Comentario.Width = 100
        '
        'IdAsp
        '
        Me.IdAsp.Text = "IdAsp"
        Me.IdAsp.Width = 0
        '
        'IdMar
        '
        Me.IdMar.Text = "IdMar"
        Me.IdMar.Width = 0
        '
        'Entregada
        '
        Me.Entregada.Text = "Entregada"
        Me.Entregada.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextoAdicional
        '
        Me.TextoAdicional.Text = "Texto Adicional"
        Me.TextoAdicional.Width = 250
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Orange
        Me.Label5.Location = New System.Drawing.Point(7, 78)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(198, 22)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Partes del Programa"
        '
        'lvLista
        '
        Me.lvLista.AlterRowColor = System.Drawing.Color.Silver
        Me.lvLista.AlterRowColors = False
        Me.lvLista.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvLista.BorderColor = System.Drawing.Color.Empty
        Me.lvLista.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvLista.ColorSelected = True
        Me.lvLista.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ID, Me.Discurso, Me.Titulo, Me.Fuente, Me.SexoEst, Me.Cantidad, Me.IDDisc, Me.IDSex})
        Me.lvLista.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvLista.FullRowSelect = True
        Me.lvLista.GridLines = True
        Me.lvLista.HideSelection = False
        Me.lvLista.HighlightColor = System.Drawing.Color.Empty
        Me.lvLista.Location = New System.Drawing.Point(10, 102)
        Me.lvLista.Name = "lvLista"
        Me.lvLista.SelectedColor = System.Drawing.Color.LightSteelBlue
        Me.lvLista.Size = New System.Drawing.Size(764, 249)
        Me.lvLista.SortInColumnClick = True
        Me.lvLista.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvLista.TabIndex = 0
        Me.lvLista.UseCompatibleStateImageBehavior = False
        Me.lvLista.View = System.Windows.Forms.View.Details
        '
        'ID
        '
        Me.ID.Text = "ID"
        Me.ID.Width = 35
        '
        'Discurso
        '
        Me.Discurso.Text = "Discurso"
        Me.Discurso.Width = 112
        '
        'Titulo
        '
        Me.Titulo.Text = "Titulo"
        Me.Titulo.Width = 100
        '
        'Fuente
        '
        Me.Fuente.Text = "Fuente"
        Me.Fuente.Width = 100
        '
        'SexoEst
        '
        Me.SexoEst.Text = "Sexo"
        Me.SexoEst.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.SexoEst.Width = 69
        '
        'Cantidad
        '
        Me.Cantidad.Text = "Cantidad"
        Me.Cantidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'IDDisc
        '
        Me.IDDisc.Text = "IDDisc"
        Me.IDDisc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.IDDisc.Width = 0
        '
        'IDSex
        '
        Me.IDSex.Text = "IDSex"
        Me.IDSex.Width = 0
        '
        'gbPartes
        '
        Me.gbPartes.Controls.Add(Me.slPartes)
        Me.gbPartes.Controls.Add(Me.paPartes)
        Me.gbPartes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbPartes.Location = New System.Drawing.Point(0, 0)
        Me.gbPartes.Name = "gbPartes"
        Me.gbPartes.Size = New System.Drawing.Size(359, 731)
        Me.gbPartes.TabIndex = 38
        Me.gbPartes.TabStop = False
        '
        'paPartes
        '
        Me.paPartes.Controls.Add(Me.Label15)
        Me.paPartes.Controls.Add(Me.paFechaB)
        Me.paPartes.Dock = System.Windows.Forms.DockStyle.Top
        Me.paPartes.Location = New System.Drawing.Point(3, 16)
        Me.paPartes.Name = "paPartes"
        Me.paPartes.Size = New System.Drawing.Size(353, 79)
        Me.paPartes.TabIndex = 42
        '
        'Label15
        '
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Orange
        Me.Label15.Location = New System.Drawing.Point(243, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(110, 79)
        Me.Label15.TabIndex = 42
        Me.Label15.Text = "Lista de Asignaciones"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'paFechaB
        '
        Me.paFechaB.Controls.Add(Me.spSalasB)
        Me.paFechaB.Controls.Add(Me.Label16)
        Me.paFechaB.Controls.Add(Me.dtFechaB)
        Me.paFechaB.Controls.Add(Me.Label17)
        Me.paFechaB.Dock = System.Windows.Forms.DockStyle.Left
        Me.paFechaB.Location = New System.Drawing.Point(0, 0)
        Me.paFechaB.Name = "paFechaB"
        Me.paFechaB.Size = New System.Drawing.Size(243, 79)
        Me.paFechaB.TabIndex = 41
        Me.paFechaB.Visible = False
        '
        'spSalasB
        '
        Me.spSalasB.BackColor = System.Drawing.Color.Transparent
        Me.spSalasB.Curvature = 1
        Me.spSalasB.Increment = 1
        Me.spSalasB.Location = New System.Drawing.Point(61, 36)
        Me.spSalasB.Maximum = 1
        Me.spSalasB.Minimum = 1
        Me.spSalasB.Name = "spSalasB"
        Me.spSalasB.Size = New System.Drawing.Size(176, 28)
        Me.spSalasB.TabIndex = 45
        Me.spSalasB.Value = 1
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Orange
        Me.Label16.Location = New System.Drawing.Point(3, 13)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(52, 20)
        Me.Label16.TabIndex = 17
        Me.Label16.Text = "Fecha"
        '
        'dtFechaB
        '
        Me.dtFechaB.BorderColor = System.Drawing.Color.LightGray
        Me.dtFechaB.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtFechaB.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.dtFechaB.Location = New System.Drawing.Point(61, 13)
        Me.dtFechaB.Name = "dtFechaB"
        Me.dtFechaB.Size = New System.Drawing.Size(176, 20)
        Me.dtFechaB.TabIndex = 15
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Orange
        Me.Label17.Location = New System.Drawing.Point(3, 37)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(61, 20)
        Me.Label17.TabIndex = 36
        Me.Label17.Text = "Sala"
        '
        'gbNormal
        '
        Me.gbNormal.Controls.Add(Me.btHide)
        Me.gbNormal.Controls.Add(Me.btTable)
        Me.gbNormal.Controls.Add(Me.btAutomatic)
        Me.gbNormal.Controls.Add(Me.btImprimir)
        Me.gbNormal.Controls.Add(Me.btBorrar)
        Me.gbNormal.Controls.Add(Me.btGuardar)
        Me.gbNormal.Controls.Add(Me.btAsignar)
        Me.gbNormal.Controls.Add(Me.btCancelar)
        Me.gbNormal.Controls.Add(Me.btCerrar)
        Me.gbNormal.Controls.Add(Me.btModificar)
        Me.gbNormal.Dock = System.Windows.Forms.DockStyle.Right
        Me.gbNormal.Location = New System.Drawing.Point(1143, 0)
        Me.gbNormal.Name = "gbNormal"
        Me.gbNormal.Size = New System.Drawing.Size(64, 731)
        Me.gbNormal.TabIndex = 1
        Me.gbNormal.TabStop = False
        '
        'btHide
        '
        Me.btHide.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btHide.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btHide.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btHide.Location = New System.Drawing.Point(8, 256)
        Me.btHide.Name = "btHide"
        Me.btHide.Size = New System.Drawing.Size(48, 40)
        Me.btHide.TabIndex = 24
        Me.btHide.TabStop = False
        Me.ToolTip.SetToolTip(Me.btHide, "Ocultar listados normales")
        '
        'btTable
        '
        Me.btTable.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btTable.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btTable.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btTable.Location = New System.Drawing.Point(8, 172)
        Me.btTable.Name = "btTable"
        Me.btTable.Size = New System.Drawing.Size(48, 40)
        Me.btTable.TabIndex = 22
        Me.btTable.TabStop = False
        Me.ToolTip.SetToolTip(Me.btTable, "Tabla de Seguimiento")
        '
        'btAutomatic
        '
        Me.btAutomatic.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btAutomatic.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btAutomatic.Location = New System.Drawing.Point(8, 94)
        Me.btAutomatic.Name = "btAutomatic"
        Me.btAutomatic.Size = New System.Drawing.Size(48, 40)
        Me.btAutomatic.TabIndex = 23
        Me.btAutomatic.TabStop = False
        Me.ToolTip.SetToolTip(Me.btAutomatic, "Asignar Automaticamente")
        '
        'btImprimir
        '
        Me.btImprimir.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btImprimir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btImprimir.Location = New System.Drawing.Point(8, 133)
        Me.btImprimir.Name = "btImprimir"
        Me.btImprimir.Size = New System.Drawing.Size(48, 40)
        Me.btImprimir.TabIndex = 4
        Me.btImprimir.TabStop = False
        Me.ToolTip.SetToolTip(Me.btImprimir, "Imprimir Asignaciones")
        '
        'btBorrar
        '
        Me.btBorrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btBorrar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btBorrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btBorrar.Location = New System.Drawing.Point(8, 556)
        Me.btBorrar.Name = "btBorrar"
        Me.btBorrar.Size = New System.Drawing.Size(48, 40)
        Me.btBorrar.TabIndex = 3
        Me.btBorrar.TabStop = False
        Me.ToolTip.SetToolTip(Me.btBorrar, "Borrar")
        '
        'btGuardar
        '
        Me.btGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btGuardar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btGuardar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btGuardar.Location = New System.Drawing.Point(8, 17)
        Me.btGuardar.Name = "btGuardar"
        Me.btGuardar.Size = New System.Drawing.Size(48, 40)
        Me.btGuardar.TabIndex = 20
        Me.btGuardar.TabStop = False
        Me.ToolTip.SetToolTip(Me.btGuardar, "Guardar")
        '
        'btAsignar
        '
        Me.btAsignar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btAsignar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btAsignar.Location = New System.Drawing.Point(8, 55)
        Me.btAsignar.Name = "btAsignar"
        Me.btAsignar.Size = New System.Drawing.Size(48, 40)
        Me.btAsignar.TabIndex = 2
        Me.btAsignar.TabStop = False
        Me.ToolTip.SetToolTip(Me.btAsignar, "Asignar")
        '
        'btCancelar
        '
        Me.btCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btCancelar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btCancelar.Location = New System.Drawing.Point(8, 634)
        Me.btCancelar.Name = "btCancelar"
        Me.btCancelar.Size = New System.Drawing.Size(48, 40)
        Me.btCancelar.TabIndex = 18
        Me.btCancelar.TabStop = False
        Me.ToolTip.SetToolTip(Me.btCancelar, "Cancelar")
        '
        'btCerrar
        '
        Me.btCerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btCerrar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btCerrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btCerrar.Location = New System.Drawing.Point(8, 673)
        Me.btCerrar.Name = "btCerrar"
        Me.btCerrar.Size = New System.Drawing.Size(48, 40)
        Me.btCerrar.TabIndex = 17
        Me.btCerrar.TabStop = False
        Me.ToolTip.SetToolTip(Me.btCerrar, "Cerrar")
        '
        'btModificar
        '
        Me.btModificar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btModificar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btModificar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btModificar.Location = New System.Drawing.Point(8, 595)
        Me.btModificar.Name = "btModificar"
        Me.btModificar.Size = New System.Drawing.Size(48, 40)
        Me.btModificar.TabIndex = 1
        Me.btModificar.TabStop = False
        Me.ToolTip.SetToolTip(Me.btModificar, "Modificar")
        '
        'btNoModificar
        '
        Me.btNoModificar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btNoModificar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btNoModificar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btNoModificar.Location = New System.Drawing.Point(430, 215)
        Me.btNoModificar.Name = "btNoModificar"
        Me.btNoModificar.Size = New System.Drawing.Size(48, 40)
        Me.btNoModificar.TabIndex = 9
        Me.btNoModificar.TabStop = False
        Me.ToolTip.SetToolTip(Me.btNoModificar, "Cancelar")
        '
        'btSiModificar
        '
        Me.btSiModificar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btSiModificar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btSiModificar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btSiModificar.Location = New System.Drawing.Point(430, 39)
        Me.btSiModificar.Name = "btSiModificar"
        Me.btSiModificar.Size = New System.Drawing.Size(48, 40)
        Me.btSiModificar.TabIndex = 8
        Me.btSiModificar.TabStop = False
        Me.ToolTip.SetToolTip(Me.btSiModificar, "Modificar")
        '
        'btNoCalificar
        '
        Me.btNoCalificar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btNoCalificar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btNoCalificar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btNoCalificar.Location = New System.Drawing.Point(431, 50)
        Me.btNoCalificar.Name = "btNoCalificar"
        Me.btNoCalificar.Size = New System.Drawing.Size(48, 40)
        Me.btNoCalificar.TabIndex = 8
        Me.btNoCalificar.TabStop = False
        Me.ToolTip.SetToolTip(Me.btNoCalificar, "Cerrar Ventana de Datos")
        Me.btNoCalificar.Visible = False
        '
        'btCalificar
        '
        Me.btCalificar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btCalificar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btCalificar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btCalificar.Location = New System.Drawing.Point(431, 11)
        Me.btCalificar.Name = "btCalificar"
        Me.btCalificar.Size = New System.Drawing.Size(48, 40)
        Me.btCalificar.TabIndex = 7
        Me.btCalificar.TabStop = False
        Me.ToolTip.SetToolTip(Me.btCalificar, "Calificar")
        '
        'btVerCalificar
        '
        Me.btVerCalificar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btVerCalificar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btVerCalificar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btVerCalificar.Location = New System.Drawing.Point(430, 117)
        Me.btVerCalificar.Name = "btVerCalificar"
        Me.btVerCalificar.Size = New System.Drawing.Size(48, 40)
        Me.btVerCalificar.TabIndex = 7
        Me.btVerCalificar.TabStop = False
        Me.ToolTip.SetToolTip(Me.btVerCalificar, "Calificar")
        '
        'btSeguimiento
        '
        Me.btSeguimiento.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btSeguimiento.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btSeguimiento.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btSeguimiento.Location = New System.Drawing.Point(430, 78)
        Me.btSeguimiento.Name = "btSeguimiento"
        Me.btSeguimiento.Size = New System.Drawing.Size(48, 40)
        Me.btSeguimiento.TabIndex = 10
        Me.btSeguimiento.TabStop = False
        Me.ToolTip.SetToolTip(Me.btSeguimiento, "Seguimiento")
        '
        'lnkMarco
        '
        Me.lnkMarco.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkMarco.LinkColor = System.Drawing.Color.Black
        Me.lnkMarco.Location = New System.Drawing.Point(8, 122)
        Me.lnkMarco.Name = "lnkMarco"
        Me.lnkMarco.Size = New System.Drawing.Size(56, 18)
        Me.lnkMarco.TabIndex = 4
        Me.lnkMarco.TabStop = True
        Me.lnkMarco.Text = "Marco"
        Me.ToolTip.SetToolTip(Me.lnkMarco, "Lista completa de marcos de circunstancias")
        Me.lnkMarco.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'lnkAspecto
        '
        Me.lnkAspecto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkAspecto.LinkColor = System.Drawing.Color.Black
        Me.lnkAspecto.Location = New System.Drawing.Point(8, 89)
        Me.lnkAspecto.Name = "lnkAspecto"
        Me.lnkAspecto.Size = New System.Drawing.Size(69, 18)
        Me.lnkAspecto.TabIndex = 3
        Me.lnkAspecto.TabStop = True
        Me.lnkAspecto.Text = "Aspecto"
        Me.ToolTip.SetToolTip(Me.lnkAspecto, "Lista Completa de Aspectos asignables")
        Me.lnkAspecto.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'lnkEstudiante
        '
        Me.lnkEstudiante.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkEstudiante.LinkColor = System.Drawing.Color.Black
        Me.lnkEstudiante.Location = New System.Drawing.Point(8, 41)
        Me.lnkEstudiante.Name = "lnkEstudiante"
        Me.lnkEstudiante.Size = New System.Drawing.Size(83, 18)
        Me.lnkEstudiante.TabIndex = 1
        Me.lnkEstudiante.TabStop = True
        Me.lnkEstudiante.Text = "Participante"
        Me.ToolTip.SetToolTip(Me.lnkEstudiante, "Lista Completa de Estudiantes asignables")
        Me.lnkEstudiante.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'lnkAyudante
        '
        Me.lnkAyudante.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkAyudante.LinkColor = System.Drawing.Color.Black
        Me.lnkAyudante.Location = New System.Drawing.Point(8, 65)
        Me.lnkAyudante.Name = "lnkAyudante"
        Me.lnkAyudante.Size = New System.Drawing.Size(71, 18)
        Me.lnkAyudante.TabIndex = 2
        Me.lnkAyudante.TabStop = True
        Me.lnkAyudante.Text = "Ayudante"
        Me.ToolTip.SetToolTip(Me.lnkAyudante, "Lista Completa ded Ayudantes asignables")
        Me.lnkAyudante.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'btNextAO
        '
        Me.btNextAO.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btNextAO.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btNextAO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btNextAO.Location = New System.Drawing.Point(388, 87)
        Me.btNextAO.Name = "btNextAO"
        Me.btNextAO.Size = New System.Drawing.Size(36, 31)
        Me.btNextAO.TabIndex = 36
        Me.btNextAO.TabStop = False
        Me.btNextAO.Text = "---"
        Me.ToolTip.SetToolTip(Me.btNextAO, resources.GetString("btNextAO.ToolTip"))
        '
        'btEst
        '
        Me.btEst.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btEst.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btEst.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btEst.Location = New System.Drawing.Point(388, 39)
        Me.btEst.Name = "btEst"
        Me.btEst.Size = New System.Drawing.Size(36, 20)
        Me.btEst.TabIndex = 37
        Me.btEst.TabStop = False
        Me.btEst.Text = "---"
        Me.btEst.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip.SetToolTip(Me.btEst, resources.GetString("btEst.ToolTip"))
        '
        'btAyu
        '
        Me.btAyu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btAyu.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btAyu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btAyu.Location = New System.Drawing.Point(388, 63)
        Me.btAyu.Name = "btAyu"
        Me.btAyu.Size = New System.Drawing.Size(36, 20)
        Me.btAyu.TabIndex = 38
        Me.btAyu.TabStop = False
        Me.btAyu.Text = "---"
        Me.ToolTip.SetToolTip(Me.btAyu, "Siguientes Ayudantes")
        '
        'lnkTextoAdic
        '
        Me.lnkTextoAdic.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkTextoAdic.LinkColor = System.Drawing.Color.Black
        Me.lnkTextoAdic.Location = New System.Drawing.Point(434, 174)
        Me.lnkTextoAdic.Name = "lnkTextoAdic"
        Me.lnkTextoAdic.Size = New System.Drawing.Size(48, 36)
        Me.lnkTextoAdic.TabIndex = 40
        Me.lnkTextoAdic.TabStop = True
        Me.lnkTextoAdic.Text = "Texto Adicional"
        Me.lnkTextoAdic.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip.SetToolTip(Me.lnkTextoAdic, "Texto a imprimir en la parte posterior de la parte")
        Me.lnkTextoAdic.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'ckCompletar
        '
        Me.ckCompletar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckCompletar.BackColor = System.Drawing.Color.Transparent
        Me.ckCompletar.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ckCompletar.Checked = True
        Me.ckCompletar.Location = New System.Drawing.Point(110, 172)
        Me.ckCompletar.Name = "ckCompletar"
        Me.ckCompletar.Size = New System.Drawing.Size(99, 23)
        Me.ckCompletar.TabIndex = 38
        Me.ckCompletar.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ckCompletar.Texto = "Completar"
        Me.ToolTip.SetToolTip(Me.ckCompletar, "Al estar seleccionada, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "se procede a cerrar la opción de calificar com" & _
                "pleta" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "cuado se termina de marcar la calificación")
        '
        'btAOs
        '
        Me.btAOs.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btAOs.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btAOs.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btAOs.Location = New System.Drawing.Point(430, 115)
        Me.btAOs.Name = "btAOs"
        Me.btAOs.Size = New System.Drawing.Size(48, 40)
        Me.btAOs.TabIndex = 39
        Me.btAOs.TabStop = False
        Me.ToolTip.SetToolTip(Me.btAOs, "Ver detalles del AO")
        '
        'btAOClose
        '
        Me.btAOClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btAOClose.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btAOClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btAOClose.Location = New System.Drawing.Point(356, 437)
        Me.btAOClose.Name = "btAOClose"
        Me.btAOClose.Size = New System.Drawing.Size(48, 40)
        Me.btAOClose.TabIndex = 41
        Me.btAOClose.TabStop = False
        Me.ToolTip.SetToolTip(Me.btAOClose, "Cerrar Ventana de AO")
        '
        'btAdd
        '
        Me.btAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btAdd.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btAdd.Location = New System.Drawing.Point(8, 437)
        Me.btAdd.Name = "btAdd"
        Me.btAdd.Size = New System.Drawing.Size(48, 40)
        Me.btAdd.TabIndex = 40
        Me.btAdd.TabStop = False
        Me.ToolTip.SetToolTip(Me.btAdd, "Cerrar Ventana de Datos")
        '
        'btNoModificarD
        '
        Me.btNoModificarD.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btNoModificarD.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btNoModificarD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btNoModificarD.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btNoModificarD.Location = New System.Drawing.Point(306, 47)
        Me.btNoModificarD.Name = "btNoModificarD"
        Me.btNoModificarD.Size = New System.Drawing.Size(48, 40)
        Me.btNoModificarD.TabIndex = 5
        Me.ToolTip.SetToolTip(Me.btNoModificarD, "Cancelar")
        '
        'btSiModificarD
        '
        Me.btSiModificarD.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btSiModificarD.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btSiModificarD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btSiModificarD.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btSiModificarD.Location = New System.Drawing.Point(306, 8)
        Me.btSiModificarD.Name = "btSiModificarD"
        Me.btSiModificarD.Size = New System.Drawing.Size(48, 40)
        Me.btSiModificarD.TabIndex = 4
        Me.ToolTip.SetToolTip(Me.btSiModificarD, "Modificar")
        '
        'btAddAo
        '
        Me.btAddAo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btAddAo.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btAddAo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btAddAo.Location = New System.Drawing.Point(62, 437)
        Me.btAddAo.Name = "btAddAo"
        Me.btAddAo.Size = New System.Drawing.Size(48, 40)
        Me.btAddAo.TabIndex = 43
        Me.btAddAo.TabStop = False
        Me.ToolTip.SetToolTip(Me.btAddAo, "Cerrar Ventana de Datos")
        '
        'paValues
        '
        Me.paValues.BackColor = System.Drawing.Color.WhiteSmoke
        Me.paValues.BackColor2 = System.Drawing.Color.WhiteSmoke
        Me.paValues.BorderColor = System.Drawing.Color.DimGray
        Me.paValues.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paValues.BorderWidth = 2
        Me.paValues.Controls.Add(Me.txtParte)
        Me.paValues.Controls.Add(Me.spSala)
        Me.paValues.Controls.Add(Me.lblParte)
        Me.paValues.Controls.Add(Me.Label10)
        Me.paValues.Controls.Add(Me.lnkTextoAdic)
        Me.paValues.Controls.Add(Me.txtTextoAdicional)
        Me.paValues.Controls.Add(Me.btAyu)
        Me.paValues.Controls.Add(Me.btEst)
        Me.paValues.Controls.Add(Me.btNextAO)
        Me.paValues.Controls.Add(Me.btSeguimiento)
        Me.paValues.Controls.Add(Me.btVerCalificar)
        Me.paValues.Controls.Add(Me.txtId)
        Me.paValues.Controls.Add(Me.Label6)
        Me.paValues.Controls.Add(Me.txtMensaje)
        Me.paValues.Controls.Add(Me.Label1)
        Me.paValues.Controls.Add(Me.lnkMarco)
        Me.paValues.Controls.Add(Me.txtMarco)
        Me.paValues.Controls.Add(Me.txtEstudiante)
        Me.paValues.Controls.Add(Me.lnkAspecto)
        Me.paValues.Controls.Add(Me.txtAspecto)
        Me.paValues.Controls.Add(Me.lnkEstudiante)
        Me.paValues.Controls.Add(Me.lnkAyudante)
        Me.paValues.Controls.Add(Me.txtAyudante)
        Me.paValues.Controls.Add(Me.Label2)
        Me.paValues.Controls.Add(Me.btNoModificar)
        Me.paValues.Controls.Add(Me.btSiModificar)
        Me.paValues.Curvature = 10
        Me.paValues.CurveMode = melteLix.CornerCurveMode.Both
        Me.paValues.GradientMode = melteLix.LinearGradientMode.None
        Me.paValues.Location = New System.Drawing.Point(12, 2)
        Me.paValues.Name = "paValues"
        Me.paValues.Size = New System.Drawing.Size(487, 275)
        Me.paValues.TabIndex = 4
        Me.paValues.Visible = False
        '
        'txtParte
        '
        Me.txtParte.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtParte.BorderColor = System.Drawing.Color.LightGray
        Me.txtParte.ForeColor = System.Drawing.Color.Black
        Me.txtParte.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtParte.Location = New System.Drawing.Point(85, 156)
        Me.txtParte.Multiline = True
        Me.txtParte.Name = "txtParte"
        Me.txtParte.Size = New System.Drawing.Size(339, 59)
        Me.txtParte.TabIndex = 41
        '
        'spSala
        '
        Me.spSala.BackColor = System.Drawing.Color.Transparent
        Me.spSala.Curvature = 1
        Me.spSala.Increment = 1
        Me.spSala.Location = New System.Drawing.Point(85, 8)
        Me.spSala.Maximum = 0
        Me.spSala.Minimum = 0
        Me.spSala.Name = "spSala"
        Me.spSala.Size = New System.Drawing.Size(122, 28)
        Me.spSala.TabIndex = 44
        Me.spSala.Value = 0
        '
        'lblParte
        '
        Me.lblParte.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblParte.ForeColor = System.Drawing.Color.Orange
        Me.lblParte.Location = New System.Drawing.Point(217, 13)
        Me.lblParte.Name = "lblParte"
        Me.lblParte.Size = New System.Drawing.Size(214, 20)
        Me.lblParte.TabIndex = 43
        Me.lblParte.Text = "Parte #"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(7, 156)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(83, 42)
        Me.Label10.TabIndex = 42
        Me.Label10.Text = "Detalle de asignación:"
        '
        'txtTextoAdicional
        '
        Me.txtTextoAdicional.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTextoAdicional.BackColor = System.Drawing.Color.White
        Me.txtTextoAdicional.BorderColor = System.Drawing.Color.LightGray
        Me.txtTextoAdicional.ForeColor = System.Drawing.Color.Black
        Me.txtTextoAdicional.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtTextoAdicional.Location = New System.Drawing.Point(85, 284)
        Me.txtTextoAdicional.Multiline = True
        Me.txtTextoAdicional.Name = "txtTextoAdicional"
        Me.txtTextoAdicional.Size = New System.Drawing.Size(339, 50)
        Me.txtTextoAdicional.TabIndex = 39
        Me.txtTextoAdicional.Visible = False
        '
        'txtId
        '
        Me.txtId.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtId.BorderColor = System.Drawing.Color.LightGray
        Me.txtId.ForeColor = System.Drawing.Color.Black
        Me.txtId.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtId.Location = New System.Drawing.Point(578, 7)
        Me.txtId.Mask = "999999"
        Me.txtId.Name = "txtId"
        Me.txtId.Size = New System.Drawing.Size(375, 20)
        Me.txtId.TabIndex = 33
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(501, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 16)
        Me.Label6.TabIndex = 34
        Me.Label6.Text = "Id"
        '
        'txtMensaje
        '
        Me.txtMensaje.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMensaje.BorderColor = System.Drawing.Color.LightGray
        Me.txtMensaje.ForeColor = System.Drawing.Color.Black
        Me.txtMensaje.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtMensaje.Location = New System.Drawing.Point(84, 221)
        Me.txtMensaje.Multiline = True
        Me.txtMensaje.Name = "txtMensaje"
        Me.txtMensaje.Size = New System.Drawing.Size(339, 43)
        Me.txtMensaje.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 220)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 18)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "Mensaje"
        '
        'txtMarco
        '
        Me.txtMarco.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMarco.BackColor = System.Drawing.Color.White
        Me.txtMarco.BorderColor = System.Drawing.Color.LightGray
        Me.txtMarco.ForeColor = System.Drawing.Color.Black
        Me.txtMarco.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtMarco.Location = New System.Drawing.Point(85, 122)
        Me.txtMarco.Multiline = True
        Me.txtMarco.Name = "txtMarco"
        Me.txtMarco.ReadOnly = True
        Me.txtMarco.Size = New System.Drawing.Size(339, 31)
        Me.txtMarco.TabIndex = 26
        '
        'txtEstudiante
        '
        Me.txtEstudiante.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEstudiante.BackColor = System.Drawing.Color.White
        Me.txtEstudiante.BorderColor = System.Drawing.Color.LightGray
        Me.txtEstudiante.ForeColor = System.Drawing.Color.Black
        Me.txtEstudiante.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtEstudiante.Location = New System.Drawing.Point(85, 39)
        Me.txtEstudiante.Name = "txtEstudiante"
        Me.txtEstudiante.ReadOnly = True
        Me.txtEstudiante.Size = New System.Drawing.Size(301, 20)
        Me.txtEstudiante.TabIndex = 22
        '
        'txtAspecto
        '
        Me.txtAspecto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAspecto.BackColor = System.Drawing.Color.White
        Me.txtAspecto.BorderColor = System.Drawing.Color.LightGray
        Me.txtAspecto.ForeColor = System.Drawing.Color.Black
        Me.txtAspecto.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtAspecto.Location = New System.Drawing.Point(85, 87)
        Me.txtAspecto.Multiline = True
        Me.txtAspecto.Name = "txtAspecto"
        Me.txtAspecto.ReadOnly = True
        Me.txtAspecto.Size = New System.Drawing.Size(301, 31)
        Me.txtAspecto.TabIndex = 24
        '
        'txtAyudante
        '
        Me.txtAyudante.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAyudante.BackColor = System.Drawing.Color.White
        Me.txtAyudante.BorderColor = System.Drawing.Color.LightGray
        Me.txtAyudante.ForeColor = System.Drawing.Color.Black
        Me.txtAyudante.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtAyudante.Location = New System.Drawing.Point(85, 63)
        Me.txtAyudante.Name = "txtAyudante"
        Me.txtAyudante.ReadOnly = True
        Me.txtAyudante.Size = New System.Drawing.Size(301, 20)
        Me.txtAyudante.TabIndex = 20
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Orange
        Me.Label2.Location = New System.Drawing.Point(8, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 20)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Sala"
        '
        'paCalificar
        '
        Me.paCalificar.BackColor = System.Drawing.Color.WhiteSmoke
        Me.paCalificar.BackColor2 = System.Drawing.Color.WhiteSmoke
        Me.paCalificar.BorderColor = System.Drawing.Color.DimGray
        Me.paCalificar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paCalificar.BorderWidth = 2
        Me.paCalificar.Controls.Add(Me.spinComments)
        Me.paCalificar.Controls.Add(Me.ckConclusion)
        Me.paCalificar.Controls.Add(Me.ckEjercicios)
        Me.paCalificar.Controls.Add(Me.ckAsignacion)
        Me.paCalificar.Controls.Add(Me.txtComentario)
        Me.paCalificar.Controls.Add(Me.txtTiempo)
        Me.paCalificar.Controls.Add(Me.Label8)
        Me.paCalificar.Controls.Add(Me.lblTiempo)
        Me.paCalificar.Controls.Add(Me.btAOs)
        Me.paCalificar.Controls.Add(Me.ckCompletar)
        Me.paCalificar.Controls.Add(Me.lnkEstado)
        Me.paCalificar.Controls.Add(Me.txtEstado)
        Me.paCalificar.Controls.Add(Me.ckEntregada)
        Me.paCalificar.Controls.Add(Me.btCalificar)
        Me.paCalificar.Controls.Add(Me.lblTime)
        Me.paCalificar.Controls.Add(Me.Label7)
        Me.paCalificar.Controls.Add(Me.lnkSeguimiento)
        Me.paCalificar.Controls.Add(Me.btNoCalificar)
        Me.paCalificar.Curvature = 10
        Me.paCalificar.CurveMode = melteLix.CornerCurveMode.BottomBoth
        Me.paCalificar.GradientMode = melteLix.LinearGradientMode.None
        Me.paCalificar.Location = New System.Drawing.Point(13, 279)
        Me.paCalificar.Name = "paCalificar"
        Me.paCalificar.Size = New System.Drawing.Size(487, 207)
        Me.paCalificar.TabIndex = 21
        Me.paCalificar.Visible = False
        '
        'spinComments
        '
        Me.spinComments.BackColor = System.Drawing.Color.Transparent
        Me.spinComments.Curvature = 1
        Me.spinComments.Increment = 1
        Me.spinComments.Location = New System.Drawing.Point(215, 168)
        Me.spinComments.Maximum = 25
        Me.spinComments.Minimum = 0
        Me.spinComments.Name = "spinComments"
        Me.spinComments.Size = New System.Drawing.Size(207, 28)
        Me.spinComments.TabIndex = 45
        Me.spinComments.Value = 0
        '
        'ckConclusion
        '
        Me.ckConclusion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckConclusion.BackColor = System.Drawing.Color.Transparent
        Me.ckConclusion.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ckConclusion.Checked = False
        Me.ckConclusion.Location = New System.Drawing.Point(389, 172)
        Me.ckConclusion.Name = "ckConclusion"
        Me.ckConclusion.Size = New System.Drawing.Size(93, 23)
        Me.ckConclusion.TabIndex = 3
        Me.ckConclusion.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ckConclusion.Texto = "Concluida"
        '
        'ckEjercicios
        '
        Me.ckEjercicios.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckEjercicios.BackColor = System.Drawing.Color.Transparent
        Me.ckEjercicios.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ckEjercicios.Checked = False
        Me.ckEjercicios.Location = New System.Drawing.Point(295, 172)
        Me.ckEjercicios.Name = "ckEjercicios"
        Me.ckEjercicios.Size = New System.Drawing.Size(92, 23)
        Me.ckEjercicios.TabIndex = 2
        Me.ckEjercicios.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ckEjercicios.Texto = "Ejercicios"
        '
        'ckAsignacion
        '
        Me.ckAsignacion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckAsignacion.BackColor = System.Drawing.Color.Transparent
        Me.ckAsignacion.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ckAsignacion.Checked = False
        Me.ckAsignacion.Location = New System.Drawing.Point(202, 172)
        Me.ckAsignacion.Name = "ckAsignacion"
        Me.ckAsignacion.Size = New System.Drawing.Size(92, 23)
        Me.ckAsignacion.TabIndex = 46
        Me.ckAsignacion.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ckAsignacion.Texto = "Asignada"
        '
        'txtComentario
        '
        Me.txtComentario.AcceptsTab = False
        Me.txtComentario.AutoWordSelection = True
        Me.txtComentario.BackColor = System.Drawing.Color.White
        Me.txtComentario.DetectURLs = False
        Me.txtComentario.IsReadOnly = False
        Me.txtComentario.Location = New System.Drawing.Point(85, 41)
        Me.txtComentario.Name = "txtComentario"
        Me.txtComentario.RichTextBox.AutoWordSelection = True
        Me.txtComentario.RichTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtComentario.RichTextBox.DetectUrls = False
        Me.txtComentario.RichTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtComentario.RichTextBox.Location = New System.Drawing.Point(0, 0)
        Me.txtComentario.RichTextBox.Name = "rtb1"
        Me.txtComentario.RichTextBox.Size = New System.Drawing.Size(337, 114)
        Me.txtComentario.RichTextBox.TabIndex = 1
        Me.txtComentario.ShowBold = True
        Me.txtComentario.ShowBullet = True
        Me.txtComentario.ShowCenterJustify = True
        Me.txtComentario.ShowColorCombo = False
        Me.txtComentario.ShowColors = False
        Me.txtComentario.ShowCopy = True
        Me.txtComentario.ShowCut = True
        Me.txtComentario.ShowFont = True
        Me.txtComentario.ShowFontSize = True
        Me.txtComentario.ShowInsertImage = True
        Me.txtComentario.ShowItalic = True
        Me.txtComentario.ShowLeftJustify = True
        Me.txtComentario.ShowNew = True
        Me.txtComentario.ShowOpen = True
        Me.txtComentario.ShowPaste = True
        Me.txtComentario.ShowRedo = True
        Me.txtComentario.ShowReplace = True
        Me.txtComentario.ShowRightJustify = True
        Me.txtComentario.ShowSave = True
        Me.txtComentario.ShowSaveAs = True
        Me.txtComentario.ShowStamp = True
        Me.txtComentario.ShowStrikeout = True
        Me.txtComentario.ShowToolBar = False
        Me.txtComentario.ShowToolBarText = False
        Me.txtComentario.ShowUnderline = True
        Me.txtComentario.ShowUndo = True
        Me.txtComentario.Size = New System.Drawing.Size(337, 114)
        Me.txtComentario.StampAction = melteLix.StampActions.EditedBy
        Me.txtComentario.StampColor = System.Drawing.Color.Blue
        Me.txtComentario.TabIndex = 40
        Me.txtComentario.Toolbar.BorderSelectedColor = System.Drawing.SystemColors.Control
        Me.txtComentario.Toolbar.ButtonSize = New System.Drawing.Size(16, 16)
        Me.txtComentario.Toolbar.DropDownArrows = True
        Me.txtComentario.Toolbar.Location = New System.Drawing.Point(0, 0)
        Me.txtComentario.Toolbar.Name = "tb1"
        Me.txtComentario.Toolbar.ShowToolTips = True
        Me.txtComentario.Toolbar.Size = New System.Drawing.Size(341, 114)
        Me.txtComentario.Toolbar.TabIndex = 0
        Me.txtComentario.Toolbar.Visible = False
        '
        'txtTiempo
        '
        Me.txtTiempo.BackColor = System.Drawing.Color.White
        Me.txtTiempo.BorderColor = System.Drawing.Color.LightGray
        Me.txtTiempo.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtTiempo.Location = New System.Drawing.Point(300, 12)
        Me.txtTiempo.Name = "txtTiempo"
        Me.txtTiempo.Size = New System.Drawing.Size(122, 20)
        Me.txtTiempo.TabIndex = 48
        Me.txtTiempo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(244, 13)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(69, 18)
        Me.Label8.TabIndex = 47
        Me.Label8.Text = "Tiempo"
        '
        'lblTiempo
        '
        Me.lblTiempo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTiempo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblTiempo.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTiempo.ForeColor = System.Drawing.Color.Orange
        Me.lblTiempo.Location = New System.Drawing.Point(91, 122)
        Me.lblTiempo.Name = "lblTiempo"
        Me.lblTiempo.Size = New System.Drawing.Size(85, 28)
        Me.lblTiempo.TabIndex = 41
        Me.lblTiempo.Text = "00:00"
        Me.lblTiempo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTiempo.Visible = False
        '
        'lnkEstado
        '
        Me.lnkEstado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkEstado.LinkColor = System.Drawing.Color.Black
        Me.lnkEstado.Location = New System.Drawing.Point(10, 12)
        Me.lnkEstado.Name = "lnkEstado"
        Me.lnkEstado.Size = New System.Drawing.Size(56, 18)
        Me.lnkEstado.TabIndex = 0
        Me.lnkEstado.TabStop = True
        Me.lnkEstado.Text = "Estado"
        Me.lnkEstado.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'txtEstado
        '
        Me.txtEstado.BackColor = System.Drawing.Color.White
        Me.txtEstado.BorderColor = System.Drawing.Color.LightGray
        Me.txtEstado.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtEstado.Location = New System.Drawing.Point(85, 12)
        Me.txtEstado.Name = "txtEstado"
        Me.txtEstado.ReadOnly = True
        Me.txtEstado.Size = New System.Drawing.Size(153, 20)
        Me.txtEstado.TabIndex = 37
        '
        'ckEntregada
        '
        Me.ckEntregada.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckEntregada.BackColor = System.Drawing.Color.Transparent
        Me.ckEntregada.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ckEntregada.Checked = False
        Me.ckEntregada.Location = New System.Drawing.Point(6, 172)
        Me.ckEntregada.Name = "ckEntregada"
        Me.ckEntregada.Size = New System.Drawing.Size(97, 23)
        Me.ckEntregada.TabIndex = 35
        Me.ckEntregada.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ckEntregada.Texto = "Entregada"
        '
        'lblTime
        '
        Me.lblTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTime.BackColor = System.Drawing.Color.Transparent
        Me.lblTime.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTime.ForeColor = System.Drawing.Color.Blue
        Me.lblTime.Location = New System.Drawing.Point(82, 100)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(63, 26)
        Me.lblTime.TabIndex = 34
        Me.lblTime.Text = "Tiempo"
        Me.lblTime.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblTime.Visible = False
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(10, 41)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(69, 18)
        Me.Label7.TabIndex = 31
        Me.Label7.Text = "Detalle"
        '
        'lnkSeguimiento
        '
        Me.lnkSeguimiento.BackColor = System.Drawing.Color.Transparent
        Me.lnkSeguimiento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkSeguimiento.Location = New System.Drawing.Point(268, 323)
        Me.lnkSeguimiento.Name = "lnkSeguimiento"
        Me.lnkSeguimiento.Size = New System.Drawing.Size(190, 18)
        Me.lnkSeguimiento.TabIndex = 6
        Me.lnkSeguimiento.TabStop = True
        Me.lnkSeguimiento.Text = "Seguimiento de Estudiante"
        Me.lnkSeguimiento.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'paAOs
        '
        Me.paAOs.BackColor = System.Drawing.Color.WhiteSmoke
        Me.paAOs.BackColor2 = System.Drawing.Color.WhiteSmoke
        Me.paAOs.BorderColor = System.Drawing.Color.DimGray
        Me.paAOs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paAOs.BorderWidth = 2
        Me.paAOs.Controls.Add(Me.btAddAo)
        Me.paAOs.Controls.Add(Me.paDetalle)
        Me.paAOs.Controls.Add(Me.btAOClose)
        Me.paAOs.Controls.Add(Me.btAdd)
        Me.paAOs.Controls.Add(Me.lvDetalle)
        Me.paAOs.Controls.Add(Me.Label9)
        Me.paAOs.Curvature = 10
        Me.paAOs.CurveMode = melteLix.CornerCurveMode.TopBoth
        Me.paAOs.GradientMode = melteLix.LinearGradientMode.None
        Me.paAOs.Location = New System.Drawing.Point(506, 3)
        Me.paAOs.Name = "paAOs"
        Me.paAOs.Size = New System.Drawing.Size(410, 483)
        Me.paAOs.TabIndex = 42
        Me.paAOs.Visible = False
        '
        'paDetalle
        '
        Me.paDetalle.BackColor = System.Drawing.SystemColors.Control
        Me.paDetalle.BackColor2 = System.Drawing.SystemColors.Control
        Me.paDetalle.BorderColor = System.Drawing.Color.Black
        Me.paDetalle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paDetalle.Controls.Add(Me.txtPagina)
        Me.paDetalle.Controls.Add(Me.Label11)
        Me.paDetalle.Controls.Add(Me.txtNombreD)
        Me.paDetalle.Controls.Add(Me.Label12)
        Me.paDetalle.Controls.Add(Me.txtDetalleD)
        Me.paDetalle.Controls.Add(Me.Label13)
        Me.paDetalle.Controls.Add(Me.btNoModificarD)
        Me.paDetalle.Controls.Add(Me.btSiModificarD)
        Me.paDetalle.Curvature = 10
        Me.paDetalle.CurveMode = melteLix.CornerCurveMode.TopBoth
        Me.paDetalle.GradientMode = melteLix.LinearGradientMode.None
        Me.paDetalle.Location = New System.Drawing.Point(28, 99)
        Me.paDetalle.Name = "paDetalle"
        Me.paDetalle.Size = New System.Drawing.Size(359, 136)
        Me.paDetalle.TabIndex = 42
        Me.paDetalle.Visible = False
        '
        'txtPagina
        '
        Me.txtPagina.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPagina.BackColor = System.Drawing.Color.White
        Me.txtPagina.BorderColor = System.Drawing.Color.LightGray
        Me.txtPagina.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtPagina.Location = New System.Drawing.Point(64, 36)
        Me.txtPagina.Name = "txtPagina"
        Me.txtPagina.Size = New System.Drawing.Size(234, 20)
        Me.txtPagina.TabIndex = 16
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(8, 38)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(72, 20)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "Página"
        '
        'txtNombreD
        '
        Me.txtNombreD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNombreD.BackColor = System.Drawing.Color.White
        Me.txtNombreD.BorderColor = System.Drawing.Color.LightGray
        Me.txtNombreD.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtNombreD.Location = New System.Drawing.Point(64, 12)
        Me.txtNombreD.Name = "txtNombreD"
        Me.txtNombreD.Size = New System.Drawing.Size(234, 20)
        Me.txtNombreD.TabIndex = 2
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label12.Location = New System.Drawing.Point(8, 12)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(72, 20)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = "Nombre"
        '
        'txtDetalleD
        '
        Me.txtDetalleD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDetalleD.BorderColor = System.Drawing.Color.LightGray
        Me.txtDetalleD.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtDetalleD.Location = New System.Drawing.Point(64, 61)
        Me.txtDetalleD.Multiline = True
        Me.txtDetalleD.Name = "txtDetalleD"
        Me.txtDetalleD.Size = New System.Drawing.Size(234, 56)
        Me.txtDetalleD.TabIndex = 3
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label13.Location = New System.Drawing.Point(8, 66)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(72, 18)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "Detalle"
        '
        'lvDetalle
        '
        Me.lvDetalle.AlterRowColor = System.Drawing.Color.Silver
        Me.lvDetalle.AlterRowColors = False
        Me.lvDetalle.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvDetalle.BorderColor = System.Drawing.Color.Silver
        Me.lvDetalle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvDetalle.CheckBoxes = True
        Me.lvDetalle.ColorSelected = True
        Me.lvDetalle.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.DetNombre, Me.DetDetalle, Me.colPagina, Me.DetId})
        Me.lvDetalle.FullRowSelect = True
        Me.lvDetalle.GridLines = True
        Me.lvDetalle.HideSelection = False
        Me.lvDetalle.Location = New System.Drawing.Point(5, 29)
        Me.lvDetalle.Name = "lvDetalle"
        Me.lvDetalle.SelectedColor = System.Drawing.Color.LightSteelBlue
        Me.lvDetalle.Size = New System.Drawing.Size(399, 403)
        Me.lvDetalle.SortInColumnClick = True
        Me.lvDetalle.TabIndex = 17
        Me.lvDetalle.UseCompatibleStateImageBehavior = False
        Me.lvDetalle.View = System.Windows.Forms.View.Details
        '
        'DetNombre
        '
        Me.DetNombre.DisplayIndex = 1
        Me.DetNombre.Text = "Nombre"
        Me.DetNombre.Width = 138
        '
        'DetDetalle
        '
        Me.DetDetalle.DisplayIndex = 2
        Me.DetDetalle.Text = "Detalle"
        Me.DetDetalle.Width = 267
        '
        'colPagina
        '
        Me.colPagina.DisplayIndex = 3
        Me.colPagina.Text = "Página"
        Me.colPagina.Width = 90
        '
        'DetId
        '
        Me.DetId.DisplayIndex = 0
        Me.DetId.Text = "ID"
        Me.DetId.Width = 0
        '
        'Label9
        '
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Orange
        Me.Label9.Location = New System.Drawing.Point(0, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(410, 26)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Detalles del Aspecto de Oratoria"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.gbPartes)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.paNormal)
        Me.SplitContainer1.Size = New System.Drawing.Size(1143, 731)
        Me.SplitContainer1.SplitterDistance = 359
        Me.SplitContainer1.TabIndex = 45
        '
        'slPartes
        '
        Me.slPartes.BackColor = System.Drawing.SystemColors.Window
        Me.slPartes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.slPartes.Location = New System.Drawing.Point(3, 95)
        Me.slPartes.Margin = New System.Windows.Forms.Padding(0)
        Me.slPartes.Name = "slPartes"
        Me.slPartes.Size = New System.Drawing.Size(353, 633)
        Me.slPartes.TabIndex = 0
        '
        'frmEscAsignar
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btCerrar
        Me.ClientSize = New System.Drawing.Size(1207, 731)
        Me.Controls.Add(Me.paValues)
        Me.Controls.Add(Me.paAOs)
        Me.Controls.Add(Me.paCalificar)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.gbNormal)
        Me.Name = "frmEscAsignar"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Asignaciones"
        Me.paNormal.ResumeLayout(False)
        Me.paNormal.PerformLayout()
        Me.paFecha.ResumeLayout(False)
        Me.gbPartes.ResumeLayout(False)
        Me.paPartes.ResumeLayout(False)
        Me.paFechaB.ResumeLayout(False)
        Me.gbNormal.ResumeLayout(False)
        Me.paValues.ResumeLayout(False)
        Me.paValues.PerformLayout()
        Me.paCalificar.ResumeLayout(False)
        Me.paCalificar.PerformLayout()
        Me.paAOs.ResumeLayout(False)
        Me.paDetalle.ResumeLayout(False)
        Me.paDetalle.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
