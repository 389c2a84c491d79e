<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFind
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FindTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ReplaceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents WholeWord As System.Windows.Forms.CheckBox
    Friend WithEvents MatchCase As System.Windows.Forms.CheckBox
    Friend WithEvents btnReplace As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnReplaceAll As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFind))
        Me.Label1 = New System.Windows.Forms.Label
        Me.FindTextBox = New System.Windows.Forms.TextBox
        Me.ReplaceTextBox = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.WholeWord = New System.Windows.Forms.CheckBox
        Me.MatchCase = New System.Windows.Forms.CheckBox
        Me.btnReplace = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnReplaceAll = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'FindTextBox
        '
        resources.ApplyResources(Me.FindTextBox, "FindTextBox")
        Me.FindTextBox.Name = "FindTextBox"
        '
        'ReplaceTextBox
        '
        resources.ApplyResources(Me.ReplaceTextBox, "ReplaceTextBox")
        Me.ReplaceTextBox.Name = "ReplaceTextBox"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.WholeWord)
        Me.GroupBox1.Controls.Add(Me.MatchCase)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'WholeWord
        '
        resources.ApplyResources(Me.WholeWord, "WholeWord")
        Me.WholeWord.Name = "WholeWord"
        Me.WholeWord.UseVisualStyleBackColor = True
        '
        'MatchCase
        '
        resources.ApplyResources(Me.MatchCase, "MatchCase")
        Me.MatchCase.Name = "MatchCase"
        Me.MatchCase.UseVisualStyleBackColor = True
        '
        'btnReplace
        '
        resources.ApplyResources(Me.btnReplace, "btnReplace")
        Me.btnReplace.Name = "btnReplace"
        Me.btnReplace.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnReplaceAll
        '
        Me.btnReplaceAll.DialogResult = System.Windows.Forms.DialogResult.OK
        resources.ApplyResources(Me.btnReplaceAll, "btnReplaceAll")
        Me.btnReplaceAll.Name = "btnReplaceAll"
        Me.btnReplaceAll.UseVisualStyleBackColor = True
        '
        'frmFind
        '
        Me.AcceptButton = Me.btnReplace
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.Controls.Add(Me.btnReplaceAll)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnReplace)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ReplaceTextBox)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.FindTextBox)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFind"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
