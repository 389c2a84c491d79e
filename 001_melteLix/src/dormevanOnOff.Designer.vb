<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dormevanOnOff
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.paCheck = New melteLix.dormevanPanel
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'paCheck
        '
        Me.paCheck.BackColor = System.Drawing.Color.White
        Me.paCheck.BackColor2 = System.Drawing.Color.Silver
        Me.paCheck.BorderColor = System.Drawing.Color.Silver
        Me.paCheck.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paCheck.Cursor = System.Windows.Forms.Cursors.Hand
        Me.paCheck.Curvature = 25
        Me.paCheck.CurveMode = melteLix.CornerCurveMode.TopLeft_TopRight_BottomLeft
        Me.paCheck.Dock = System.Windows.Forms.DockStyle.Fill
        Me.paCheck.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.paCheck.Location = New System.Drawing.Point(0, 0)
        Me.paCheck.Name = "paCheck"
        Me.paCheck.Size = New System.Drawing.Size(37, 33)
        Me.paCheck.TabIndex = 1
        '
        'dormevanOnOff
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.paCheck)
        Me.Name = "dormevanOnOff"
        Me.Size = New System.Drawing.Size(37, 33)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents paCheck As melteLix.dormevanPanel

End Class
