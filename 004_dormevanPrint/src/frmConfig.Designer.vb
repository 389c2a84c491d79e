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
        Me.nudFixY = New melteLix.dormevanNumericUpDown
        Me.cboIdioma = New melteLix.dormevanComboBox
        Me.nudFixX = New melteLix.dormevanNumericUpDown
        Me.txtPassword = New melteLix.dormevanTextBox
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
        resources.ApplyResources(Me.lnkPrinter, "lnkPrinter")
        Me.lnkPrinter.ActiveLinkColor = System.Drawing.Color.Black
        Me.lnkPrinter.DisabledLinkColor = System.Drawing.Color.Black
        Me.lnkPrinter.LinkColor = System.Drawing.Color.Navy
        Me.lnkPrinter.Name = "lnkPrinter"
        Me.lnkPrinter.TabStop = True
        Me.ToolTip1.SetToolTip(Me.lnkPrinter, resources.GetString("lnkPrinter.ToolTip"))
        '
        'txtImpresora
        '
        resources.ApplyResources(Me.txtImpresora, "txtImpresora")
        Me.txtImpresora.BackColor = System.Drawing.Color.White
        Me.txtImpresora.BorderColor = System.Drawing.Color.LightGray
        Me.txtImpresora.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtImpresora.Name = "txtImpresora"
        Me.txtImpresora.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtImpresora, resources.GetString("txtImpresora.ToolTip"))
        '
        'txtDia
        '
        resources.ApplyResources(Me.txtDia, "txtDia")
        Me.txtDia.BackColor = System.Drawing.Color.White
        Me.txtDia.BorderColor = System.Drawing.Color.LightGray
        Me.txtDia.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtDia.Name = "txtDia"
        Me.txtDia.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtDia, resources.GetString("txtDia.ToolTip"))
        '
        'lnkDia
        '
        resources.ApplyResources(Me.lnkDia, "lnkDia")
        Me.lnkDia.ActiveLinkColor = System.Drawing.Color.Black
        Me.lnkDia.DisabledLinkColor = System.Drawing.Color.Black
        Me.lnkDia.LinkColor = System.Drawing.Color.Navy
        Me.lnkDia.Name = "lnkDia"
        Me.lnkDia.TabStop = True
        Me.ToolTip1.SetToolTip(Me.lnkDia, resources.GetString("lnkDia.ToolTip"))
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        Me.ToolTip1.SetToolTip(Me.Label1, resources.GetString("Label1.ToolTip"))
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        Me.ToolTip1.SetToolTip(Me.Label2, resources.GetString("Label2.ToolTip"))
        '
        'lnkEstado
        '
        resources.ApplyResources(Me.lnkEstado, "lnkEstado")
        Me.lnkEstado.ActiveLinkColor = System.Drawing.Color.Black
        Me.lnkEstado.DisabledLinkColor = System.Drawing.Color.Black
        Me.lnkEstado.LinkColor = System.Drawing.Color.Navy
        Me.lnkEstado.Name = "lnkEstado"
        Me.lnkEstado.TabStop = True
        Me.ToolTip1.SetToolTip(Me.lnkEstado, resources.GetString("lnkEstado.ToolTip"))
        Me.lnkEstado.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'lnkAyudante
        '
        resources.ApplyResources(Me.lnkAyudante, "lnkAyudante")
        Me.lnkAyudante.ActiveLinkColor = System.Drawing.Color.Black
        Me.lnkAyudante.DisabledLinkColor = System.Drawing.Color.Black
        Me.lnkAyudante.LinkColor = System.Drawing.Color.Navy
        Me.lnkAyudante.Name = "lnkAyudante"
        Me.lnkAyudante.TabStop = True
        Me.ToolTip1.SetToolTip(Me.lnkAyudante, resources.GetString("lnkAyudante.ToolTip"))
        Me.lnkAyudante.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'lnkHoja
        '
        resources.ApplyResources(Me.lnkHoja, "lnkHoja")
        Me.lnkHoja.ActiveLinkColor = System.Drawing.Color.Black
        Me.lnkHoja.DisabledLinkColor = System.Drawing.Color.Black
        Me.lnkHoja.LinkColor = System.Drawing.Color.Navy
        Me.lnkHoja.Name = "lnkHoja"
        Me.lnkHoja.TabStop = True
        Me.ToolTip1.SetToolTip(Me.lnkHoja, resources.GetString("lnkHoja.ToolTip"))
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        Me.ToolTip1.SetToolTip(Me.Label3, resources.GetString("Label3.ToolTip"))
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        Me.ToolTip1.SetToolTip(Me.Label4, resources.GetString("Label4.ToolTip"))
        '
        'lnkVisitaDia
        '
        resources.ApplyResources(Me.lnkVisitaDia, "lnkVisitaDia")
        Me.lnkVisitaDia.ActiveLinkColor = System.Drawing.Color.Black
        Me.lnkVisitaDia.DisabledLinkColor = System.Drawing.Color.Black
        Me.lnkVisitaDia.LinkColor = System.Drawing.Color.Navy
        Me.lnkVisitaDia.Name = "lnkVisitaDia"
        Me.lnkVisitaDia.TabStop = True
        Me.ToolTip1.SetToolTip(Me.lnkVisitaDia, resources.GetString("lnkVisitaDia.ToolTip"))
        '
        'lnkFinal
        '
        resources.ApplyResources(Me.lnkFinal, "lnkFinal")
        Me.lnkFinal.ActiveLinkColor = System.Drawing.Color.Black
        Me.lnkFinal.DisabledLinkColor = System.Drawing.Color.Black
        Me.lnkFinal.LinkColor = System.Drawing.Color.Navy
        Me.lnkFinal.Name = "lnkFinal"
        Me.lnkFinal.TabStop = True
        Me.ToolTip1.SetToolTip(Me.lnkFinal, resources.GetString("lnkFinal.ToolTip"))
        Me.lnkFinal.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'ckApellido
        '
        resources.ApplyResources(Me.ckApellido, "ckApellido")
        Me.ckApellido.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckApellido.Name = "ckApellido"
        Me.ToolTip1.SetToolTip(Me.ckApellido, resources.GetString("ckApellido.ToolTip"))
        '
        'lnkDisableCat
        '
        resources.ApplyResources(Me.lnkDisableCat, "lnkDisableCat")
        Me.lnkDisableCat.ActiveLinkColor = System.Drawing.Color.Black
        Me.lnkDisableCat.DisabledLinkColor = System.Drawing.Color.Black
        Me.lnkDisableCat.LinkColor = System.Drawing.Color.Navy
        Me.lnkDisableCat.Name = "lnkDisableCat"
        Me.lnkDisableCat.TabStop = True
        Me.ToolTip1.SetToolTip(Me.lnkDisableCat, resources.GetString("lnkDisableCat.ToolTip"))
        Me.lnkDisableCat.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'ckListaNoActivo
        '
        resources.ApplyResources(Me.ckListaNoActivo, "ckListaNoActivo")
        Me.ckListaNoActivo.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckListaNoActivo.Name = "ckListaNoActivo"
        Me.ToolTip1.SetToolTip(Me.ckListaNoActivo, resources.GetString("ckListaNoActivo.ToolTip"))
        '
        'ckViewInitNotes
        '
        resources.ApplyResources(Me.ckViewInitNotes, "ckViewInitNotes")
        Me.ckViewInitNotes.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckViewInitNotes.Name = "ckViewInitNotes"
        Me.ToolTip1.SetToolTip(Me.ckViewInitNotes, resources.GetString("ckViewInitNotes.ToolTip"))
        '
        'ckPrintSup
        '
        resources.ApplyResources(Me.ckPrintSup, "ckPrintSup")
        Me.ckPrintSup.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckPrintSup.Name = "ckPrintSup"
        Me.ToolTip1.SetToolTip(Me.ckPrintSup, resources.GetString("ckPrintSup.ToolTip"))
        '
        'lnkSupEsc
        '
        resources.ApplyResources(Me.lnkSupEsc, "lnkSupEsc")
        Me.lnkSupEsc.ActiveLinkColor = System.Drawing.Color.Black
        Me.lnkSupEsc.DisabledLinkColor = System.Drawing.Color.Black
        Me.lnkSupEsc.LinkColor = System.Drawing.Color.Navy
        Me.lnkSupEsc.Name = "lnkSupEsc"
        Me.lnkSupEsc.TabStop = True
        Me.ToolTip1.SetToolTip(Me.lnkSupEsc, resources.GetString("lnkSupEsc.ToolTip"))
        '
        'ckPreguntaSalir
        '
        resources.ApplyResources(Me.ckPreguntaSalir, "ckPreguntaSalir")
        Me.ckPreguntaSalir.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckPreguntaSalir.Name = "ckPreguntaSalir"
        Me.ToolTip1.SetToolTip(Me.ckPreguntaSalir, resources.GetString("ckPreguntaSalir.ToolTip"))
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        Me.ToolTip1.SetToolTip(Me.Label5, resources.GetString("Label5.ToolTip"))
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        Me.ToolTip1.SetToolTip(Me.Label6, resources.GetString("Label6.ToolTip"))
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        Me.ToolTip1.SetToolTip(Me.Label7, resources.GetString("Label7.ToolTip"))
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        Me.ToolTip1.SetToolTip(Me.Label8, resources.GetString("Label8.ToolTip"))
        '
        'lnkBackUp
        '
        resources.ApplyResources(Me.lnkBackUp, "lnkBackUp")
        Me.lnkBackUp.ActiveLinkColor = System.Drawing.Color.Black
        Me.lnkBackUp.DisabledLinkColor = System.Drawing.Color.Black
        Me.lnkBackUp.LinkColor = System.Drawing.Color.Navy
        Me.lnkBackUp.Name = "lnkBackUp"
        Me.lnkBackUp.TabStop = True
        Me.ToolTip1.SetToolTip(Me.lnkBackUp, resources.GetString("lnkBackUp.ToolTip"))
        Me.lnkBackUp.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'btCerrar
        '
        resources.ApplyResources(Me.btCerrar, "btCerrar")
        Me.btCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btCerrar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btCerrar.Name = "btCerrar"
        Me.ToolTip1.SetToolTip(Me.btCerrar, resources.GetString("btCerrar.ToolTip"))
        '
        'btCancelar
        '
        resources.ApplyResources(Me.btCancelar, "btCancelar")
        Me.btCancelar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btCancelar.Name = "btCancelar"
        Me.ToolTip1.SetToolTip(Me.btCancelar, resources.GetString("btCancelar.ToolTip"))
        '
        'btGuardar
        '
        resources.ApplyResources(Me.btGuardar, "btGuardar")
        Me.btGuardar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btGuardar.Name = "btGuardar"
        Me.ToolTip1.SetToolTip(Me.btGuardar, resources.GetString("btGuardar.ToolTip"))
        '
        'txtTitulo
        '
        resources.ApplyResources(Me.txtTitulo, "txtTitulo")
        Me.txtTitulo.BorderColor = System.Drawing.Color.LightGray
        Me.txtTitulo.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtTitulo.Name = "txtTitulo"
        Me.ToolTip1.SetToolTip(Me.txtTitulo, resources.GetString("txtTitulo.ToolTip"))
        '
        'gbNormal
        '
        resources.ApplyResources(Me.gbNormal, "gbNormal")
        Me.gbNormal.Controls.Add(Me.btCerrar)
        Me.gbNormal.Controls.Add(Me.btCancelar)
        Me.gbNormal.Controls.Add(Me.btGuardar)
        Me.gbNormal.Name = "gbNormal"
        Me.gbNormal.TabStop = False
        Me.ToolTip1.SetToolTip(Me.gbNormal, resources.GetString("gbNormal.ToolTip"))
        '
        'txtEstado
        '
        resources.ApplyResources(Me.txtEstado, "txtEstado")
        Me.txtEstado.BackColor = System.Drawing.Color.White
        Me.txtEstado.BorderColor = System.Drawing.Color.LightGray
        Me.txtEstado.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtEstado.Name = "txtEstado"
        Me.txtEstado.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtEstado, resources.GetString("txtEstado.ToolTip"))
        '
        'txtDisableCat
        '
        resources.ApplyResources(Me.txtDisableCat, "txtDisableCat")
        Me.txtDisableCat.BackColor = System.Drawing.Color.White
        Me.txtDisableCat.BorderColor = System.Drawing.Color.LightGray
        Me.txtDisableCat.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtDisableCat.Name = "txtDisableCat"
        Me.txtDisableCat.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtDisableCat, resources.GetString("txtDisableCat.ToolTip"))
        '
        'txtFinal
        '
        resources.ApplyResources(Me.txtFinal, "txtFinal")
        Me.txtFinal.BackColor = System.Drawing.Color.White
        Me.txtFinal.BorderColor = System.Drawing.Color.LightGray
        Me.txtFinal.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtFinal.Name = "txtFinal"
        Me.txtFinal.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtFinal, resources.GetString("txtFinal.ToolTip"))
        '
        'txtDiaVisita
        '
        resources.ApplyResources(Me.txtDiaVisita, "txtDiaVisita")
        Me.txtDiaVisita.BackColor = System.Drawing.Color.White
        Me.txtDiaVisita.BorderColor = System.Drawing.Color.LightGray
        Me.txtDiaVisita.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtDiaVisita.Name = "txtDiaVisita"
        Me.txtDiaVisita.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtDiaVisita, resources.GetString("txtDiaVisita.ToolTip"))
        '
        'nudPopup
        '
        resources.ApplyResources(Me.nudPopup, "nudPopup")
        Me.nudPopup.BorderColor = System.Drawing.Color.LightGray
        Me.nudPopup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudPopup.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.nudPopup.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.nudPopup.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudPopup.Name = "nudPopup"
        Me.ToolTip1.SetToolTip(Me.nudPopup, resources.GetString("nudPopup.ToolTip"))
        Me.nudPopup.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudSeleccion
        '
        resources.ApplyResources(Me.nudSeleccion, "nudSeleccion")
        Me.nudSeleccion.BorderColor = System.Drawing.Color.LightGray
        Me.nudSeleccion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudSeleccion.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.nudSeleccion.Name = "nudSeleccion"
        Me.ToolTip1.SetToolTip(Me.nudSeleccion, resources.GetString("nudSeleccion.ToolTip"))
        Me.nudSeleccion.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtHoja
        '
        resources.ApplyResources(Me.txtHoja, "txtHoja")
        Me.txtHoja.BackColor = System.Drawing.Color.White
        Me.txtHoja.BorderColor = System.Drawing.Color.LightGray
        Me.txtHoja.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtHoja.Name = "txtHoja"
        Me.txtHoja.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtHoja, resources.GetString("txtHoja.ToolTip"))
        '
        'txtAyudante
        '
        resources.ApplyResources(Me.txtAyudante, "txtAyudante")
        Me.txtAyudante.BackColor = System.Drawing.Color.White
        Me.txtAyudante.BorderColor = System.Drawing.Color.LightGray
        Me.txtAyudante.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtAyudante.Name = "txtAyudante"
        Me.txtAyudante.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtAyudante, resources.GetString("txtAyudante.ToolTip"))
        '
        'nudSalas
        '
        resources.ApplyResources(Me.nudSalas, "nudSalas")
        Me.nudSalas.BorderColor = System.Drawing.Color.LightGray
        Me.nudSalas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudSalas.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.nudSalas.Name = "nudSalas"
        Me.ToolTip1.SetToolTip(Me.nudSalas, resources.GetString("nudSalas.ToolTip"))
        Me.nudSalas.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'paNormal
        '
        resources.ApplyResources(Me.paNormal, "paNormal")
        Me.paNormal.BackColor = System.Drawing.Color.Silver
        Me.paNormal.BackColor2 = System.Drawing.Color.WhiteSmoke
        Me.paNormal.BorderColor = System.Drawing.Color.Gray
        Me.paNormal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paNormal.Controls.Add(Me.nudFixY)
        Me.paNormal.Controls.Add(Me.cboIdioma)
        Me.paNormal.Controls.Add(Me.Label8)
        Me.paNormal.Controls.Add(Me.Label7)
        Me.paNormal.Controls.Add(Me.nudFixX)
        Me.paNormal.Controls.Add(Me.Label6)
        Me.paNormal.Controls.Add(Me.Label5)
        Me.paNormal.Controls.Add(Me.txtPassword)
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
        Me.paNormal.GradientMode = melteLix.LinearGradientMode.Horizontal
        Me.paNormal.Name = "paNormal"
        Me.ToolTip1.SetToolTip(Me.paNormal, resources.GetString("paNormal.ToolTip"))
        '
        'nudFixY
        '
        resources.ApplyResources(Me.nudFixY, "nudFixY")
        Me.nudFixY.BorderColor = System.Drawing.Color.LightGray
        Me.nudFixY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudFixY.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.nudFixY.Maximum = New Decimal(New Integer() {150, 0, 0, 0})
        Me.nudFixY.Minimum = New Decimal(New Integer() {150, 0, 0, -2147483648})
        Me.nudFixY.Name = "nudFixY"
        Me.ToolTip1.SetToolTip(Me.nudFixY, resources.GetString("nudFixY.ToolTip"))
        '
        'cboIdioma
        '
        resources.ApplyResources(Me.cboIdioma, "cboIdioma")
        Me.cboIdioma.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIdioma.FormattingEnabled = True
        Me.cboIdioma.Items.AddRange(New Object() {resources.GetString("cboIdioma.Items"), resources.GetString("cboIdioma.Items1")})
        Me.cboIdioma.Name = "cboIdioma"
        Me.ToolTip1.SetToolTip(Me.cboIdioma, resources.GetString("cboIdioma.ToolTip"))
        '
        'nudFixX
        '
        resources.ApplyResources(Me.nudFixX, "nudFixX")
        Me.nudFixX.BorderColor = System.Drawing.Color.LightGray
        Me.nudFixX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudFixX.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.nudFixX.Maximum = New Decimal(New Integer() {150, 0, 0, 0})
        Me.nudFixX.Minimum = New Decimal(New Integer() {150, 0, 0, -2147483648})
        Me.nudFixX.Name = "nudFixX"
        Me.ToolTip1.SetToolTip(Me.nudFixX, resources.GetString("nudFixX.ToolTip"))
        '
        'txtPassword
        '
        resources.ApplyResources(Me.txtPassword, "txtPassword")
        Me.txtPassword.BorderColor = System.Drawing.Color.LightGray
        Me.txtPassword.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtPassword.Name = "txtPassword"
        Me.ToolTip1.SetToolTip(Me.txtPassword, resources.GetString("txtPassword.ToolTip"))
        '
        'txtSup
        '
        resources.ApplyResources(Me.txtSup, "txtSup")
        Me.txtSup.BackColor = System.Drawing.Color.White
        Me.txtSup.BorderColor = System.Drawing.Color.LightGray
        Me.txtSup.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtSup.Name = "txtSup"
        Me.txtSup.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtSup, resources.GetString("txtSup.ToolTip"))
        '
        'txtBackUpPath
        '
        resources.ApplyResources(Me.txtBackUpPath, "txtBackUpPath")
        Me.txtBackUpPath.BackColor = System.Drawing.Color.White
        Me.txtBackUpPath.BorderColor = System.Drawing.Color.LightGray
        Me.txtBackUpPath.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtBackUpPath.Name = "txtBackUpPath"
        Me.txtBackUpPath.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtBackUpPath, resources.GetString("txtBackUpPath.ToolTip"))
        '
        'FolderBrowserDialog1
        '
        resources.ApplyResources(Me.FolderBrowserDialog1, "FolderBrowserDialog1")
        '
        'frmConfig
        '
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.btCerrar
        Me.Controls.Add(Me.paNormal)
        Me.Controls.Add(Me.gbNormal)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmConfig"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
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
    Friend WithEvents ckPrintSup As melteLix.dormevanCheckBox

End Class
