<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEscImport
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents paNormal As melteLix.dormevanPanel
    Friend WithEvents gbNormal As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btCerrar As System.Windows.Forms.Button
    Friend WithEvents btImportar As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btSelect As melteLix.ButtonMini
    Friend WithEvents txtFile As melteLix.dormevanTextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEscImport))
        Me.paNormal = New melteLix.dormevanPanel
        Me.Label5 = New System.Windows.Forms.Label
        Me.btImportar = New System.Windows.Forms.Button
        Me.gbNormal = New System.Windows.Forms.GroupBox
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btCerrar = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtFile = New melteLix.dormevanTextBox
        Me.btSelect = New melteLix.ButtonMini
        Me.paNormal.SuspendLayout()
        Me.gbNormal.SuspendLayout()
        Me.SuspendLayout()
        '
        'paNormal
        '
        resources.ApplyResources(Me.paNormal, "paNormal")
        Me.paNormal.BackColor = System.Drawing.Color.LightGray
        Me.paNormal.BackColor2 = System.Drawing.SystemColors.Control
        Me.paNormal.BorderColor = System.Drawing.Color.LightGray
        Me.paNormal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paNormal.Controls.Add(Me.btSelect)
        Me.paNormal.Controls.Add(Me.txtFile)
        Me.paNormal.Controls.Add(Me.Label1)
        Me.paNormal.Controls.Add(Me.Label5)
        Me.paNormal.CurveMode = CType(0, melteLix.CornerCurveMode)
        Me.paNormal.GradientMode = CType(0, melteLix.LinearGradientMode)
        Me.paNormal.Name = "paNormal"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'btImportar
        '
        Me.btImportar.BackColor = System.Drawing.Color.Transparent
        Me.btImportar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btImportar, "btImportar")
        Me.btImportar.Name = "btImportar"
        Me.ToolTip.SetToolTip(Me.btImportar, resources.GetString("btImportar.ToolTip"))
        Me.btImportar.UseVisualStyleBackColor = False
        '
        'gbNormal
        '
        resources.ApplyResources(Me.gbNormal, "gbNormal")
        Me.gbNormal.BackColor = System.Drawing.SystemColors.Control
        Me.gbNormal.Controls.Add(Me.btCerrar)
        Me.gbNormal.Controls.Add(Me.btImportar)
        Me.gbNormal.Name = "gbNormal"
        Me.gbNormal.TabStop = False
        '
        'btCerrar
        '
        resources.ApplyResources(Me.btCerrar, "btCerrar")
        Me.btCerrar.BackColor = System.Drawing.Color.Transparent
        Me.btCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btCerrar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btCerrar.Name = "btCerrar"
        Me.ToolTip.SetToolTip(Me.btCerrar, resources.GetString("btCerrar.ToolTip"))
        Me.btCerrar.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtFile
        '
        Me.txtFile.BorderColor = System.Drawing.Color.LightGray
        Me.txtFile.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.txtFile, "txtFile")
        Me.txtFile.Name = "txtFile"
        Me.txtFile.ReadOnly = True
        '
        'btSelect
        '
        resources.ApplyResources(Me.btSelect, "btSelect")
        Me.btSelect.ImageTransparent = System.Drawing.Color.Empty
        Me.btSelect.Name = "btSelect"
        Me.ToolTip.SetToolTip(Me.btSelect, resources.GetString("btSelect.ToolTip"))
        Me.btSelect.ToolTipText = Nothing
        Me.btSelect.UseVisualStyleBackColor = True
        '
        'frmEscImport
        '
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.btCerrar
        Me.Controls.Add(Me.gbNormal)
        Me.Controls.Add(Me.paNormal)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmEscImport"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TransparencyKey = System.Drawing.SystemColors.Control
        Me.paNormal.ResumeLayout(False)
        Me.paNormal.PerformLayout()
        Me.gbNormal.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
