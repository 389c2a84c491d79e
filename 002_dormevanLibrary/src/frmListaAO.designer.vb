Partial Class frmListaAO
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents btCancelar As System.Windows.Forms.Button
    Friend WithEvents btAceptar As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txtBuscar As melteLix.dormevanTextBox
    Friend WithEvents ckLectura As melteLix.dormevanCheckBox
    Friend WithEvents ckDemostracion As melteLix.dormevanCheckBox
    Friend WithEvents ckDiscurso As melteLix.dormevanCheckBox
    Friend WithEvents lvValor As melteLix.dormevanListView
    Friend WithEvents ID As System.Windows.Forms.ColumnHeader
    Friend WithEvents Lectura As System.Windows.Forms.ColumnHeader
    Friend WithEvents Demostración As System.Windows.Forms.ColumnHeader
    Friend WithEvents Discurso As System.Windows.Forms.ColumnHeader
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListaAO))
        Me.btCancelar = New System.Windows.Forms.Button
        Me.btAceptar = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ckLectura = New melteLix.dormevanCheckBox
        Me.ckDemostracion = New melteLix.dormevanCheckBox
        Me.ckDiscurso = New melteLix.dormevanCheckBox
        Me.txtBuscar = New melteLix.dormevanTextBox
        Me.lvValor = New melteLix.dormevanListView
        Me.ID = New System.Windows.Forms.ColumnHeader
        Me.Lectura = New System.Windows.Forms.ColumnHeader
        Me.Demostración = New System.Windows.Forms.ColumnHeader
        Me.Discurso = New System.Windows.Forms.ColumnHeader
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
        'ckLectura
        '
        Me.ckLectura.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ckLectura, "ckLectura")
        Me.ckLectura.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckLectura.Name = "ckLectura"
        Me.ToolTip1.SetToolTip(Me.ckLectura, resources.GetString("ckLectura.ToolTip"))
        Me.ckLectura.UseVisualStyleBackColor = False
        '
        'ckDemostracion
        '
        Me.ckDemostracion.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ckDemostracion, "ckDemostracion")
        Me.ckDemostracion.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckDemostracion.Name = "ckDemostracion"
        Me.ToolTip1.SetToolTip(Me.ckDemostracion, resources.GetString("ckDemostracion.ToolTip"))
        Me.ckDemostracion.UseVisualStyleBackColor = False
        '
        'ckDiscurso
        '
        Me.ckDiscurso.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ckDiscurso, "ckDiscurso")
        Me.ckDiscurso.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckDiscurso.Name = "ckDiscurso"
        Me.ToolTip1.SetToolTip(Me.ckDiscurso, resources.GetString("ckDiscurso.ToolTip"))
        Me.ckDiscurso.UseVisualStyleBackColor = False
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
        Me.lvValor.BorderColor = System.Drawing.Color.Silver
        Me.lvValor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvValor.ColorSelected = True
        Me.lvValor.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ID, Me.Lectura, Me.Demostración, Me.Discurso, Me.Nombre})
        Me.lvValor.FullRowSelect = True
        Me.lvValor.GridLines = True
        Me.lvValor.HideSelection = False
        Me.lvValor.Name = "lvValor"
        Me.lvValor.SelectedColor = System.Drawing.Color.LightSteelBlue
        Me.lvValor.SortInColumnClick = True
        Me.lvValor.UseCompatibleStateImageBehavior = False
        Me.lvValor.View = System.Windows.Forms.View.Details
        '
        'ID
        '
        resources.ApplyResources(Me.ID, "ID")
        '
        'Lectura
        '
        resources.ApplyResources(Me.Lectura, "Lectura")
        '
        'Demostración
        '
        resources.ApplyResources(Me.Demostración, "Demostración")
        '
        'Discurso
        '
        resources.ApplyResources(Me.Discurso, "Discurso")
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
        Me.DormevanPanel1.Controls.Add(Me.ckDiscurso)
        Me.DormevanPanel1.Controls.Add(Me.ckLectura)
        Me.DormevanPanel1.Controls.Add(Me.ckDemostracion)
        Me.DormevanPanel1.CurveMode = melteLix.CornerCurveMode.AllCorners
        resources.ApplyResources(Me.DormevanPanel1, "DormevanPanel1")
        Me.DormevanPanel1.GradientMode = melteLix.LinearGradientMode.DarkRightToLeft
        Me.DormevanPanel1.Name = "DormevanPanel1"
        '
        'frmListaAO
        '
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.btCancelar
        Me.Controls.Add(Me.lvValor)
        Me.Controls.Add(Me.txtBuscar)
        Me.Controls.Add(Me.btCancelar)
        Me.Controls.Add(Me.btAceptar)
        Me.Controls.Add(Me.DormevanPanel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmListaAO"
        Me.ShowInTaskbar = False
        Me.TopMost = True
        Me.DormevanPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
