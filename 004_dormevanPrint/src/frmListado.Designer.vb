Partial Class frmListado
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
    Friend WithEvents btCancelar As System.Windows.Forms.Button
    Friend WithEvents btAceptar As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents mcDate As System.Windows.Forms.MonthCalendar
    Friend WithEvents txtBuscar As melteLix.dormevanTextBox
    Friend WithEvents lvValor As melteLix.dormevanListView
    Friend WithEvents Id As System.Windows.Forms.ColumnHeader
    Friend WithEvents Nombre As System.Windows.Forms.ColumnHeader
    Friend WithEvents DormevanPanel1 As melteLix.dormevanPanel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListado))
        Me.btCancelar = New System.Windows.Forms.Button
        Me.btAceptar = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.mcDate = New System.Windows.Forms.MonthCalendar
        Me.txtBuscar = New melteLix.dormevanTextBox
        Me.lvValor = New melteLix.dormevanListView
        Me.Id = New System.Windows.Forms.ColumnHeader
        Me.Nombre = New System.Windows.Forms.ColumnHeader
        Me.DormevanPanel1 = New melteLix.dormevanPanel
        Me.SuspendLayout()
        '
        'btCancelar
        '
        Me.btCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btCancelar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btCancelar.Location = New System.Drawing.Point(376, 47)
        Me.btCancelar.Name = "btCancelar"
        Me.btCancelar.Size = New System.Drawing.Size(48, 40)
        Me.btCancelar.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.btCancelar, "Cancelar")
        '
        'btAceptar
        '
        Me.btAceptar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btAceptar.Location = New System.Drawing.Point(376, 8)
        Me.btAceptar.Name = "btAceptar"
        Me.btAceptar.Size = New System.Drawing.Size(48, 40)
        Me.btAceptar.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.btAceptar, "Aceptar")
        '
        'mcDate
        '
        Me.mcDate.Location = New System.Drawing.Point(448, 80)
        Me.mcDate.Name = "mcDate"
        Me.mcDate.TabIndex = 2
        '
        'txtBuscar
        '
        Me.txtBuscar.BorderColor = System.Drawing.Color.LightGray
        Me.txtBuscar.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtBuscar.Location = New System.Drawing.Point(8, 8)
        Me.txtBuscar.Name = "txtBuscar"
        Me.txtBuscar.Size = New System.Drawing.Size(360, 20)
        Me.txtBuscar.TabIndex = 1
        '
        'lvValor
        '
        Me.lvValor.AlterRowColor = System.Drawing.Color.Silver
        Me.lvValor.AlterRowColors = False
        Me.lvValor.BorderColor = System.Drawing.Color.Empty
        Me.lvValor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvValor.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Id, Me.Nombre})
        Me.lvValor.FullRowSelect = True
        Me.lvValor.HighlightColor = System.Drawing.Color.Empty
        Me.lvValor.HoverSelection = True
        Me.lvValor.Location = New System.Drawing.Point(8, 32)
        Me.lvValor.Name = "lvValor"
        Me.lvValor.Size = New System.Drawing.Size(360, 200)
        Me.lvValor.SortInColumnClick = True
        Me.lvValor.TabIndex = 6
        Me.lvValor.UseCompatibleStateImageBehavior = False
        Me.lvValor.View = System.Windows.Forms.View.Details
        '
        'Id
        '
        Me.Id.Text = ""
        Me.Id.Width = 27
        '
        'Nombre
        '
        Me.Nombre.Text = ""
        Me.Nombre.Width = 271
        '
        'DormevanPanel1
        '
        Me.DormevanPanel1.BackColor = System.Drawing.Color.Gray
        Me.DormevanPanel1.BackColor2 = System.Drawing.SystemColors.Control
        Me.DormevanPanel1.BorderColor = System.Drawing.Color.Black
        Me.DormevanPanel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DormevanPanel1.CurveMode = melteLix.CornerCurveMode.Square
        Me.DormevanPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DormevanPanel1.GradientMode = melteLix.LinearGradientMode.Vertical
        Me.DormevanPanel1.Location = New System.Drawing.Point(0, 0)
        Me.DormevanPanel1.Name = "DormevanPanel1"
        Me.DormevanPanel1.Size = New System.Drawing.Size(434, 242)
        Me.DormevanPanel1.TabIndex = 7
        '
        'frmListado
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btCancelar
        Me.ClientSize = New System.Drawing.Size(434, 242)
        Me.Controls.Add(Me.lvValor)
        Me.Controls.Add(Me.txtBuscar)
        Me.Controls.Add(Me.mcDate)
        Me.Controls.Add(Me.btCancelar)
        Me.Controls.Add(Me.btAceptar)
        Me.Controls.Add(Me.DormevanPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmListado"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Lista de Datos"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
