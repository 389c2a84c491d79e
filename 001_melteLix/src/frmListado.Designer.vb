Partial Class frmListado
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
    'Puede modificarse utilizando el Diseñador de Windows Forms. 
    'No lo modifique con el editor de código.
    Friend WithEvents btAdd As System.Windows.Forms.Button
    Friend WithEvents btDel As System.Windows.Forms.Button
    Friend WithEvents btCancel As System.Windows.Forms.Button
    Friend WithEvents btClose As System.Windows.Forms.Button
    Friend WithEvents txtCatastro As System.Windows.Forms.TextBox
    Friend WithEvents btOK As System.Windows.Forms.Button
    Friend WithEvents paNormal As System.Windows.Forms.Panel
    Friend WithEvents paAdd As System.Windows.Forms.Panel
    Friend WithEvents lvCatastros As System.Windows.Forms.ListView
    Friend WithEvents btChange As System.Windows.Forms.Button
    Friend WithEvents btNoOK As System.Windows.Forms.Button
    Friend WithEvents Values As System.Windows.Forms.ColumnHeader

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListado))
        Me.paNormal = New System.Windows.Forms.Panel
        Me.btChange = New System.Windows.Forms.Button
        Me.lvCatastros = New System.Windows.Forms.ListView
        Me.Values = New System.Windows.Forms.ColumnHeader
        Me.btClose = New System.Windows.Forms.Button
        Me.btCancel = New System.Windows.Forms.Button
        Me.btAdd = New System.Windows.Forms.Button
        Me.btDel = New System.Windows.Forms.Button
        Me.paAdd = New System.Windows.Forms.Panel
        Me.btNoOK = New System.Windows.Forms.Button
        Me.btOK = New System.Windows.Forms.Button
        Me.txtCatastro = New System.Windows.Forms.TextBox
        Me.paNormal.SuspendLayout()
        Me.paAdd.SuspendLayout()
        Me.SuspendLayout()
        '
        'paNormal
        '
        Me.paNormal.BackColor = System.Drawing.Color.WhiteSmoke
        Me.paNormal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paNormal.Controls.Add(Me.btChange)
        Me.paNormal.Controls.Add(Me.lvCatastros)
        Me.paNormal.Controls.Add(Me.btClose)
        Me.paNormal.Controls.Add(Me.btCancel)
        Me.paNormal.Controls.Add(Me.btAdd)
        Me.paNormal.Controls.Add(Me.btDel)
        resources.ApplyResources(Me.paNormal, "paNormal")
        Me.paNormal.Name = "paNormal"
        '
        'btChange
        '
        resources.ApplyResources(Me.btChange, "btChange")
        Me.btChange.Name = "btChange"
        '
        'lvCatastros
        '
        Me.lvCatastros.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvCatastros.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Values})
        Me.lvCatastros.FullRowSelect = True
        resources.ApplyResources(Me.lvCatastros, "lvCatastros")
        Me.lvCatastros.Name = "lvCatastros"
        Me.lvCatastros.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvCatastros.UseCompatibleStateImageBehavior = False
        Me.lvCatastros.View = System.Windows.Forms.View.Details
        '
        'Values
        '
        resources.ApplyResources(Me.Values, "Values")
        '
        'btClose
        '
        Me.btClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btClose, "btClose")
        Me.btClose.Name = "btClose"
        '
        'btCancel
        '
        resources.ApplyResources(Me.btCancel, "btCancel")
        Me.btCancel.Name = "btCancel"
        '
        'btAdd
        '
        resources.ApplyResources(Me.btAdd, "btAdd")
        Me.btAdd.Name = "btAdd"
        '
        'btDel
        '
        resources.ApplyResources(Me.btDel, "btDel")
        Me.btDel.Name = "btDel"
        '
        'paAdd
        '
        Me.paAdd.BackColor = System.Drawing.Color.WhiteSmoke
        Me.paAdd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paAdd.Controls.Add(Me.btNoOK)
        Me.paAdd.Controls.Add(Me.btOK)
        Me.paAdd.Controls.Add(Me.txtCatastro)
        resources.ApplyResources(Me.paAdd, "paAdd")
        Me.paAdd.Name = "paAdd"
        '
        'btNoOK
        '
        resources.ApplyResources(Me.btNoOK, "btNoOK")
        Me.btNoOK.Name = "btNoOK"
        '
        'btOK
        '
        resources.ApplyResources(Me.btOK, "btOK")
        Me.btOK.Name = "btOK"
        '
        'txtCatastro
        '
        Me.txtCatastro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCatastro.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.txtCatastro, "txtCatastro")
        Me.txtCatastro.Name = "txtCatastro"
        '
        'frmListado
        '
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.btClose
        Me.Controls.Add(Me.paAdd)
        Me.Controls.Add(Me.paNormal)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmListado"
        Me.paNormal.ResumeLayout(False)
        Me.paAdd.ResumeLayout(False)
        Me.paAdd.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
