<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListado
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents btCancelar As System.Windows.Forms.Button
    Friend WithEvents btAceptar As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents mcDate As System.Windows.Forms.MonthCalendar
    Friend WithEvents txtBuscar As melteLix.dormevanTextBox
    Friend WithEvents btDetalle As System.Windows.Forms.Button
    Friend WithEvents lvValor As melteLix.dormevanListView
    Friend WithEvents Id As System.Windows.Forms.ColumnHeader
    Friend WithEvents Nombre As System.Windows.Forms.ColumnHeader
    Friend WithEvents DormevanPanel1 As melteLix.dormevanPanel

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListado))
        Me.btCancelar = New System.Windows.Forms.Button
        Me.btAceptar = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btDetalle = New System.Windows.Forms.Button
        Me.mcDate = New System.Windows.Forms.MonthCalendar
        Me.txtBuscar = New melteLix.dormevanTextBox
        Me.lvValor = New melteLix.dormevanListView
        Me.Id = New System.Windows.Forms.ColumnHeader
        Me.Nombre = New System.Windows.Forms.ColumnHeader
        Me.DormevanPanel1 = New melteLix.dormevanPanel
        Me.DormevanPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btCancelar
        '
        resources.ApplyResources(Me.btCancelar, "btCancelar")
        Me.btCancelar.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btCancelar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btCancelar.Name = "btCancelar"
        Me.ToolTip1.SetToolTip(Me.btCancelar, resources.GetString("btCancelar.ToolTip"))
        Me.btCancelar.UseVisualStyleBackColor = False
        '
        'btAceptar
        '
        resources.ApplyResources(Me.btAceptar, "btAceptar")
        Me.btAceptar.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btAceptar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btAceptar.Name = "btAceptar"
        Me.ToolTip1.SetToolTip(Me.btAceptar, resources.GetString("btAceptar.ToolTip"))
        Me.btAceptar.UseVisualStyleBackColor = False
        '
        'btDetalle
        '
        resources.ApplyResources(Me.btDetalle, "btDetalle")
        Me.btDetalle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btDetalle.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btDetalle.Name = "btDetalle"
        Me.ToolTip1.SetToolTip(Me.btDetalle, resources.GetString("btDetalle.ToolTip"))
        Me.btDetalle.UseVisualStyleBackColor = False
        '
        'mcDate
        '
        resources.ApplyResources(Me.mcDate, "mcDate")
        Me.mcDate.Name = "mcDate"
        '
        'txtBuscar
        '
        resources.ApplyResources(Me.txtBuscar, "txtBuscar")
        Me.txtBuscar.BorderColor = System.Drawing.Color.LightGray
        Me.txtBuscar.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtBuscar.Name = "txtBuscar"
        '
        'lvValor
        '
        Me.lvValor.AlterRowColor = System.Drawing.Color.Silver
        Me.lvValor.AlterRowColors = False
        resources.ApplyResources(Me.lvValor, "lvValor")
        Me.lvValor.BorderColor = System.Drawing.Color.Empty
        Me.lvValor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvValor.ColorSelected = True
        Me.lvValor.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Id, Me.Nombre})
        Me.lvValor.FullRowSelect = True
        Me.lvValor.HighlightColor = System.Drawing.Color.Empty
        Me.lvValor.HoverSelection = True
        Me.lvValor.Name = "lvValor"
        Me.lvValor.SelectedColor = System.Drawing.Color.LightSteelBlue
        Me.lvValor.SortInColumnClick = True
        Me.lvValor.UseCompatibleStateImageBehavior = False
        Me.lvValor.View = System.Windows.Forms.View.Details
        '
        'Id
        '
        resources.ApplyResources(Me.Id, "Id")
        '
        'Nombre
        '
        resources.ApplyResources(Me.Nombre, "Nombre")
        '
        'DormevanPanel1
        '
        Me.DormevanPanel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DormevanPanel1.BackColor2 = System.Drawing.Color.WhiteSmoke
        Me.DormevanPanel1.BorderColor = System.Drawing.Color.Black
        Me.DormevanPanel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DormevanPanel1.Controls.Add(Me.mcDate)
        Me.DormevanPanel1.CurveMode = melteLix.CornerCurveMode.None
        resources.ApplyResources(Me.DormevanPanel1, "DormevanPanel1")
        Me.DormevanPanel1.GradientMode = melteLix.LinearGradientMode.None
        Me.DormevanPanel1.Name = "DormevanPanel1"
        '
        'frmListado
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.btCancelar
        Me.Controls.Add(Me.lvValor)
        Me.Controls.Add(Me.txtBuscar)
        Me.Controls.Add(Me.btDetalle)
        Me.Controls.Add(Me.btCancelar)
        Me.Controls.Add(Me.btAceptar)
        Me.Controls.Add(Me.DormevanPanel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmListado"
        Me.ShowInTaskbar = False
        Me.TopMost = True
        Me.DormevanPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
