<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintPCalificar
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrintPCalificar))
        Me.paNormal = New melteLix.dormevanPanel
        Me.ckPoints = New melteLix.dormevanCheckBox
        Me.cboSala = New melteLix.dormevanMCComboBox
        Me.Label6 = New System.Windows.Forms.Label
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
        Me.lblCantico = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btCerrar = New System.Windows.Forms.Button
        Me.btBorrar = New System.Windows.Forms.Button
        Me.btPreview = New System.Windows.Forms.Button
        Me.gbNormal = New System.Windows.Forms.GroupBox
        Me.dtFecha = New melteLix.dormevanDateTimePicker
        Me.paNormal.SuspendLayout()
        Me.gbNormal.SuspendLayout()
        Me.SuspendLayout()
        '
        'paNormal
        '
        resources.ApplyResources(Me.paNormal, "paNormal")
        Me.paNormal.BackColor = System.Drawing.SystemColors.Control
        Me.paNormal.BackColor2 = System.Drawing.SystemColors.Control
        Me.paNormal.BorderColor = System.Drawing.Color.Black
        Me.paNormal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paNormal.Controls.Add(Me.ckPoints)
        Me.paNormal.Controls.Add(Me.cboSala)
        Me.paNormal.Controls.Add(Me.Label6)
        Me.paNormal.Controls.Add(Me.lvLista)
        Me.paNormal.Controls.Add(Me.lblCantico)
        Me.paNormal.Controls.Add(Me.Label4)
        Me.paNormal.Controls.Add(Me.Label3)
        Me.paNormal.Controls.Add(Me.Label5)
        Me.paNormal.CurveMode = melteLix.CornerCurveMode.None
        Me.paNormal.GradientMode = melteLix.LinearGradientMode.Horizontal
        Me.paNormal.Name = "paNormal"
        '
        'ckPoints
        '
        resources.ApplyResources(Me.ckPoints, "ckPoints")
        Me.ckPoints.Checked = True
        Me.ckPoints.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckPoints.ForeColor = System.Drawing.Color.Orange
        Me.ckPoints.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckPoints.Name = "ckPoints"
        Me.ToolTip.SetToolTip(Me.ckPoints, resources.GetString("ckPoints.ToolTip"))
        Me.ckPoints.UseVisualStyleBackColor = True
        '
        'cboSala
        '
        Me.cboSala.BorderStyle = melteLix.dormevanMCComboBox.TipiBordi.FlatXP
        Me.cboSala.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cboSala.ColumnNum = 1
        Me.cboSala.ColumnWidth = "121"
        Me.cboSala.DisplayMember = "Text"
        Me.cboSala.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboSala.DropDownArrowBackColor = System.Drawing.Color.FromArgb(136, 169, 223)
        Me.cboSala.DropDownBackColor = System.Drawing.Color.FromArgb(193, 210, 238)
        Me.cboSala.DropDownForeColor = System.Drawing.Color.Black
        Me.cboSala.DropDownStyle = melteLix.dormevanMCComboBox.CustomDropDownStyle.DropDownList
        Me.cboSala.DropDownWidth = 141
        Me.cboSala.ForeColor = System.Drawing.Color.Black
        Me.cboSala.GridLineColor = System.Drawing.Color.LightGray
        Me.cboSala.GridLineHorizontal = False
        Me.cboSala.GridLineVertical = False
        Me.cboSala.HighlightBorderColor = System.Drawing.Color.Blue
        Me.cboSala.HighlightBorderOnMouseEvents = True
        Me.cboSala.LoadingType = melteLix.dormevanMCComboBox.CaricamentoCombo.ComboBoxItem
        resources.ApplyResources(Me.cboSala, "cboSala")
        Me.cboSala.ManagingFastMouseMoving = True
        Me.cboSala.ManagingFastMouseMovingInterval = 30
        Me.cboSala.Name = "cboSala"
        Me.cboSala.NormalBorderColor = System.Drawing.Color.Silver
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.Orange
        Me.Label6.Name = "Label6"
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
        'lblCantico
        '
        resources.ApplyResources(Me.lblCantico, "lblCantico")
        Me.lblCantico.Name = "lblCantico"
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.Orange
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
        Me.Label5.ForeColor = System.Drawing.Color.Orange
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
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
        Me.gbNormal.Controls.Add(Me.btPreview)
        Me.gbNormal.Controls.Add(Me.btCerrar)
        Me.gbNormal.Controls.Add(Me.btBorrar)
        Me.gbNormal.Name = "gbNormal"
        Me.gbNormal.TabStop = False
        '
        'dtFecha
        '
        Me.dtFecha.BorderColor = System.Drawing.Color.LightGray
        Me.dtFecha.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtFecha.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.dtFecha, "dtFecha")
        Me.dtFecha.Name = "dtFecha"
        '
        'frmPrintPCalificar
        '
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.btCerrar
        Me.Controls.Add(Me.dtFecha)
        Me.Controls.Add(Me.gbNormal)
        Me.Controls.Add(Me.paNormal)
        Me.Name = "frmPrintPCalificar"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.paNormal.ResumeLayout(False)
        Me.paNormal.PerformLayout()
        Me.gbNormal.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents paNormal As melteLix.dormevanPanel
    Friend WithEvents lblCantico As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents btCerrar As System.Windows.Forms.Button
    Friend WithEvents gbNormal As System.Windows.Forms.GroupBox
    Friend WithEvents btBorrar As System.Windows.Forms.Button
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
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btPreview As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cboSala As melteLix.dormevanMCComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dtFecha As melteLix.dormevanDateTimePicker
    Friend WithEvents ckPoints As melteLix.dormevanCheckBox
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader

End Class
