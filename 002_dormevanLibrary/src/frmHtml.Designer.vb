<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHTML
	Inherits System.Windows.Forms.Form

	'Form reemplaza a Dispose para limpiar la lista de componentes.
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

	'Requerido por el Diseñador de Windows Forms
	Private components As System.ComponentModel.IContainer

	'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
	'Se puede modificar usando el Diseñador de Windows Forms.  
	'No lo modifique con el editor de código.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHTML))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.WebBrowser = New System.Windows.Forms.WebBrowser
        Me.gbNormal = New System.Windows.Forms.GroupBox
        Me.btSave = New System.Windows.Forms.Button
        Me.btWord = New System.Windows.Forms.Button
        Me.btExcel = New System.Windows.Forms.Button
        Me.btURL = New System.Windows.Forms.Button
        Me.btBrowser = New System.Windows.Forms.Button
        Me.btPrint = New System.Windows.Forms.Button
        Me.btCerrar = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip
        Me.Panel1.SuspendLayout()
        Me.gbNormal.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.WebBrowser)
        Me.Panel1.Name = "Panel1"
        '
        'WebBrowser
        '
        resources.ApplyResources(Me.WebBrowser, "WebBrowser")
        Me.WebBrowser.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser.Name = "WebBrowser"
        Me.WebBrowser.ScriptErrorsSuppressed = True
        '
        'gbNormal
        '
        resources.ApplyResources(Me.gbNormal, "gbNormal")
        Me.gbNormal.Controls.Add(Me.btSave)
        Me.gbNormal.Controls.Add(Me.btWord)
        Me.gbNormal.Controls.Add(Me.btExcel)
        Me.gbNormal.Controls.Add(Me.btURL)
        Me.gbNormal.Controls.Add(Me.btBrowser)
        Me.gbNormal.Controls.Add(Me.btPrint)
        Me.gbNormal.Controls.Add(Me.btCerrar)
        Me.gbNormal.Name = "gbNormal"
        Me.gbNormal.TabStop = False
        '
        'btSave
        '
        resources.ApplyResources(Me.btSave, "btSave")
        Me.btSave.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btSave.Name = "btSave"
        Me.ToolTip1.SetToolTip(Me.btSave, resources.GetString("btSave.ToolTip"))
        '
        'btWord
        '
        resources.ApplyResources(Me.btWord, "btWord")
        Me.btWord.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btWord.Name = "btWord"
        Me.ToolTip1.SetToolTip(Me.btWord, resources.GetString("btWord.ToolTip"))
        '
        'btExcel
        '
        resources.ApplyResources(Me.btExcel, "btExcel")
        Me.btExcel.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btExcel.Name = "btExcel"
        Me.ToolTip1.SetToolTip(Me.btExcel, resources.GetString("btExcel.ToolTip"))
        '
        'btURL
        '
        resources.ApplyResources(Me.btURL, "btURL")
        Me.btURL.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btURL.Name = "btURL"
        Me.ToolTip1.SetToolTip(Me.btURL, resources.GetString("btURL.ToolTip"))
        '
        'btBrowser
        '
        resources.ApplyResources(Me.btBrowser, "btBrowser")
        Me.btBrowser.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btBrowser.Name = "btBrowser"
        Me.ToolTip1.SetToolTip(Me.btBrowser, resources.GetString("btBrowser.ToolTip"))
        '
        'btPrint
        '
        resources.ApplyResources(Me.btPrint, "btPrint")
        Me.btPrint.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btPrint.Name = "btPrint"
        Me.ToolTip1.SetToolTip(Me.btPrint, resources.GetString("btPrint.ToolTip"))
        '
        'btCerrar
        '
        resources.ApplyResources(Me.btCerrar, "btCerrar")
        Me.btCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btCerrar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btCerrar.Name = "btCerrar"
        Me.ToolTip1.SetToolTip(Me.btCerrar, resources.GetString("btCerrar.ToolTip"))
        '
        'frmHTML
        '
        Me.AcceptButton = Me.btPrint
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.btCerrar
        Me.Controls.Add(Me.gbNormal)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmHTML"
        Me.ShowIcon = False
        Me.Panel1.ResumeLayout(False)
        Me.gbNormal.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents WebBrowser As System.Windows.Forms.WebBrowser
	Friend WithEvents gbNormal As System.Windows.Forms.GroupBox
	Friend WithEvents btPrint As System.Windows.Forms.Button
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents btCerrar As System.Windows.Forms.Button
	Friend WithEvents btBrowser As System.Windows.Forms.Button
	Friend WithEvents btURL As System.Windows.Forms.Button
	Friend WithEvents btExcel As System.Windows.Forms.Button
	Friend WithEvents btWord As System.Windows.Forms.Button
	Friend WithEvents btSave As System.Windows.Forms.Button
End Class
