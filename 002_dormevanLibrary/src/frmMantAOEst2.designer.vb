<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMantAOEst2
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMantAOEst2))
        Me.paNormal = New melteLix.dormevanPanel
        Me.dtpFechaDefault = New melteLix.dormevanDateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.paValues = New melteLix.dormevanPanel
        Me.ckConc = New melteLix.dormevanCheckBox
        Me.ckAsig = New melteLix.dormevanCheckBox
        Me.ckEjecicios = New melteLix.dormevanCheckBox
        Me.dtpAsignacion = New melteLix.dormevanDateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.btNoModificar = New System.Windows.Forms.Button
        Me.btSiModificar = New System.Windows.Forms.Button
        Me.txtAspecto = New melteLix.dormevanTextBox
        Me.txtID = New melteLix.dormevanTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lvLista = New melteLix.dormevanListView
        Me.ID = New System.Windows.Forms.ColumnHeader
        Me.Lectura = New System.Windows.Forms.ColumnHeader
        Me.Demostracion = New System.Windows.Forms.ColumnHeader
        Me.AODiscurso = New System.Windows.Forms.ColumnHeader
        Me.AAspecto = New System.Windows.Forms.ColumnHeader
        Me.Asignado = New System.Windows.Forms.ColumnHeader
        Me.AEjercicios = New System.Windows.Forms.ColumnHeader
        Me.AConclusion = New System.Windows.Forms.ColumnHeader
        Me.Label5 = New System.Windows.Forms.Label
        Me.gbNormal = New System.Windows.Forms.GroupBox
        Me.btPrintList = New System.Windows.Forms.Button
        Me.btCerrar = New System.Windows.Forms.Button
        Me.btCancelar = New System.Windows.Forms.Button
        Me.btModificar = New System.Windows.Forms.Button
        Me.btGuardar = New System.Windows.Forms.Button
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtEstudiante = New melteLix.dormevanTextBox
        Me.lnkEstudiante = New System.Windows.Forms.LinkLabel
        Me.paNormal.SuspendLayout()
        Me.paValues.SuspendLayout()
        Me.gbNormal.SuspendLayout()
        Me.SuspendLayout()
        '
        'paNormal
        '
        resources.ApplyResources(Me.paNormal, "paNormal")
        Me.paNormal.BackColor = System.Drawing.SystemColors.Control
        Me.paNormal.BackColor2 = System.Drawing.SystemColors.Control
        Me.paNormal.BorderColor = System.Drawing.Color.Black
        Me.paNormal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paNormal.Controls.Add(Me.dtpFechaDefault)
        Me.paNormal.Controls.Add(Me.Label4)
        Me.paNormal.Controls.Add(Me.paValues)
        Me.paNormal.Controls.Add(Me.lvLista)
        Me.paNormal.Controls.Add(Me.Label5)
        Me.paNormal.CurveMode = melteLix.CornerCurveMode.None
        Me.paNormal.GradientMode = melteLix.LinearGradientMode.None
        Me.paNormal.Name = "paNormal"
        '
        'dtpFechaDefault
        '
        Me.dtpFechaDefault.BorderColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.dtpFechaDefault, "dtpFechaDefault")
        Me.dtpFechaDefault.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpFechaDefault.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.dtpFechaDefault.Name = "dtpFechaDefault"
        Me.dtpFechaDefault.Value = New Date(2005, 2, 4, 0, 0, 0, 0)
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'paValues
        '
        Me.paValues.BackColor = System.Drawing.Color.WhiteSmoke
        Me.paValues.BackColor2 = System.Drawing.Color.WhiteSmoke
        Me.paValues.BorderColor = System.Drawing.Color.Black
        Me.paValues.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paValues.Controls.Add(Me.ckConc)
        Me.paValues.Controls.Add(Me.ckAsig)
        Me.paValues.Controls.Add(Me.ckEjecicios)
        Me.paValues.Controls.Add(Me.dtpAsignacion)
        Me.paValues.Controls.Add(Me.Label3)
        Me.paValues.Controls.Add(Me.btNoModificar)
        Me.paValues.Controls.Add(Me.btSiModificar)
        Me.paValues.Controls.Add(Me.txtAspecto)
        Me.paValues.Controls.Add(Me.txtID)
        Me.paValues.Controls.Add(Me.Label2)
        Me.paValues.Controls.Add(Me.Label1)
        Me.paValues.CurveMode = melteLix.CornerCurveMode.None
        Me.paValues.GradientMode = melteLix.LinearGradientMode.None
        resources.ApplyResources(Me.paValues, "paValues")
        Me.paValues.Name = "paValues"
        '
        'ckConc
        '
        resources.ApplyResources(Me.ckConc, "ckConc")
        Me.ckConc.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckConc.Name = "ckConc"
        '
        'ckAsig
        '
        resources.ApplyResources(Me.ckAsig, "ckAsig")
        Me.ckAsig.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckAsig.Name = "ckAsig"
        '
        'ckEjecicios
        '
        resources.ApplyResources(Me.ckEjecicios, "ckEjecicios")
        Me.ckEjecicios.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckEjecicios.Name = "ckEjecicios"
        '
        'dtpAsignacion
        '
        Me.dtpAsignacion.BorderColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.dtpAsignacion, "dtpAsignacion")
        Me.dtpAsignacion.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpAsignacion.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.dtpAsignacion.Name = "dtpAsignacion"
        Me.dtpAsignacion.Value = New Date(2005, 2, 4, 0, 0, 0, 0)
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'btNoModificar
        '
        resources.ApplyResources(Me.btNoModificar, "btNoModificar")
        Me.btNoModificar.Name = "btNoModificar"
        Me.ToolTip.SetToolTip(Me.btNoModificar, resources.GetString("btNoModificar.ToolTip"))
        '
        'btSiModificar
        '
        resources.ApplyResources(Me.btSiModificar, "btSiModificar")
        Me.btSiModificar.Name = "btSiModificar"
        Me.ToolTip.SetToolTip(Me.btSiModificar, resources.GetString("btSiModificar.ToolTip"))
        '
        'txtAspecto
        '
        Me.txtAspecto.BackColor = System.Drawing.Color.White
        Me.txtAspecto.BorderColor = System.Drawing.Color.LightGray
        Me.txtAspecto.ForeColor = System.Drawing.Color.Black
        Me.txtAspecto.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.txtAspecto, "txtAspecto")
        Me.txtAspecto.Name = "txtAspecto"
        Me.txtAspecto.ReadOnly = True
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.Color.White
        Me.txtID.BorderColor = System.Drawing.Color.LightGray
        Me.txtID.ForeColor = System.Drawing.Color.Black
        Me.txtID.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.txtID, "txtID")
        Me.txtID.Name = "txtID"
        Me.txtID.ReadOnly = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'lvLista
        '
        Me.lvLista.AlterRowColor = System.Drawing.Color.Silver
        Me.lvLista.AlterRowColors = False
        resources.ApplyResources(Me.lvLista, "lvLista")
        Me.lvLista.BorderColor = System.Drawing.Color.Silver
        Me.lvLista.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvLista.ColorSelected = True
        Me.lvLista.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ID, Me.Lectura, Me.Demostracion, Me.AODiscurso, Me.AAspecto, Me.Asignado, Me.AEjercicios, Me.AConclusion})
        Me.lvLista.FullRowSelect = True
        Me.lvLista.GridLines = True
        Me.lvLista.Name = "lvLista"
        Me.lvLista.SelectedColor = System.Drawing.Color.LightSteelBlue
        Me.lvLista.SortInColumnClick = True
        Me.lvLista.UseCompatibleStateImageBehavior = False
        Me.lvLista.View = System.Windows.Forms.View.Details
        '
        'ID
        '
        resources.ApplyResources(Me.ID, "ID")
        '
        'Lectura
        '
        resources.ApplyResources(Me.Lectura, "Lectura")
        '
        'Demostracion
        '
        resources.ApplyResources(Me.Demostracion, "Demostracion")
        '
        'AODiscurso
        '
        resources.ApplyResources(Me.AODiscurso, "AODiscurso")
        '
        'AAspecto
        '
        resources.ApplyResources(Me.AAspecto, "AAspecto")
        '
        'Asignado
        '
        resources.ApplyResources(Me.Asignado, "Asignado")
        '
        'AEjercicios
        '
        resources.ApplyResources(Me.AEjercicios, "AEjercicios")
        '
        'AConclusion
        '
        resources.ApplyResources(Me.AConclusion, "AConclusion")
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'gbNormal
        '
        resources.ApplyResources(Me.gbNormal, "gbNormal")
        Me.gbNormal.Controls.Add(Me.btPrintList)
        Me.gbNormal.Controls.Add(Me.btCerrar)
        Me.gbNormal.Controls.Add(Me.btCancelar)
        Me.gbNormal.Controls.Add(Me.btModificar)
        Me.gbNormal.Controls.Add(Me.btGuardar)
        Me.gbNormal.Name = "gbNormal"
        Me.gbNormal.TabStop = False
        '
        'btPrintList
        '
        Me.btPrintList.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btPrintList, "btPrintList")
        Me.btPrintList.Name = "btPrintList"
        Me.ToolTip.SetToolTip(Me.btPrintList, resources.GetString("btPrintList.ToolTip"))
        '
        'btCerrar
        '
        resources.ApplyResources(Me.btCerrar, "btCerrar")
        Me.btCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btCerrar.Name = "btCerrar"
        Me.ToolTip.SetToolTip(Me.btCerrar, resources.GetString("btCerrar.ToolTip"))
        '
        'btCancelar
        '
        resources.ApplyResources(Me.btCancelar, "btCancelar")
        Me.btCancelar.Name = "btCancelar"
        Me.ToolTip.SetToolTip(Me.btCancelar, resources.GetString("btCancelar.ToolTip"))
        '
        'btModificar
        '
        resources.ApplyResources(Me.btModificar, "btModificar")
        Me.btModificar.Name = "btModificar"
        Me.ToolTip.SetToolTip(Me.btModificar, resources.GetString("btModificar.ToolTip"))
        '
        'btGuardar
        '
        resources.ApplyResources(Me.btGuardar, "btGuardar")
        Me.btGuardar.Name = "btGuardar"
        Me.ToolTip.SetToolTip(Me.btGuardar, resources.GetString("btGuardar.ToolTip"))
        '
        'txtEstudiante
        '
        resources.ApplyResources(Me.txtEstudiante, "txtEstudiante")
        Me.txtEstudiante.BackColor = System.Drawing.Color.White
        Me.txtEstudiante.BorderColor = System.Drawing.Color.LightGray
        Me.txtEstudiante.HighlightColor = System.Drawing.Color.RoyalBlue
        Me.txtEstudiante.Name = "txtEstudiante"
        Me.txtEstudiante.ReadOnly = True
        '
        'lnkEstudiante
        '
        resources.ApplyResources(Me.lnkEstudiante, "lnkEstudiante")
        Me.lnkEstudiante.Name = "lnkEstudiante"
        Me.lnkEstudiante.TabStop = True
        '
        'frmMantAOEst2
        '
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.btCerrar
        Me.Controls.Add(Me.txtEstudiante)
        Me.Controls.Add(Me.lnkEstudiante)
        Me.Controls.Add(Me.gbNormal)
        Me.Controls.Add(Me.paNormal)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmMantAOEst2"
        Me.TopMost = True
        Me.paNormal.ResumeLayout(False)
        Me.paValues.ResumeLayout(False)
        Me.paValues.PerformLayout()
        Me.gbNormal.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btGuardar As System.Windows.Forms.Button
    Friend WithEvents btModificar As System.Windows.Forms.Button
    Friend WithEvents btCancelar As System.Windows.Forms.Button
    Friend WithEvents btCerrar As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents paNormal As melteLix.dormevanPanel
    Friend WithEvents gbNormal As System.Windows.Forms.GroupBox
    Friend WithEvents paValues As melteLix.dormevanPanel
    Friend WithEvents txtID As melteLix.dormevanTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btNoModificar As System.Windows.Forms.Button
    Friend WithEvents btSiModificar As System.Windows.Forms.Button
    Friend WithEvents txtEstudiante As melteLix.dormevanTextBox
    Friend WithEvents lnkEstudiante As System.Windows.Forms.LinkLabel
    Friend WithEvents dtpAsignacion As melteLix.dormevanDateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ckEjecicios As melteLix.dormevanCheckBox
    Friend WithEvents txtAspecto As melteLix.dormevanTextBox
    Friend WithEvents ckConc As melteLix.dormevanCheckBox
    Friend WithEvents ckAsig As melteLix.dormevanCheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lvLista As melteLix.dormevanListView
    Friend WithEvents ID As System.Windows.Forms.ColumnHeader
    Friend WithEvents Lectura As System.Windows.Forms.ColumnHeader
    Friend WithEvents Demostracion As System.Windows.Forms.ColumnHeader
    Friend WithEvents AODiscurso As System.Windows.Forms.ColumnHeader
    Friend WithEvents AAspecto As System.Windows.Forms.ColumnHeader
    Friend WithEvents Asignado As System.Windows.Forms.ColumnHeader
    Friend WithEvents AEjercicios As System.Windows.Forms.ColumnHeader
    Friend WithEvents AConclusion As System.Windows.Forms.ColumnHeader
    Friend WithEvents dtpFechaDefault As melteLix.dormevanDateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btPrintList As System.Windows.Forms.Button
End Class
