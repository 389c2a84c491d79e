Partial Class frmTextoAdicional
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

    Friend WithEvents gbNormal As System.Windows.Forms.GroupBox
    Friend WithEvents btImprimir As System.Windows.Forms.Button
    Friend WithEvents btCerrar As System.Windows.Forms.Button
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Panel1 As melteLix.dormevanPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTexto As melteLix.dormevanTextBox
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.gbNormal = New System.Windows.Forms.GroupBox()
        Me.btCerrar = New System.Windows.Forms.Button()
        Me.btImprimir = New System.Windows.Forms.Button()
        Me.Panel1 = New melteLix.dormevanPanel()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.txtTexto = New melteLix.dormevanTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gbNormal.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbNormal
        '
        Me.gbNormal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbNormal.Controls.Add(Me.btCerrar)
        Me.gbNormal.Controls.Add(Me.btImprimir)
        Me.gbNormal.Location = New System.Drawing.Point(372, -3)
        Me.gbNormal.Name = "gbNormal"
        Me.gbNormal.Size = New System.Drawing.Size(64, 251)
        Me.gbNormal.TabIndex = 24
        Me.gbNormal.TabStop = False
        '
        'btCerrar
        '
        Me.btCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btCerrar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btCerrar.Location = New System.Drawing.Point(8, 154)
        Me.btCerrar.Name = "btCerrar"
        Me.btCerrar.Size = New System.Drawing.Size(48, 40)
        Me.btCerrar.TabIndex = 3
        '
        'btImprimir
        '
        Me.btImprimir.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btImprimir.Location = New System.Drawing.Point(8, 12)
        Me.btImprimir.Name = "btImprimir"
        Me.btImprimir.Size = New System.Drawing.Size(48, 40)
        Me.btImprimir.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Gray
        Me.Panel1.BackColor2 = System.Drawing.SystemColors.Control
        Me.Panel1.BorderColor = System.Drawing.Color.Black
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblInfo)
        Me.Panel1.Controls.Add(Me.txtTexto)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.CurveMode = melteLix.CornerCurveMode.Bottom
        Me.Panel1.GradientMode = melteLix.LinearGradientMode.Horizontal
        Me.Panel1.Location = New System.Drawing.Point(3, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(368, 245)
        Me.Panel1.TabIndex = 25
        '
        'lblInfo
        '
        Me.lblInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInfo.Location = New System.Drawing.Point(179, 8)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(176, 16)
        Me.lblInfo.TabIndex = 2
        '
        'txtTexto
        '
        Me.txtTexto.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTexto.BorderColor = System.Drawing.Color.LightGray
        Me.txtTexto.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtTexto.Location = New System.Drawing.Point(5, 27)
        Me.txtTexto.Multiline = True
        Me.txtTexto.Name = "txtTexto"
        Me.txtTexto.Size = New System.Drawing.Size(355, 207)
        Me.txtTexto.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Texto a Imprimir:"
        '
        'frmTextoAdicional
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btCerrar
        Me.ClientSize = New System.Drawing.Size(435, 255)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.gbNormal)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTextoAdicional"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Texto Adicional"
        Me.TopMost = True
        Me.gbNormal.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
