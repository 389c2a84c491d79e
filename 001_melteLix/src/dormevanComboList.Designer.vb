Partial Class dormevanComboList
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents btChange As System.Windows.Forms.Button
    Friend WithEvents cboList As dormevanComboBox

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dormevanComboList))
        Me.cboList = New melteLix.dormevanComboBox
        Me.btChange = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'cboList
        '
        Me.cboList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboList, "cboList")
        Me.cboList.Name = "cboList"
        '
        'btChange
        '
        resources.ApplyResources(Me.btChange, "btChange")
        Me.btChange.Name = "btChange"
        '
        'dormevanComboList
        '
        Me.Controls.Add(Me.btChange)
        Me.Controls.Add(Me.cboList)
        Me.Name = "dormevanComboList"
        resources.ApplyResources(Me, "$this")
        Me.ResumeLayout(False)

    End Sub

End Class
