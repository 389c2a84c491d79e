<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintAsig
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

    Friend WithEvents paNormal As melteLix.dormevanPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents btCerrar As System.Windows.Forms.Button
    Friend WithEvents gbNormal As System.Windows.Forms.GroupBox
    Friend WithEvents btBorrar As System.Windows.Forms.Button
    Friend WithEvents btImprimir As System.Windows.Forms.Button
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
    Friend WithEvents lvLista As melteLix.dormevanListView
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btTextoAdicional As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btLeerXML As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btConfig As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrintAsig))
        Me.paNormal = New melteLix.dormevanPanel
        Me.lblTotal = New System.Windows.Forms.Label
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
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader
        Me.Label3 = New System.Windows.Forms.Label
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btCerrar = New System.Windows.Forms.Button
        Me.btBorrar = New System.Windows.Forms.Button
        Me.btImprimir = New System.Windows.Forms.Button
        Me.btLeerXML = New System.Windows.Forms.Button
        Me.btConfig = New System.Windows.Forms.Button
        Me.btTextoAdicional = New System.Windows.Forms.Button
        Me.gbNormal = New System.Windows.Forms.GroupBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.paNormal.SuspendLayout()
        Me.gbNormal.SuspendLayout()
        Me.SuspendLayout()
        '
        'paNormal
        '
        Me.paNormal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.paNormal.BackColor = System.Drawing.Color.Gray
        Me.paNormal.BackColor2 = System.Drawing.SystemColors.Control
        Me.paNormal.BorderColor = System.Drawing.Color.Black
        Me.paNormal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paNormal.Controls.Add(Me.lblTotal)
        Me.paNormal.Controls.Add(Me.lvLista)
        Me.paNormal.Controls.Add(Me.Label3)
        Me.paNormal.CurveMode = melteLix.CornerCurveMode.TopLeft
        Me.paNormal.GradientMode = melteLix.LinearGradientMode.Horizontal
        Me.paNormal.Location = New System.Drawing.Point(0, 0)
        Me.paNormal.Name = "paNormal"
        Me.paNormal.Size = New System.Drawing.Size(756, 594)
        Me.paNormal.TabIndex = 22
        '
        'lblTotal
        '
        Me.lblTotal.Location = New System.Drawing.Point(104, 8)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(64, 14)
        Me.lblTotal.TabIndex = 31
        Me.lblTotal.Text = "(TOTAL)"
        '
        'lvLista
        '
        Me.lvLista.AlterRowColor = System.Drawing.Color.Silver
        Me.lvLista.AlterRowColors = False
        Me.lvLista.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvLista.BorderColor = System.Drawing.Color.Silver
        Me.lvLista.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvLista.ColorSelected = True
        Me.lvLista.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader16})
        Me.lvLista.FullRowSelect = True
        Me.lvLista.GridLines = True
        Me.lvLista.Location = New System.Drawing.Point(8, 32)
        Me.lvLista.Name = "lvLista"
        Me.lvLista.SelectedColor = System.Drawing.Color.LightSteelBlue
        Me.lvLista.Size = New System.Drawing.Size(740, 554)
        Me.lvLista.SortInColumnClick = True
        Me.lvLista.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvLista.TabIndex = 20
        Me.lvLista.UseCompatibleStateImageBehavior = False
        Me.lvLista.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Fecha"
        Me.ColumnHeader1.Width = 70
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Discurso"
        Me.ColumnHeader2.Width = 122
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Sala"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 40
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Estudiante"
        Me.ColumnHeader4.Width = 149
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Titulo"
        Me.ColumnHeader5.Width = 150
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Fuente"
        Me.ColumnHeader6.Width = 100
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Aspecto"
        Me.ColumnHeader7.Width = 150
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Marco"
        Me.ColumnHeader8.Width = 100
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Ayudante"
        Me.ColumnHeader9.Width = 120
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Mensaje"
        Me.ColumnHeader10.Width = 100
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Id Aspecto"
        Me.ColumnHeader11.Width = 0
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Id Marco"
        Me.ColumnHeader12.Width = 0
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Id Disc"
        Me.ColumnHeader13.Width = 0
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Entregada"
        Me.ColumnHeader14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader14.Width = 0
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Visita"
        Me.ColumnHeader15.Width = 0
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Texto Adicional"
        Me.ColumnHeader16.Width = 250
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 16)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Lista a Imprimir"
        '
        'btCerrar
        '
        Me.btCerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btCerrar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btCerrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btCerrar.Location = New System.Drawing.Point(769, 546)
        Me.btCerrar.Name = "btCerrar"
        Me.btCerrar.Size = New System.Drawing.Size(48, 40)
        Me.btCerrar.TabIndex = 26
        Me.ToolTip.SetToolTip(Me.btCerrar, "Cerrar")
        '
        'btBorrar
        '
        Me.btBorrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btBorrar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btBorrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btBorrar.Location = New System.Drawing.Point(8, 507)
        Me.btBorrar.Name = "btBorrar"
        Me.btBorrar.Size = New System.Drawing.Size(48, 40)
        Me.btBorrar.TabIndex = 3
        Me.ToolTip.SetToolTip(Me.btBorrar, "Borrar")
        '
        'btImprimir
        '
        Me.btImprimir.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btImprimir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btImprimir.Location = New System.Drawing.Point(8, 55)
        Me.btImprimir.Name = "btImprimir"
        Me.btImprimir.Size = New System.Drawing.Size(48, 40)
        Me.btImprimir.TabIndex = 3
        Me.ToolTip.SetToolTip(Me.btImprimir, "Imprimir Asignaciones")
        '
        'btLeerXML
        '
        Me.btLeerXML.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btLeerXML.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btLeerXML.Location = New System.Drawing.Point(8, 16)
        Me.btLeerXML.Name = "btLeerXML"
        Me.btLeerXML.Size = New System.Drawing.Size(48, 40)
        Me.btLeerXML.TabIndex = 8
        Me.ToolTip.SetToolTip(Me.btLeerXML, "Importar lista de Impresión")
        '
        'btConfig
        '
        Me.btConfig.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btConfig.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btConfig.Location = New System.Drawing.Point(8, 133)
        Me.btConfig.Name = "btConfig"
        Me.btConfig.Size = New System.Drawing.Size(48, 40)
        Me.btConfig.TabIndex = 9
        Me.ToolTip.SetToolTip(Me.btConfig, "Configuración")
        '
        'btTextoAdicional
        '
        Me.btTextoAdicional.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btTextoAdicional.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btTextoAdicional.Location = New System.Drawing.Point(8, 94)
        Me.btTextoAdicional.Name = "btTextoAdicional"
        Me.btTextoAdicional.Size = New System.Drawing.Size(48, 40)
        Me.btTextoAdicional.TabIndex = 6
        Me.ToolTip.SetToolTip(Me.btTextoAdicional, "Texto Adicional")
        '
        'gbNormal
        '
        Me.gbNormal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbNormal.Controls.Add(Me.btConfig)
        Me.gbNormal.Controls.Add(Me.btLeerXML)
        Me.gbNormal.Controls.Add(Me.btTextoAdicional)
        Me.gbNormal.Controls.Add(Me.btBorrar)
        Me.gbNormal.Controls.Add(Me.btImprimir)
        Me.gbNormal.Location = New System.Drawing.Point(761, 0)
        Me.gbNormal.Name = "gbNormal"
        Me.gbNormal.Size = New System.Drawing.Size(64, 594)
        Me.gbNormal.TabIndex = 23
        Me.gbNormal.TabStop = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.DefaultExt = "dormevanE"
        Me.OpenFileDialog1.Filter = "DORMEVAN Export Files (*.dormevan)|"
        '
        'frmPrintAsig
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btCerrar
        Me.ClientSize = New System.Drawing.Size(830, 596)
        Me.Controls.Add(Me.btCerrar)
        Me.Controls.Add(Me.gbNormal)
        Me.Controls.Add(Me.paNormal)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPrintAsig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Impresión de Asignaciones"
        Me.paNormal.ResumeLayout(False)
        Me.gbNormal.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
