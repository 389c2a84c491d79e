<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dormevanConnectQualityView
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblConnectStatus As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dormevanConnectQualityView))
        Me.lblConnectStatus = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'lblConnectStatus
        '
        Me.lblConnectStatus.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblConnectStatus, "lblConnectStatus")
        Me.lblConnectStatus.ForeColor = System.Drawing.Color.Red
        Me.lblConnectStatus.Name = "lblConnectStatus"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1500
        '
        'dormevanConnectQualityView
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblConnectStatus)
        Me.Name = "dormevanConnectQualityView"
        Me.ResumeLayout(False)

    End Sub

End Class
