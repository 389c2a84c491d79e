Imports melteLix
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents gbNormal As System.Windows.Forms.GroupBox
    Friend WithEvents btImprimir As System.Windows.Forms.Button
    Friend WithEvents btCerrar As System.Windows.Forms.Button
    Friend WithEvents Panel1 As melteLix.dormevanPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTexto As melteLix.dormevanTextBox
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTextoAdicional))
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
        resources.ApplyResources(Me.gbNormal, "gbNormal")
        Me.gbNormal.Controls.Add(Me.btCerrar)
        Me.gbNormal.Controls.Add(Me.btImprimir)
        Me.gbNormal.Name = "gbNormal"
        Me.gbNormal.TabStop = False
        '
        'btCerrar
        '
        resources.ApplyResources(Me.btCerrar, "btCerrar")
        Me.btCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btCerrar.Name = "btCerrar"
        '
        'btImprimir
        '
        resources.ApplyResources(Me.btImprimir, "btImprimir")
        Me.btImprimir.Name = "btImprimir"
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackColor = System.Drawing.Color.Gray
        Me.Panel1.BackColor2 = System.Drawing.SystemColors.Control
        Me.Panel1.BorderColor = System.Drawing.Color.Black
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblInfo)
        Me.Panel1.Controls.Add(Me.txtTexto)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.CurveMode = melteLix.CornerCurveMode.ComplexLeftTop
        Me.Panel1.GradientMode = melteLix.LinearGradientMode.tsauercurveV
        Me.Panel1.Name = "Panel1"
        '
        'lblInfo
        '
        resources.ApplyResources(Me.lblInfo, "lblInfo")
        Me.lblInfo.Name = "lblInfo"
        '
        'txtTexto
        '
        resources.ApplyResources(Me.txtTexto, "txtTexto")
        Me.txtTexto.BorderColor = System.Drawing.Color.LightGray
        Me.txtTexto.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtTexto.Name = "txtTexto"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'frmTextoAdicional
        '
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.btCerrar
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.gbNormal)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmTextoAdicional"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TopMost = True
        Me.gbNormal.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
