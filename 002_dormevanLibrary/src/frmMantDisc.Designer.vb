<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMantDisc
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
    Friend WithEvents ID As System.Windows.Forms.ColumnHeader
    Friend WithEvents btGuardar As System.Windows.Forms.Button
    Friend WithEvents btModificar As System.Windows.Forms.Button
    Friend WithEvents btAgregar As System.Windows.Forms.Button
    Friend WithEvents btBorrar As System.Windows.Forms.Button
    Friend WithEvents btCancelar As System.Windows.Forms.Button
    Friend WithEvents btCerrar As System.Windows.Forms.Button

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents paNormal As melteLix.dormevanPanel
    Friend WithEvents gbNormal As System.Windows.Forms.GroupBox
    Friend WithEvents Siglas As System.Windows.Forms.ColumnHeader
    Friend WithEvents Nombre As System.Windows.Forms.ColumnHeader
    Friend WithEvents Tiempo As System.Windows.Forms.ColumnHeader
    Friend WithEvents Detalle As System.Windows.Forms.ColumnHeader
    Friend WithEvents Mensaje As System.Windows.Forms.ColumnHeader
    Friend WithEvents Asignación As System.Windows.Forms.ColumnHeader
    Friend WithEvents Conclusión As System.Windows.Forms.ColumnHeader
    Friend WithEvents Ayudante As System.Windows.Forms.ColumnHeader
    Friend WithEvents paValues As melteLix.dormevanPanel
    Friend WithEvents txtDetalle As melteLix.dormevanTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtTiempo As melteLix.dormevanTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtSiglas As melteLix.dormevanTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btNoModificar As System.Windows.Forms.Button
    Friend WithEvents btSiModificar As System.Windows.Forms.Button
    Friend WithEvents txtNombre As melteLix.dormevanTextBox
    Friend WithEvents txtID As melteLix.dormevanTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtMensaje As melteLix.dormevanTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ckAyudante As melteLix.dormevanCheckBox
    Friend WithEvents ckAsignacion As melteLix.dormevanCheckBox
    Friend WithEvents ckEjercicios As melteLix.dormevanCheckBox
    Friend WithEvents Ejercicios As System.Windows.Forms.ColumnHeader
    Friend WithEvents nudCantidad As melteLix.dormevanNumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Cantidad As System.Windows.Forms.ColumnHeader
    Friend WithEvents lnkSexo As System.Windows.Forms.LinkLabel
    Friend WithEvents Sexo As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtSexo As melteLix.dormevanTextBox
    Friend WithEvents ckLectura As melteLix.dormevanCheckBox
    Friend WithEvents ckDemostracion As melteLix.dormevanCheckBox
    Friend WithEvents ckDiscurso As melteLix.dormevanCheckBox
    Friend WithEvents Lectura As System.Windows.Forms.ColumnHeader
    Friend WithEvents Demostracion As System.Windows.Forms.ColumnHeader
    Friend WithEvents Discurso As System.Windows.Forms.ColumnHeader
    Friend WithEvents ckConclusion As melteLix.dormevanCheckBox
    Friend WithEvents nudMeses As melteLix.dormevanNumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Meses As System.Windows.Forms.ColumnHeader
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMantDisc))
        Me.paNormal = New melteLix.dormevanPanel
        Me.lvLista = New melteLix.dormevanListView
        Me.ID = New System.Windows.Forms.ColumnHeader
        Me.Siglas = New System.Windows.Forms.ColumnHeader
        Me.Nombre = New System.Windows.Forms.ColumnHeader
        Me.Tiempo = New System.Windows.Forms.ColumnHeader
        Me.Mensaje = New System.Windows.Forms.ColumnHeader
        Me.Detalle = New System.Windows.Forms.ColumnHeader
        Me.Meses = New System.Windows.Forms.ColumnHeader
        Me.Ayudante = New System.Windows.Forms.ColumnHeader
        Me.Asignación = New System.Windows.Forms.ColumnHeader
        Me.Ejercicios = New System.Windows.Forms.ColumnHeader
        Me.Conclusión = New System.Windows.Forms.ColumnHeader
        Me.Cantidad = New System.Windows.Forms.ColumnHeader
        Me.Sexo = New System.Windows.Forms.ColumnHeader
        Me.Lectura = New System.Windows.Forms.ColumnHeader
        Me.Demostracion = New System.Windows.Forms.ColumnHeader
        Me.Discurso = New System.Windows.Forms.ColumnHeader
        Me.gbNormal = New System.Windows.Forms.GroupBox
        Me.btCerrar = New System.Windows.Forms.Button
        Me.btCancelar = New System.Windows.Forms.Button
        Me.btBorrar = New System.Windows.Forms.Button
        Me.btAgregar = New System.Windows.Forms.Button
        Me.btModificar = New System.Windows.Forms.Button
        Me.btGuardar = New System.Windows.Forms.Button
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btNoModificar = New System.Windows.Forms.Button
        Me.btSiModificar = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.paValues = New melteLix.dormevanPanel
        Me.nudMeses = New melteLix.dormevanNumericUpDown
        Me.ckDiscurso = New melteLix.dormevanCheckBox
        Me.ckDemostracion = New melteLix.dormevanCheckBox
        Me.ckLectura = New melteLix.dormevanCheckBox
        Me.lnkSexo = New System.Windows.Forms.LinkLabel
        Me.txtSexo = New melteLix.dormevanTextBox
        Me.nudCantidad = New melteLix.dormevanNumericUpDown
        Me.Label7 = New System.Windows.Forms.Label
        Me.ckConclusion = New melteLix.dormevanCheckBox
        Me.ckEjercicios = New melteLix.dormevanCheckBox
        Me.ckAsignacion = New melteLix.dormevanCheckBox
        Me.ckAyudante = New melteLix.dormevanCheckBox
        Me.txtMensaje = New melteLix.dormevanTextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtDetalle = New melteLix.dormevanTextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtTiempo = New melteLix.dormevanTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtSiglas = New melteLix.dormevanTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtNombre = New melteLix.dormevanTextBox
        Me.txtID = New melteLix.dormevanTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.paNormal.SuspendLayout()
        Me.gbNormal.SuspendLayout()
        Me.paValues.SuspendLayout()
        CType(Me.nudMeses, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCantidad, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.paNormal.CurveMode = melteLix.CornerCurveMode.All
        Me.paNormal.GradientMode = melteLix.LinearGradientMode.BackwardDiagonal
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
        Me.lvLista.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ID, Me.Siglas, Me.Nombre, Me.Tiempo, Me.Mensaje, Me.Detalle, Me.Meses, Me.Ayudante, Me.Asignación, Me.Ejercicios, Me.Conclusión, Me.Cantidad, Me.Sexo, Me.Lectura, Me.Demostracion, Me.Discurso})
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
        'Siglas
        '
        resources.ApplyResources(Me.Siglas, "Siglas")
        '
        'Nombre
        '
        resources.ApplyResources(Me.Nombre, "Nombre")
        '
        'Tiempo
        '
        resources.ApplyResources(Me.Tiempo, "Tiempo")
        '
        'Mensaje
        '
        resources.ApplyResources(Me.Mensaje, "Mensaje")
        '
        'Detalle
        '
        resources.ApplyResources(Me.Detalle, "Detalle")
        '
        'Meses
        '
        resources.ApplyResources(Me.Meses, "Meses")
        '
        'Ayudante
        '
        resources.ApplyResources(Me.Ayudante, "Ayudante")
        '
        'Asignación
        '
        resources.ApplyResources(Me.Asignación, "Asignación")
        '
        'Ejercicios
        '
        resources.ApplyResources(Me.Ejercicios, "Ejercicios")
        '
        'Conclusión
        '
        resources.ApplyResources(Me.Conclusión, "Conclusión")
        '
        'Cantidad
        '
        resources.ApplyResources(Me.Cantidad, "Cantidad")
        '
        'Sexo
        '
        resources.ApplyResources(Me.Sexo, "Sexo")
        '
        'Lectura
        '
        resources.ApplyResources(Me.Lectura, "Lectura")
        '
        'Demostracion
        '
        resources.ApplyResources(Me.Demostracion, "Demostracion")
        '
        'Discurso
        '
        resources.ApplyResources(Me.Discurso, "Discurso")
        '
        'gbNormal
        '
        resources.ApplyResources(Me.gbNormal, "gbNormal")
        Me.gbNormal.Controls.Add(Me.btCerrar)
        Me.gbNormal.Controls.Add(Me.btCancelar)
        Me.gbNormal.Controls.Add(Me.btBorrar)
        Me.gbNormal.Controls.Add(Me.btAgregar)
        Me.gbNormal.Controls.Add(Me.btModificar)
        Me.gbNormal.Controls.Add(Me.btGuardar)
        Me.gbNormal.Name = "gbNormal"
        Me.gbNormal.TabStop = False
        '
        'btCerrar
        '
        resources.ApplyResources(Me.btCerrar, "btCerrar")
        Me.btCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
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
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        Me.ToolTip.SetToolTip(Me.Label8, resources.GetString("Label8.ToolTip"))
        '
        'paValues
        '
        Me.paValues.BackColor = System.Drawing.Color.Gray
        Me.paValues.BackColor2 = System.Drawing.SystemColors.Control
        Me.paValues.BorderColor = System.Drawing.Color.Black
        Me.paValues.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paValues.Controls.Add(Me.nudMeses)
        Me.paValues.Controls.Add(Me.Label8)
        Me.paValues.Controls.Add(Me.ckDiscurso)
        Me.paValues.Controls.Add(Me.ckDemostracion)
        Me.paValues.Controls.Add(Me.ckLectura)
        Me.paValues.Controls.Add(Me.lnkSexo)
        Me.paValues.Controls.Add(Me.txtSexo)
        Me.paValues.Controls.Add(Me.nudCantidad)
        Me.paValues.Controls.Add(Me.Label7)
        Me.paValues.Controls.Add(Me.ckConclusion)
        Me.paValues.Controls.Add(Me.ckEjercicios)
        Me.paValues.Controls.Add(Me.ckAsignacion)
        Me.paValues.Controls.Add(Me.ckAyudante)
        Me.paValues.Controls.Add(Me.txtMensaje)
        Me.paValues.Controls.Add(Me.Label6)
        Me.paValues.Controls.Add(Me.txtDetalle)
        Me.paValues.Controls.Add(Me.Label5)
        Me.paValues.Controls.Add(Me.txtTiempo)
        Me.paValues.Controls.Add(Me.Label4)
        Me.paValues.Controls.Add(Me.txtSiglas)
        Me.paValues.Controls.Add(Me.Label3)
        Me.paValues.Controls.Add(Me.btNoModificar)
        Me.paValues.Controls.Add(Me.btSiModificar)
        Me.paValues.Controls.Add(Me.txtNombre)
        Me.paValues.Controls.Add(Me.txtID)
        Me.paValues.Controls.Add(Me.Label2)
        Me.paValues.Controls.Add(Me.Label1)
        Me.paValues.CurveMode = melteLix.CornerCurveMode.All
        Me.paValues.GradientMode = melteLix.LinearGradientMode.BackwardDiagonal
        resources.ApplyResources(Me.paValues, "paValues")
        Me.paValues.Name = "paValues"
        '
        'nudMeses
        '
        Me.nudMeses.BorderColor = System.Drawing.Color.LightGray
        Me.nudMeses.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudMeses.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.nudMeses, "nudMeses")
        Me.nudMeses.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.nudMeses.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudMeses.Name = "nudMeses"
        Me.nudMeses.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ckDiscurso
        '
        resources.ApplyResources(Me.ckDiscurso, "ckDiscurso")
        Me.ckDiscurso.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckDiscurso.Name = "ckDiscurso"
        '
        'ckDemostracion
        '
        resources.ApplyResources(Me.ckDemostracion, "ckDemostracion")
        Me.ckDemostracion.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckDemostracion.Name = "ckDemostracion"
        '
        'ckLectura
        '
        resources.ApplyResources(Me.ckLectura, "ckLectura")
        Me.ckLectura.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckLectura.Name = "ckLectura"
        '
        'lnkSexo
        '
        resources.ApplyResources(Me.lnkSexo, "lnkSexo")
        Me.lnkSexo.Name = "lnkSexo"
        Me.lnkSexo.TabStop = True
        '
        'txtSexo
        '
        Me.txtSexo.BackColor = System.Drawing.Color.White
        Me.txtSexo.BorderColor = System.Drawing.Color.LightGray
        Me.txtSexo.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.txtSexo, "txtSexo")
        Me.txtSexo.Name = "txtSexo"
        Me.txtSexo.ReadOnly = True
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
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'ckConclusion
        '
        resources.ApplyResources(Me.ckConclusion, "ckConclusion")
        Me.ckConclusion.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckConclusion.Name = "ckConclusion"
        '
        'ckEjercicios
        '
        resources.ApplyResources(Me.ckEjercicios, "ckEjercicios")
        Me.ckEjercicios.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckEjercicios.Name = "ckEjercicios"
        '
        'ckAsignacion
        '
        resources.ApplyResources(Me.ckAsignacion, "ckAsignacion")
        Me.ckAsignacion.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckAsignacion.Name = "ckAsignacion"
        '
        'ckAyudante
        '
        resources.ApplyResources(Me.ckAyudante, "ckAyudante")
        Me.ckAyudante.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckAyudante.Name = "ckAyudante"
        '
        'txtMensaje
        '
        Me.txtMensaje.BorderColor = System.Drawing.Color.LightGray
        Me.txtMensaje.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.txtMensaje, "txtMensaje")
        Me.txtMensaje.Name = "txtMensaje"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'txtDetalle
        '
        Me.txtDetalle.BorderColor = System.Drawing.Color.LightGray
        Me.txtDetalle.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.txtDetalle, "txtDetalle")
        Me.txtDetalle.Name = "txtDetalle"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'txtTiempo
        '
        Me.txtTiempo.BorderColor = System.Drawing.Color.LightGray
        Me.txtTiempo.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.txtTiempo, "txtTiempo")
        Me.txtTiempo.Name = "txtTiempo"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'txtSiglas
        '
        Me.txtSiglas.BorderColor = System.Drawing.Color.LightGray
        Me.txtSiglas.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.txtSiglas, "txtSiglas")
        Me.txtSiglas.Name = "txtSiglas"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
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
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'frmMantDisc
        '
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.btCerrar
        Me.Controls.Add(Me.paValues)
        Me.Controls.Add(Me.gbNormal)
        Me.Controls.Add(Me.paNormal)
        Me.Name = "frmMantDisc"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.paNormal.ResumeLayout(False)
        Me.gbNormal.ResumeLayout(False)
        Me.paValues.ResumeLayout(False)
        Me.paValues.PerformLayout()
        CType(Me.nudMeses, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCantidad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
