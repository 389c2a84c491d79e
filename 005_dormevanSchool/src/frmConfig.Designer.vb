Partial Class frmConfig
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfig))
        Me.lnkPrinter = New System.Windows.Forms.LinkLabel
        Me.txtImpresora = New melteLix.dormevanTextBox
        Me.txtDia = New melteLix.dormevanTextBox
        Me.lnkDia = New System.Windows.Forms.LinkLabel
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lnkEstado = New System.Windows.Forms.LinkLabel
        Me.lnkAyudante = New System.Windows.Forms.LinkLabel
        Me.lnkHoja = New System.Windows.Forms.LinkLabel
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lnkVisitaDia = New System.Windows.Forms.LinkLabel
        Me.lnkFinal = New System.Windows.Forms.LinkLabel
        Me.ckApellido = New melteLix.dormevanCheckBox
        Me.lnkDisableCat = New System.Windows.Forms.LinkLabel
        Me.ckListaNoActivo = New melteLix.dormevanCheckBox
        Me.ckViewInitNotes = New melteLix.dormevanCheckBox
        Me.ckPrintSup = New melteLix.dormevanCheckBox
        Me.lnkSupEsc = New System.Windows.Forms.LinkLabel
        Me.ckPreguntaSalir = New melteLix.dormevanCheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lnkBackUp = New System.Windows.Forms.LinkLabel
        Me.btCerrar = New System.Windows.Forms.Button
        Me.btCancelar = New System.Windows.Forms.Button
        Me.btGuardar = New System.Windows.Forms.Button
        Me.ckSund = New melteLix.dormevanCheckBox
        Me.ckCongregacion = New melteLix.dormevanCheckBox
        Me.ckPrintHTML = New melteLix.dormevanCheckBox
        Me.ckPrintTML = New melteLix.dormevanCheckBox
        Me.btSheets = New System.Windows.Forms.Button
        Me.ckAOActivos = New melteLix.dormevanCheckBox
        Me.ckNumberDate = New melteLix.dormevanCheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.ckPrintAO = New melteLix.dormevanCheckBox
        Me.ckPrintPhone = New melteLix.dormevanCheckBox
        Me.ckTouch = New melteLix.dormevanCheckBox
        Me.ckAOFP = New melteLix.dormevanCheckBox
        Me.txtTitulo = New melteLix.dormevanTextBox
        Me.gbNormal = New System.Windows.Forms.GroupBox
        Me.txtEstado = New melteLix.dormevanTextBox
        Me.txtDisableCat = New melteLix.dormevanTextBox
        Me.txtFinal = New melteLix.dormevanTextBox
        Me.txtDiaVisita = New melteLix.dormevanTextBox
        Me.nudPopup = New melteLix.dormevanNumericUpDown
        Me.nudSeleccion = New melteLix.dormevanNumericUpDown
        Me.txtHoja = New melteLix.dormevanTextBox
        Me.txtAyudante = New melteLix.dormevanTextBox
        Me.nudSalas = New melteLix.dormevanNumericUpDown
        Me.paNormal = New melteLix.dormevanPanel
        Me.txtEmail = New melteLix.dormevanTextBox
        Me.txtPassword = New melteLix.dormevanTextBox
        Me.txtCongregacion = New melteLix.dormevanTextBox
        Me.nudFixY = New melteLix.dormevanNumericUpDown
        Me.cboIdioma = New melteLix.dormevanComboBox
        Me.nudFixX = New melteLix.dormevanNumericUpDown
        Me.txtSup = New melteLix.dormevanTextBox
        Me.txtBackUpPath = New melteLix.dormevanTextBox
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.gbNormal.SuspendLayout()
        CType(Me.nudPopup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSeleccion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSalas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.paNormal.SuspendLayout()
        CType(Me.nudFixY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFixX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lnkPrinter
        '
        Me.lnkPrinter.ActiveLinkColor = System.Drawing.Color.Black
        Me.lnkPrinter.DisabledLinkColor = System.Drawing.Color.Black
        Me.lnkPrinter.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lnkPrinter.LinkColor = System.Drawing.Color.Navy
        Me.lnkPrinter.Location = New System.Drawing.Point(8, 195)
        Me.lnkPrinter.Name = "lnkPrinter"
        Me.lnkPrinter.Size = New System.Drawing.Size(56, 16)
        Me.lnkPrinter.TabIndex = 6
        Me.lnkPrinter.TabStop = True
        Me.lnkPrinter.Text = "Impresora"
        Me.ToolTip1.SetToolTip(Me.lnkPrinter, "Impresora a utilizar para imprimir las hojas de asignaciones")
        '
        'txtImpresora
        '
        Me.txtImpresora.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtImpresora.BackColor = System.Drawing.Color.White
        Me.txtImpresora.BorderColor = System.Drawing.Color.LightGray
        Me.txtImpresora.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtImpresora.Location = New System.Drawing.Point(104, 193)
        Me.txtImpresora.Name = "txtImpresora"
        Me.txtImpresora.ReadOnly = True
        Me.txtImpresora.Size = New System.Drawing.Size(535, 20)
        Me.txtImpresora.TabIndex = 2
        '
        'txtDia
        '
        Me.txtDia.BackColor = System.Drawing.Color.White
        Me.txtDia.BorderColor = System.Drawing.Color.LightGray
        Me.txtDia.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtDia.Location = New System.Drawing.Point(104, 122)
        Me.txtDia.Name = "txtDia"
        Me.txtDia.ReadOnly = True
        Me.txtDia.Size = New System.Drawing.Size(152, 20)
        Me.txtDia.TabIndex = 3
        '
        'lnkDia
        '
        Me.lnkDia.ActiveLinkColor = System.Drawing.Color.Black
        Me.lnkDia.DisabledLinkColor = System.Drawing.Color.Black
        Me.lnkDia.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lnkDia.LinkColor = System.Drawing.Color.Navy
        Me.lnkDia.Location = New System.Drawing.Point(8, 124)
        Me.lnkDia.Name = "lnkDia"
        Me.lnkDia.Size = New System.Drawing.Size(56, 16)
        Me.lnkDia.TabIndex = 3
        Me.lnkDia.TabStop = True
        Me.lnkDia.Text = "Día "
        Me.ToolTip1.SetToolTip(Me.lnkDia, "Día en que se realiza la Escuela")
        '
        'Label1
        '
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(8, 392)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Título Programa"
        Me.ToolTip1.SetToolTip(Me.Label1, "Título del Programa del Mes")
        '
        'Label2
        '
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 16)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Salas"
        Me.ToolTip1.SetToolTip(Me.Label2, "Cantidad de Salas")
        '
        'lnkEstado
        '
        Me.lnkEstado.ActiveLinkColor = System.Drawing.Color.Black
        Me.lnkEstado.DisabledLinkColor = System.Drawing.Color.Black
        Me.lnkEstado.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lnkEstado.LinkColor = System.Drawing.Color.Navy
        Me.lnkEstado.Location = New System.Drawing.Point(8, 273)
        Me.lnkEstado.Name = "lnkEstado"
        Me.lnkEstado.Size = New System.Drawing.Size(88, 16)
        Me.lnkEstado.TabIndex = 10
        Me.lnkEstado.TabStop = True
        Me.lnkEstado.Text = "Estado Normal"
        Me.ToolTip1.SetToolTip(Me.lnkEstado, "Estado Normal al crear una Asignación")
        Me.lnkEstado.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'lnkAyudante
        '
        Me.lnkAyudante.ActiveLinkColor = System.Drawing.Color.Black
        Me.lnkAyudante.DisabledLinkColor = System.Drawing.Color.Black
        Me.lnkAyudante.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lnkAyudante.LinkColor = System.Drawing.Color.Navy
        Me.lnkAyudante.Location = New System.Drawing.Point(8, 321)
        Me.lnkAyudante.Name = "lnkAyudante"
        Me.lnkAyudante.Size = New System.Drawing.Size(88, 16)
        Me.lnkAyudante.TabIndex = 12
        Me.lnkAyudante.TabStop = True
        Me.lnkAyudante.Text = "Ayudante"
        Me.ToolTip1.SetToolTip(Me.lnkAyudante, "Asignación que corresponde a la Ayudante")
        Me.lnkAyudante.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'lnkHoja
        '
        Me.lnkHoja.ActiveLinkColor = System.Drawing.Color.Black
        Me.lnkHoja.DisabledLinkColor = System.Drawing.Color.Black
        Me.lnkHoja.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lnkHoja.LinkColor = System.Drawing.Color.Navy
        Me.lnkHoja.Location = New System.Drawing.Point(8, 219)
        Me.lnkHoja.Name = "lnkHoja"
        Me.lnkHoja.Size = New System.Drawing.Size(56, 16)
        Me.lnkHoja.TabIndex = 43
        Me.lnkHoja.TabStop = True
        Me.lnkHoja.Text = "Hoja"
        Me.ToolTip1.SetToolTip(Me.lnkHoja, "Formato de la Hoja de Asignación")
        '
        'Label3
        '
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(8, 33)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 16)
        Me.Label3.TabIndex = 45
        Me.Label3.Text = "Selección"
        Me.ToolTip1.SetToolTip(Me.Label3, "Cantidad de elementos en selección")
        '
        'Label4
        '
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(8, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 16)
        Me.Label4.TabIndex = 47
        Me.Label4.Text = "Mensajes"
        Me.ToolTip1.SetToolTip(Me.Label4, "Segundos mostrando los mensajes emergentes")
        '
        'lnkVisitaDia
        '
        Me.lnkVisitaDia.ActiveLinkColor = System.Drawing.Color.Black
        Me.lnkVisitaDia.DisabledLinkColor = System.Drawing.Color.Black
        Me.lnkVisitaDia.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lnkVisitaDia.LinkColor = System.Drawing.Color.Navy
        Me.lnkVisitaDia.Location = New System.Drawing.Point(8, 148)
        Me.lnkVisitaDia.Name = "lnkVisitaDia"
        Me.lnkVisitaDia.Size = New System.Drawing.Size(72, 16)
        Me.lnkVisitaDia.TabIndex = 4
        Me.lnkVisitaDia.TabStop = True
        Me.lnkVisitaDia.Text = "Día en Visita"
        Me.ToolTip1.SetToolTip(Me.lnkVisitaDia, "Día en que se realiza la Escuela en la Visita")
        '
        'lnkFinal
        '
        Me.lnkFinal.ActiveLinkColor = System.Drawing.Color.Black
        Me.lnkFinal.DisabledLinkColor = System.Drawing.Color.Black
        Me.lnkFinal.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lnkFinal.LinkColor = System.Drawing.Color.Navy
        Me.lnkFinal.Location = New System.Drawing.Point(8, 297)
        Me.lnkFinal.Name = "lnkFinal"
        Me.lnkFinal.Size = New System.Drawing.Size(88, 16)
        Me.lnkFinal.TabIndex = 11
        Me.lnkFinal.TabStop = True
        Me.lnkFinal.Text = "Estado Final"
        Me.ToolTip1.SetToolTip(Me.lnkFinal, "Estado Final al presentar una Asignación")
        Me.lnkFinal.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'ckApellido
        '
        Me.ckApellido.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckApellido.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ckApellido.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ckApellido.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckApellido.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ckApellido.Location = New System.Drawing.Point(487, 8)
        Me.ckApellido.Name = "ckApellido"
        Me.ckApellido.Size = New System.Drawing.Size(142, 16)
        Me.ckApellido.TabIndex = 20
        Me.ckApellido.Text = "Apellido Primero"
        Me.ToolTip1.SetToolTip(Me.ckApellido, "Se colocará el Apellido antes que el Nombre del Estudiante")
        '
        'lnkDisableCat
        '
        Me.lnkDisableCat.ActiveLinkColor = System.Drawing.Color.Black
        Me.lnkDisableCat.DisabledLinkColor = System.Drawing.Color.Black
        Me.lnkDisableCat.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lnkDisableCat.LinkColor = System.Drawing.Color.Navy
        Me.lnkDisableCat.Location = New System.Drawing.Point(8, 345)
        Me.lnkDisableCat.Name = "lnkDisableCat"
        Me.lnkDisableCat.Size = New System.Drawing.Size(96, 16)
        Me.lnkDisableCat.TabIndex = 13
        Me.lnkDisableCat.TabStop = True
        Me.lnkDisableCat.Text = "Categoría Inactiva"
        Me.ToolTip1.SetToolTip(Me.lnkDisableCat, "Categoría de Inactivos")
        Me.lnkDisableCat.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'ckListaNoActivo
        '
        Me.ckListaNoActivo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckListaNoActivo.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ckListaNoActivo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ckListaNoActivo.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckListaNoActivo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ckListaNoActivo.Location = New System.Drawing.Point(487, 29)
        Me.ckListaNoActivo.Name = "ckListaNoActivo"
        Me.ckListaNoActivo.Size = New System.Drawing.Size(142, 16)
        Me.ckListaNoActivo.TabIndex = 21
        Me.ckListaNoActivo.Text = "Lista No Activos"
        Me.ToolTip1.SetToolTip(Me.ckListaNoActivo, "Indica si se debe mostrar la lista de matrticulados no activos")
        '
        'ckViewInitNotes
        '
        Me.ckViewInitNotes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckViewInitNotes.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ckViewInitNotes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ckViewInitNotes.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckViewInitNotes.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ckViewInitNotes.Location = New System.Drawing.Point(487, 50)
        Me.ckViewInitNotes.Name = "ckViewInitNotes"
        Me.ckViewInitNotes.Size = New System.Drawing.Size(142, 16)
        Me.ckViewInitNotes.TabIndex = 22
        Me.ckViewInitNotes.Text = "Ver Notas al Inicio"
        Me.ToolTip1.SetToolTip(Me.ckViewInitNotes, "Indica si se mostrarán las Notas dee Inicio al cargar el sistema")
        '
        'ckPrintSup
        '
        Me.ckPrintSup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckPrintSup.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ckPrintSup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ckPrintSup.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckPrintSup.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ckPrintSup.Location = New System.Drawing.Point(487, 73)
        Me.ckPrintSup.Name = "ckPrintSup"
        Me.ckPrintSup.Size = New System.Drawing.Size(142, 16)
        Me.ckPrintSup.TabIndex = 23
        Me.ckPrintSup.Text = "Imprimir Hojas Sup"
        Me.ToolTip1.SetToolTip(Me.ckPrintSup, "Indica si se imprimen las hojas del superintendente de la escuela")
        '
        'lnkSupEsc
        '
        Me.lnkSupEsc.ActiveLinkColor = System.Drawing.Color.Black
        Me.lnkSupEsc.DisabledLinkColor = System.Drawing.Color.Black
        Me.lnkSupEsc.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lnkSupEsc.LinkColor = System.Drawing.Color.Navy
        Me.lnkSupEsc.Location = New System.Drawing.Point(8, 171)
        Me.lnkSupEsc.Name = "lnkSupEsc"
        Me.lnkSupEsc.Size = New System.Drawing.Size(96, 16)
        Me.lnkSupEsc.TabIndex = 5
        Me.lnkSupEsc.TabStop = True
        Me.lnkSupEsc.Text = "Superindentende"
        Me.ToolTip1.SetToolTip(Me.lnkSupEsc, "Superindentende de la Escuela")
        '
        'ckPreguntaSalir
        '
        Me.ckPreguntaSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckPreguntaSalir.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ckPreguntaSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ckPreguntaSalir.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckPreguntaSalir.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ckPreguntaSalir.Location = New System.Drawing.Point(487, 92)
        Me.ckPreguntaSalir.Name = "ckPreguntaSalir"
        Me.ckPreguntaSalir.Size = New System.Drawing.Size(142, 17)
        Me.ckPreguntaSalir.TabIndex = 24
        Me.ckPreguntaSalir.Text = "Preguntar antes de Salir"
        Me.ToolTip1.SetToolTip(Me.ckPreguntaSalir, "Muestra un mensaje para verificar la salida del sistema")
        '
        'Label5
        '
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(9, 484)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 16)
        Me.Label5.TabIndex = 65
        Me.Label5.Text = "Password"
        Me.ToolTip1.SetToolTip(Me.Label5, "Password de acceso" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "El usuario siempre debe ser ""Escuela""")
        Me.Label5.Visible = False
        '
        'Label6
        '
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(9, 243)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 16)
        Me.Label6.TabIndex = 66
        Me.Label6.Text = "Corrige X"
        Me.ToolTip1.SetToolTip(Me.Label6, resources.GetString("Label6.ToolTip"))
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(436, 244)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 16)
        Me.Label7.TabIndex = 68
        Me.Label7.Text = "Corrige Y"
        Me.ToolTip1.SetToolTip(Me.Label7, resources.GetString("Label7.ToolTip"))
        '
        'Label8
        '
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(9, 440)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 16)
        Me.Label8.TabIndex = 71
        Me.Label8.Text = "Tipo Office"
        Me.ToolTip1.SetToolTip(Me.Label8, "Idioma del Office" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Esto es importante de" & _
                "finirlo para poder exportar los reportes" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "correctamente al Excel o Wor" & _
                "d. En caso de no estar correctamente" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "configurado, el sistema pod" & _
                "ría fallar al exportar.")
        '
        'lnkBackUp
        '
        Me.lnkBackUp.ActiveLinkColor = System.Drawing.Color.Black
        Me.lnkBackUp.DisabledLinkColor = System.Drawing.Color.Black
        Me.lnkBackUp.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lnkBackUp.LinkColor = System.Drawing.Color.Navy
        Me.lnkBackUp.Location = New System.Drawing.Point(9, 416)
        Me.lnkBackUp.Name = "lnkBackUp"
        Me.lnkBackUp.Size = New System.Drawing.Size(88, 16)
        Me.lnkBackUp.TabIndex = 17
        Me.lnkBackUp.TabStop = True
        Me.lnkBackUp.Text = "Ubicación Respaldo"
        Me.ToolTip1.SetToolTip(Me.lnkBackUp, "Location to save or load backups")
        Me.lnkBackUp.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'btCerrar
        '
        Me.btCerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btCerrar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btCerrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btCerrar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btCerrar.Location = New System.Drawing.Point(12, 520)
        Me.btCerrar.Name = "btCerrar"
        Me.btCerrar.Size = New System.Drawing.Size(48, 40)
        Me.btCerrar.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.btCerrar, "Cerrar")
        '
        'btCancelar
        '
        Me.btCancelar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btCancelar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btCancelar.Location = New System.Drawing.Point(8, 55)
        Me.btCancelar.Name = "btCancelar"
        Me.btCancelar.Size = New System.Drawing.Size(48, 40)
        Me.btCancelar.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.btCancelar, "Cancelar los cambios")
        '
        'btGuardar
        '
        Me.btGuardar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btGuardar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btGuardar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btGuardar.Location = New System.Drawing.Point(8, 16)
        Me.btGuardar.Name = "btGuardar"
        Me.btGuardar.Size = New System.Drawing.Size(48, 40)
        Me.btGuardar.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.btGuardar, "Guardar la configuración actual")
        '
        'ckSund
        '
        Me.ckSund.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckSund.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ckSund.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ckSund.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckSund.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ckSund.Location = New System.Drawing.Point(487, 113)
        Me.ckSund.Name = "ckSund"
        Me.ckSund.Size = New System.Drawing.Size(142, 16)
        Me.ckSund.TabIndex = 25
        Me.ckSund.Text = "Sonidos en menú"
        Me.ToolTip1.SetToolTip(Me.ckSund, "Reproduce sonidos en  el menú de botones lateral")
        '
        'ckCongregacion
        '
        Me.ckCongregacion.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ckCongregacion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ckCongregacion.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckCongregacion.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ckCongregacion.Location = New System.Drawing.Point(7, 367)
        Me.ckCongregacion.Name = "ckCongregacion"
        Me.ckCongregacion.Size = New System.Drawing.Size(93, 17)
        Me.ckCongregacion.TabIndex = 14
        Me.ckCongregacion.Text = "Congregación"
        Me.ToolTip1.SetToolTip(Me.ckCongregacion, "Agregar el nombre la congregación" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "al título del program" & _
                "a impreso")
        '
        'ckPrintHTML
        '
        Me.ckPrintHTML.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckPrintHTML.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ckPrintHTML.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ckPrintHTML.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckPrintHTML.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ckPrintHTML.Location = New System.Drawing.Point(487, 132)
        Me.ckPrintHTML.Name = "ckPrintHTML"
        Me.ckPrintHTML.Size = New System.Drawing.Size(142, 21)
        Me.ckPrintHTML.TabIndex = 72
        Me.ckPrintHTML.Text = "Impresión Completa"
        Me.ToolTip1.SetToolTip(Me.ckPrintHTML, "Permite imprimir la hoja de asignación (s-89) de forma completa" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "con datos de" & _
                " asignación y demás información del formulario")
        '
        'ckPrintTML
        '
        Me.ckPrintTML.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckPrintTML.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ckPrintTML.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ckPrintTML.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckPrintTML.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ckPrintTML.Location = New System.Drawing.Point(355, 135)
        Me.ckPrintTML.Name = "ckPrintTML"
        Me.ckPrintTML.Size = New System.Drawing.Size(142, 16)
        Me.ckPrintTML.TabIndex = 72
        Me.ckPrintTML.Text = "impresión Completa"
        Me.ToolTip1.SetToolTip(Me.ckPrintTML, "Permite imprimir la hoja de asignación (s-89) de forma completa" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "con datos de" & _
                " asignación y demás información del formulario")
        '
        'btSheets
        '
        Me.btSheets.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btSheets.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btSheets.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btSheets.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btSheets.Location = New System.Drawing.Point(591, 217)
        Me.btSheets.Name = "btSheets"
        Me.btSheets.Size = New System.Drawing.Size(48, 23)
        Me.btSheets.TabIndex = 74
        Me.btSheets.Text = "Hojas"
        Me.btSheets.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.btSheets, "Permite configurar las hojas de asignación." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Es decir, permite modificar o agregar nuevas h" & _
                "ojas de asignación con la ubicación específica" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "de cada campo de la hoja.")
        '
        'ckAOActivos
        '
        Me.ckAOActivos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckAOActivos.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ckAOActivos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ckAOActivos.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckAOActivos.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ckAOActivos.Location = New System.Drawing.Point(323, 27)
        Me.ckAOActivos.Name = "ckAOActivos"
        Me.ckAOActivos.Size = New System.Drawing.Size(137, 17)
        Me.ckAOActivos.TabIndex = 75
        Me.ckAOActivos.Text = "Mostrar sólo AO activos"
        Me.ToolTip1.SetToolTip(Me.ckAOActivos, "Indica si se muestran los aspectos de oratoria activos en las listas o no.")
        '
        'ckNumberDate
        '
        Me.ckNumberDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckNumberDate.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ckNumberDate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ckNumberDate.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckNumberDate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ckNumberDate.Location = New System.Drawing.Point(354, 48)
        Me.ckNumberDate.Name = "ckNumberDate"
        Me.ckNumberDate.Size = New System.Drawing.Size(106, 16)
        Me.ckNumberDate.TabIndex = 76
        Me.ckNumberDate.Text = "Fecha numérica"
        Me.ToolTip1.SetToolTip(Me.ckNumberDate, "Permite indicar que la fecha en las asignaciones será impresa en formato numérico" & _
                "." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ej:    Marzo 12  -> 12/03")
        '
        'Label9
        '
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(9, 503)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(88, 28)
        Me.Label9.TabIndex = 78
        Me.Label9.Text = "Email de recuperación"
        Me.ToolTip1.SetToolTip(Me.Label9, resources.GetString("Label9.ToolTip"))
        Me.Label9.Visible = False
        '
        'ckPrintAO
        '
        Me.ckPrintAO.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckPrintAO.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ckPrintAO.Checked = True
        Me.ckPrintAO.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckPrintAO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ckPrintAO.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckPrintAO.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ckPrintAO.Location = New System.Drawing.Point(314, 68)
        Me.ckPrintAO.Name = "ckPrintAO"
        Me.ckPrintAO.Size = New System.Drawing.Size(146, 20)
        Me.ckPrintAO.TabIndex = 79
        Me.ckPrintAO.Text = "Imprimir AO en programa"
        Me.ToolTip1.SetToolTip(Me.ckPrintAO, "Si está marcado, el AO se incluirá en el programa que se imprime para ser pegado " & _
                "en el tablero" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Si no está marcado, la columna de AO será e" & _
                "liminada")
        '
        'ckPrintPhone
        '
        Me.ckPrintPhone.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckPrintPhone.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ckPrintPhone.Checked = True
        Me.ckPrintPhone.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckPrintPhone.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ckPrintPhone.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckPrintPhone.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ckPrintPhone.Location = New System.Drawing.Point(284, 89)
        Me.ckPrintPhone.Name = "ckPrintPhone"
        Me.ckPrintPhone.Size = New System.Drawing.Size(176, 20)
        Me.ckPrintPhone.TabIndex = 80
        Me.ckPrintPhone.Text = "Imprimir teléfono en Asignación"
        Me.ToolTip1.SetToolTip(Me.ckPrintPhone, "Si está marcado, se incluirán los teléfonos de los participantes " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "de l" & _
                "a asignación (si lo tienen) en la hoja de asignación." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'ckTouch
        '
        Me.ckTouch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckTouch.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ckTouch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ckTouch.ForeColor = System.Drawing.Color.Orange
        Me.ckTouch.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckTouch.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ckTouch.Location = New System.Drawing.Point(368, 109)
        Me.ckTouch.Name = "ckTouch"
        Me.ckTouch.Size = New System.Drawing.Size(92, 20)
        Me.ckTouch.TabIndex = 81
        Me.ckTouch.Text = "TouchScreen"
        Me.ToolTip1.SetToolTip(Me.ckTouch, "Si está marcado permite que los controles se ajusten a tamaños" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "mayores p" & _
                "ara ser utilizados por pantallas táctiles." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'ckAOFP
        '
        Me.ckAOFP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckAOFP.BackColor = System.Drawing.Color.Transparent
        Me.ckAOFP.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ckAOFP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ckAOFP.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckAOFP.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ckAOFP.Location = New System.Drawing.Point(388, 9)
        Me.ckAOFP.Name = "ckAOFP"
        Me.ckAOFP.Size = New System.Drawing.Size(72, 17)
        Me.ckAOFP.TabIndex = 73
        Me.ckAOFP.Text = "AO Fuera programa"
        Me.ckAOFP.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ToolTip1.SetToolTip(Me.ckAOFP, resources.GetString("ckAOFP.ToolTip"))
        Me.ckAOFP.UseVisualStyleBackColor = False
        '
        'txtTitulo
        '
        Me.txtTitulo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTitulo.BorderColor = System.Drawing.Color.LightGray
        Me.txtTitulo.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtTitulo.Location = New System.Drawing.Point(104, 390)
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New System.Drawing.Size(535, 20)
        Me.txtTitulo.TabIndex = 16
        '
        'gbNormal
        '
        Me.gbNormal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbNormal.Controls.Add(Me.btCerrar)
        Me.gbNormal.Controls.Add(Me.btCancelar)
        Me.gbNormal.Controls.Add(Me.btGuardar)
        Me.gbNormal.Location = New System.Drawing.Point(661, 0)
        Me.gbNormal.Name = "gbNormal"
        Me.gbNormal.Size = New System.Drawing.Size(68, 568)
        Me.gbNormal.TabIndex = 0
        Me.gbNormal.TabStop = False
        '
        'txtEstado
        '
        Me.txtEstado.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEstado.BackColor = System.Drawing.Color.White
        Me.txtEstado.BorderColor = System.Drawing.Color.LightGray
        Me.txtEstado.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtEstado.Location = New System.Drawing.Point(104, 271)
        Me.txtEstado.Name = "txtEstado"
        Me.txtEstado.ReadOnly = True
        Me.txtEstado.Size = New System.Drawing.Size(535, 20)
        Me.txtEstado.TabIndex = 39
        '
        'txtDisableCat
        '
        Me.txtDisableCat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDisableCat.BackColor = System.Drawing.Color.White
        Me.txtDisableCat.BorderColor = System.Drawing.Color.LightGray
        Me.txtDisableCat.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtDisableCat.Location = New System.Drawing.Point(104, 343)
        Me.txtDisableCat.Name = "txtDisableCat"
        Me.txtDisableCat.ReadOnly = True
        Me.txtDisableCat.Size = New System.Drawing.Size(535, 20)
        Me.txtDisableCat.TabIndex = 55
        '
        'txtFinal
        '
        Me.txtFinal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFinal.BackColor = System.Drawing.Color.White
        Me.txtFinal.BorderColor = System.Drawing.Color.LightGray
        Me.txtFinal.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtFinal.Location = New System.Drawing.Point(104, 295)
        Me.txtFinal.Name = "txtFinal"
        Me.txtFinal.ReadOnly = True
        Me.txtFinal.Size = New System.Drawing.Size(535, 20)
        Me.txtFinal.TabIndex = 52
        '
        'txtDiaVisita
        '
        Me.txtDiaVisita.BackColor = System.Drawing.Color.White
        Me.txtDiaVisita.BorderColor = System.Drawing.Color.LightGray
        Me.txtDiaVisita.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtDiaVisita.Location = New System.Drawing.Point(104, 146)
        Me.txtDiaVisita.Name = "txtDiaVisita"
        Me.txtDiaVisita.ReadOnly = True
        Me.txtDiaVisita.Size = New System.Drawing.Size(152, 20)
        Me.txtDiaVisita.TabIndex = 4
        '
        'nudPopup
        '
        Me.nudPopup.BorderColor = System.Drawing.Color.LightGray
        Me.nudPopup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudPopup.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.nudPopup.Location = New System.Drawing.Point(104, 57)
        Me.nudPopup.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.nudPopup.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudPopup.Name = "nudPopup"
        Me.nudPopup.Size = New System.Drawing.Size(88, 20)
        Me.nudPopup.TabIndex = 2
        Me.nudPopup.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudSeleccion
        '
        Me.nudSeleccion.BorderColor = System.Drawing.Color.LightGray
        Me.nudSeleccion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudSeleccion.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.nudSeleccion.Location = New System.Drawing.Point(104, 31)
        Me.nudSeleccion.Name = "nudSeleccion"
        Me.nudSeleccion.Size = New System.Drawing.Size(88, 20)
        Me.nudSeleccion.TabIndex = 1
        Me.nudSeleccion.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtHoja
        '
        Me.txtHoja.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHoja.BackColor = System.Drawing.Color.White
        Me.txtHoja.BorderColor = System.Drawing.Color.LightGray
        Me.txtHoja.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtHoja.Location = New System.Drawing.Point(104, 217)
        Me.txtHoja.Name = "txtHoja"
        Me.txtHoja.ReadOnly = True
        Me.txtHoja.Size = New System.Drawing.Size(481, 20)
        Me.txtHoja.TabIndex = 7
        '
        'txtAyudante
        '
        Me.txtAyudante.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAyudante.BackColor = System.Drawing.Color.White
        Me.txtAyudante.BorderColor = System.Drawing.Color.LightGray
        Me.txtAyudante.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtAyudante.Location = New System.Drawing.Point(104, 319)
        Me.txtAyudante.Name = "txtAyudante"
        Me.txtAyudante.ReadOnly = True
        Me.txtAyudante.Size = New System.Drawing.Size(535, 20)
        Me.txtAyudante.TabIndex = 42
        '
        'nudSalas
        '
        Me.nudSalas.BorderColor = System.Drawing.Color.LightGray
        Me.nudSalas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudSalas.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.nudSalas.Location = New System.Drawing.Point(104, 6)
        Me.nudSalas.Name = "nudSalas"
        Me.nudSalas.Size = New System.Drawing.Size(88, 20)
        Me.nudSalas.TabIndex = 0
        Me.nudSalas.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'paNormal
        '
        Me.paNormal.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.paNormal.AutoScroll = True
        Me.paNormal.BackColor = System.Drawing.Color.WhiteSmoke
        Me.paNormal.BackColor2 = System.Drawing.Color.WhiteSmoke
        Me.paNormal.BorderColor = System.Drawing.Color.Gray
        Me.paNormal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paNormal.Controls.Add(Me.ckTouch)
        Me.paNormal.Controls.Add(Me.ckPrintPhone)
        Me.paNormal.Controls.Add(Me.ckPrintAO)
        Me.paNormal.Controls.Add(Me.txtEmail)
        Me.paNormal.Controls.Add(Me.Label9)
        Me.paNormal.Controls.Add(Me.ckNumberDate)
        Me.paNormal.Controls.Add(Me.ckAOActivos)
        Me.paNormal.Controls.Add(Me.btSheets)
        Me.paNormal.Controls.Add(Me.ckAOFP)
        Me.paNormal.Controls.Add(Me.Label8)
        Me.paNormal.Controls.Add(Me.txtPassword)
        Me.paNormal.Controls.Add(Me.ckPrintHTML)
        Me.paNormal.Controls.Add(Me.ckCongregacion)
        Me.paNormal.Controls.Add(Me.txtCongregacion)
        Me.paNormal.Controls.Add(Me.ckSund)
        Me.paNormal.Controls.Add(Me.nudFixY)
        Me.paNormal.Controls.Add(Me.cboIdioma)
        Me.paNormal.Controls.Add(Me.Label7)
        Me.paNormal.Controls.Add(Me.nudFixX)
        Me.paNormal.Controls.Add(Me.Label6)
        Me.paNormal.Controls.Add(Me.Label5)
        Me.paNormal.Controls.Add(Me.ckPreguntaSalir)
        Me.paNormal.Controls.Add(Me.txtSup)
        Me.paNormal.Controls.Add(Me.lnkSupEsc)
        Me.paNormal.Controls.Add(Me.ckPrintSup)
        Me.paNormal.Controls.Add(Me.txtBackUpPath)
        Me.paNormal.Controls.Add(Me.lnkBackUp)
        Me.paNormal.Controls.Add(Me.txtImpresora)
        Me.paNormal.Controls.Add(Me.lnkPrinter)
        Me.paNormal.Controls.Add(Me.txtEstado)
        Me.paNormal.Controls.Add(Me.txtDisableCat)
        Me.paNormal.Controls.Add(Me.txtDia)
        Me.paNormal.Controls.Add(Me.txtFinal)
        Me.paNormal.Controls.Add(Me.txtDiaVisita)
        Me.paNormal.Controls.Add(Me.nudPopup)
        Me.paNormal.Controls.Add(Me.lnkDia)
        Me.paNormal.Controls.Add(Me.nudSeleccion)
        Me.paNormal.Controls.Add(Me.txtHoja)
        Me.paNormal.Controls.Add(Me.txtAyudante)
        Me.paNormal.Controls.Add(Me.nudSalas)
        Me.paNormal.Controls.Add(Me.Label1)
        Me.paNormal.Controls.Add(Me.Label2)
        Me.paNormal.Controls.Add(Me.lnkEstado)
        Me.paNormal.Controls.Add(Me.lnkAyudante)
        Me.paNormal.Controls.Add(Me.lnkHoja)
        Me.paNormal.Controls.Add(Me.Label3)
        Me.paNormal.Controls.Add(Me.Label4)
        Me.paNormal.Controls.Add(Me.lnkVisitaDia)
        Me.paNormal.Controls.Add(Me.lnkFinal)
        Me.paNormal.Controls.Add(Me.ckApellido)
        Me.paNormal.Controls.Add(Me.lnkDisableCat)
        Me.paNormal.Controls.Add(Me.ckListaNoActivo)
        Me.paNormal.Controls.Add(Me.ckViewInitNotes)
        Me.paNormal.Controls.Add(Me.txtTitulo)
        Me.paNormal.CurveMode = melteLix.CornerCurveMode.None
        Me.paNormal.GradientMode = melteLix.LinearGradientMode.Vertical
        Me.paNormal.Location = New System.Drawing.Point(5, 6)
        Me.paNormal.Name = "paNormal"
        Me.paNormal.Size = New System.Drawing.Size(650, 561)
        Me.paNormal.TabIndex = 1
        '
        'txtEmail
        '
        Me.txtEmail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEmail.BorderColor = System.Drawing.Color.LightGray
        Me.txtEmail.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtEmail.Location = New System.Drawing.Point(105, 505)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(534, 20)
        Me.txtEmail.TabIndex = 77
        Me.txtEmail.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtEmail.Visible = False
        '
        'txtPassword
        '
        Me.txtPassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPassword.BorderColor = System.Drawing.Color.LightGray
        Me.txtPassword.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtPassword.Location = New System.Drawing.Point(105, 482)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(534, 20)
        Me.txtPassword.TabIndex = 19
        Me.txtPassword.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtPassword.Visible = False
        '
        'txtCongregacion
        '
        Me.txtCongregacion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCongregacion.BorderColor = System.Drawing.Color.LightGray
        Me.txtCongregacion.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtCongregacion.Location = New System.Drawing.Point(104, 366)
        Me.txtCongregacion.Name = "txtCongregacion"
        Me.txtCongregacion.Size = New System.Drawing.Size(535, 20)
        Me.txtCongregacion.TabIndex = 15
        '
        'nudFixY
        '
        Me.nudFixY.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudFixY.BorderColor = System.Drawing.Color.LightGray
        Me.nudFixY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudFixY.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.nudFixY.Location = New System.Drawing.Point(506, 242)
        Me.nudFixY.Maximum = New Decimal(New Integer() {150, 0, 0, 0})
        Me.nudFixY.Minimum = New Decimal(New Integer() {150, 0, 0, -2147483648})
        Me.nudFixY.Name = "nudFixY"
        Me.nudFixY.Size = New System.Drawing.Size(133, 20)
        Me.nudFixY.TabIndex = 9
        Me.nudFixY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboIdioma
        '
        Me.cboIdioma.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboIdioma.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIdioma.FormattingEnabled = True
        Me.cboIdioma.Items.AddRange(New Object() {"1- Español", "2- Inglés"})
        Me.cboIdioma.Location = New System.Drawing.Point(104, 440)
        Me.cboIdioma.Name = "cboIdioma"
        Me.cboIdioma.Size = New System.Drawing.Size(535, 21)
        Me.cboIdioma.TabIndex = 18
        '
        'nudFixX
        '
        Me.nudFixX.BorderColor = System.Drawing.Color.LightGray
        Me.nudFixX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudFixX.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.nudFixX.Location = New System.Drawing.Point(105, 242)
        Me.nudFixX.Maximum = New Decimal(New Integer() {150, 0, 0, 0})
        Me.nudFixX.Minimum = New Decimal(New Integer() {150, 0, 0, -2147483648})
        Me.nudFixX.Name = "nudFixX"
        Me.nudFixX.Size = New System.Drawing.Size(113, 20)
        Me.nudFixX.TabIndex = 8
        Me.nudFixX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSup
        '
        Me.txtSup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSup.BackColor = System.Drawing.Color.White
        Me.txtSup.BorderColor = System.Drawing.Color.LightGray
        Me.txtSup.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtSup.Location = New System.Drawing.Point(104, 169)
        Me.txtSup.Name = "txtSup"
        Me.txtSup.ReadOnly = True
        Me.txtSup.Size = New System.Drawing.Size(535, 20)
        Me.txtSup.TabIndex = 5
        '
        'txtBackUpPath
        '
        Me.txtBackUpPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBackUpPath.BackColor = System.Drawing.Color.White
        Me.txtBackUpPath.BorderColor = System.Drawing.Color.LightGray
        Me.txtBackUpPath.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtBackUpPath.Location = New System.Drawing.Point(104, 414)
        Me.txtBackUpPath.Name = "txtBackUpPath"
        Me.txtBackUpPath.ReadOnly = True
        Me.txtBackUpPath.Size = New System.Drawing.Size(535, 20)
        Me.txtBackUpPath.TabIndex = 59
        '
        'frmConfig
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btCerrar
        Me.ClientSize = New System.Drawing.Size(731, 570)
        Me.Controls.Add(Me.gbNormal)
        Me.Controls.Add(Me.paNormal)
        Me.Name = "frmConfig"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuración"
        Me.gbNormal.ResumeLayout(False)
        CType(Me.nudPopup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSeleccion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSalas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.paNormal.ResumeLayout(False)
        Me.paNormal.PerformLayout()
        CType(Me.nudFixY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFixX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lnkPrinter As System.Windows.Forms.LinkLabel
    Friend WithEvents txtDia As melteLix.dormevanTextBox
    Friend WithEvents lnkDia As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txtImpresora As melteLix.dormevanTextBox
    Friend WithEvents txtTitulo As melteLix.dormevanTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gbNormal As System.Windows.Forms.GroupBox
    Friend WithEvents btCerrar As System.Windows.Forms.Button
    Friend WithEvents btCancelar As System.Windows.Forms.Button
    Friend WithEvents btGuardar As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lnkEstado As System.Windows.Forms.LinkLabel
    Friend WithEvents txtEstado As melteLix.dormevanTextBox
    Friend WithEvents lnkAyudante As System.Windows.Forms.LinkLabel
    Friend WithEvents txtAyudante As melteLix.dormevanTextBox
    Friend WithEvents txtHoja As melteLix.dormevanTextBox
    Friend WithEvents lnkHoja As System.Windows.Forms.LinkLabel
    Friend WithEvents nudSeleccion As melteLix.dormevanNumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudSalas As melteLix.dormevanNumericUpDown
    Friend WithEvents nudPopup As melteLix.dormevanNumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDiaVisita As melteLix.dormevanTextBox
    Friend WithEvents lnkVisitaDia As System.Windows.Forms.LinkLabel
    Friend WithEvents txtFinal As melteLix.dormevanTextBox
    Friend WithEvents lnkFinal As System.Windows.Forms.LinkLabel
    Friend WithEvents ckApellido As melteLix.dormevanCheckBox
    Friend WithEvents txtDisableCat As melteLix.dormevanTextBox
    Friend WithEvents lnkDisableCat As System.Windows.Forms.LinkLabel
    Friend WithEvents ckListaNoActivo As melteLix.dormevanCheckBox
    Friend WithEvents ckViewInitNotes As melteLix.dormevanCheckBox
    Friend WithEvents paNormal As melteLix.dormevanPanel
    Friend WithEvents txtBackUpPath As melteLix.dormevanTextBox
    Friend WithEvents lnkBackUp As System.Windows.Forms.LinkLabel
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents txtSup As melteLix.dormevanTextBox
    Friend WithEvents lnkSupEsc As System.Windows.Forms.LinkLabel
    Friend WithEvents ckPreguntaSalir As melteLix.dormevanCheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPassword As melteLix.dormevanTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents nudFixX As melteLix.dormevanNumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboIdioma As melteLix.dormevanComboBox
    Friend WithEvents nudFixY As melteLix.dormevanNumericUpDown
    Friend WithEvents ckSund As melteLix.dormevanCheckBox
    Friend WithEvents txtCongregacion As melteLix.dormevanTextBox
    Friend WithEvents ckCongregacion As melteLix.dormevanCheckBox
    Friend WithEvents ckPrintHTML As melteLix.dormevanCheckBox
    Friend WithEvents ckPrintTML As melteLix.dormevanCheckBox
    Friend WithEvents ckAOFP As melteLix.dormevanCheckBox
    Friend WithEvents btSheets As System.Windows.Forms.Button
    Friend WithEvents ckAOActivos As melteLix.dormevanCheckBox
    Friend WithEvents ckNumberDate As melteLix.dormevanCheckBox
    Friend WithEvents txtEmail As melteLix.dormevanTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ckPrintAO As melteLix.dormevanCheckBox
    Friend WithEvents ckPrintPhone As melteLix.dormevanCheckBox
    Friend WithEvents ckTouch As melteLix.dormevanCheckBox
    Friend WithEvents ckPrintSup As melteLix.dormevanCheckBox
End Class
