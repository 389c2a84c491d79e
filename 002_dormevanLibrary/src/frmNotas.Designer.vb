<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNotas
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNotas))
        Me.paNormal = New melteLix.dormevanPanel()
        Me.lvLista = New melteLix.dormevanListView()
        Me.ID = New System.Windows.Forms.ColumnHeader()
        Me.Fecha = New System.Windows.Forms.ColumnHeader()
        Me.Tipo = New System.Windows.Forms.ColumnHeader()
        Me.Nota = New System.Windows.Forms.ColumnHeader()
        Me.idTipo = New System.Windows.Forms.ColumnHeader()
        Me.paValues = New melteLix.dormevanPanel()
        Me.ckRecordar = New melteLix.dormevanCheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpFecha = New melteLix.dormevanDateTimePicker()
        Me.lnkTipo = New System.Windows.Forms.LinkLabel()
        Me.btNoModificar = New System.Windows.Forms.Button()
        Me.btSiModificar = New System.Windows.Forms.Button()
        Me.txtNota = New melteLix.dormevanTextBox()
        Me.txtTipo = New melteLix.dormevanTextBox()
        Me.txtID = New melteLix.dormevanTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gbNormal = New System.Windows.Forms.GroupBox()
        Me.btImprimir = New System.Windows.Forms.Button()
        Me.btCerrar = New System.Windows.Forms.Button()
        Me.btCancelar = New System.Windows.Forms.Button()
        Me.btBorrar = New System.Windows.Forms.Button()
        Me.btAgregar = New System.Windows.Forms.Button()
        Me.btModificar = New System.Windows.Forms.Button()
        Me.btGuardar = New System.Windows.Forms.Button()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.paNormal.SuspendLayout()
        Me.paValues.SuspendLayout()
        Me.gbNormal.SuspendLayout()
        Me.SuspendLayout()
        '
        'paNormal
        '
        resources.ApplyResources(Me.paNormal, "paNormal")
        Me.paNormal.BackColor = System.Drawing.Color.WhiteSmoke
        Me.paNormal.BackColor2 = System.Drawing.Color.WhiteSmoke
        Me.paNormal.BorderColor = System.Drawing.Color.Black
        Me.paNormal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paNormal.Controls.Add(Me.lvLista)
        Me.paNormal.CurveMode = melteLix.CornerCurveMode.None
        Me.paNormal.GradientMode = melteLix.LinearGradientMode.Horizontal
        Me.paNormal.Name = "paNormal"
        '
        'lvLista
        '
        Me.lvLista.AlterRowColor = System.Drawing.Color.Silver
        Me.lvLista.AlterRowColors = False
        resources.ApplyResources(Me.lvLista, "lvLista")
        Me.lvLista.BorderColor = System.Drawing.Color.Empty
        Me.lvLista.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvLista.CheckBoxes = True
        Me.lvLista.ColorSelected = True
        Me.lvLista.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ID, Me.Fecha, Me.Tipo, Me.Nota, Me.idTipo})
        Me.lvLista.FullRowSelect = True
        Me.lvLista.GridLines = True
        Me.lvLista.HideSelection = False
        Me.lvLista.HighlightColor = System.Drawing.Color.Empty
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
        'Fecha
        '
        resources.ApplyResources(Me.Fecha, "Fecha")
        '
        'Tipo
        '
        resources.ApplyResources(Me.Tipo, "Tipo")
        '
        'Nota
        '
        resources.ApplyResources(Me.Nota, "Nota")
        '
        'idTipo
        '
        resources.ApplyResources(Me.idTipo, "idTipo")
        '
        'paValues
        '
        Me.paValues.BackColor = System.Drawing.Color.WhiteSmoke
        Me.paValues.BackColor2 = System.Drawing.Color.WhiteSmoke
        Me.paValues.BorderColor = System.Drawing.Color.Black
        Me.paValues.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paValues.Controls.Add(Me.ckRecordar)
        Me.paValues.Controls.Add(Me.Label2)
        Me.paValues.Controls.Add(Me.dtpFecha)
        Me.paValues.Controls.Add(Me.lnkTipo)
        Me.paValues.Controls.Add(Me.btNoModificar)
        Me.paValues.Controls.Add(Me.btSiModificar)
        Me.paValues.Controls.Add(Me.txtNota)
        Me.paValues.Controls.Add(Me.txtTipo)
        Me.paValues.Controls.Add(Me.txtID)
        Me.paValues.Controls.Add(Me.Label3)
        Me.paValues.Controls.Add(Me.Label1)
        Me.paValues.CurveMode = melteLix.CornerCurveMode.None
        Me.paValues.GradientMode = melteLix.LinearGradientMode.Horizontal
        resources.ApplyResources(Me.paValues, "paValues")
        Me.paValues.Name = "paValues"
        '
        'ckRecordar
        '
        resources.ApplyResources(Me.ckRecordar, "ckRecordar")
        Me.ckRecordar.ForeColor = System.Drawing.Color.Orange
        Me.ckRecordar.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.ckRecordar.Name = "ckRecordar"
        Me.ToolTip.SetToolTip(Me.ckRecordar, resources.GetString("ckRecordar.ToolTip"))
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Orange
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'dtpFecha
        '
        Me.dtpFecha.BorderColor = System.Drawing.Color.LightGray
        Me.dtpFecha.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpFecha.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.dtpFecha, "dtpFecha")
        Me.dtpFecha.Name = "dtpFecha"
        '
        'lnkTipo
        '
        Me.lnkTipo.ForeColor = System.Drawing.Color.Orange
        resources.ApplyResources(Me.lnkTipo, "lnkTipo")
        Me.lnkTipo.Name = "lnkTipo"
        Me.lnkTipo.TabStop = True
        '
        'btNoModificar
        '
        Me.btNoModificar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btNoModificar, "btNoModificar")
        Me.btNoModificar.Name = "btNoModificar"
        Me.ToolTip.SetToolTip(Me.btNoModificar, resources.GetString("btNoModificar.ToolTip"))
        '
        'btSiModificar
        '
        Me.btSiModificar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btSiModificar, "btSiModificar")
        Me.btSiModificar.Name = "btSiModificar"
        Me.ToolTip.SetToolTip(Me.btSiModificar, resources.GetString("btSiModificar.ToolTip"))
        '
        'txtNota
        '
        Me.txtNota.BorderColor = System.Drawing.Color.LightGray
        Me.txtNota.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.txtNota, "txtNota")
        Me.txtNota.Name = "txtNota"
        '
        'txtTipo
        '
        Me.txtTipo.BackColor = System.Drawing.Color.White
        Me.txtTipo.BorderColor = System.Drawing.Color.LightGray
        Me.txtTipo.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.txtTipo, "txtTipo")
        Me.txtTipo.Name = "txtTipo"
        Me.txtTipo.ReadOnly = True
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.Color.White
        Me.txtID.BorderColor = System.Drawing.Color.LightGray
        Me.txtID.HighlightColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.txtID, "txtID")
        Me.txtID.Name = "txtID"
        Me.txtID.ReadOnly = True
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.Orange
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Orange
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'gbNormal
        '
        resources.ApplyResources(Me.gbNormal, "gbNormal")
        Me.gbNormal.Controls.Add(Me.btImprimir)
        Me.gbNormal.Controls.Add(Me.btCerrar)
        Me.gbNormal.Controls.Add(Me.btCancelar)
        Me.gbNormal.Controls.Add(Me.btBorrar)
        Me.gbNormal.Controls.Add(Me.btAgregar)
        Me.gbNormal.Controls.Add(Me.btModificar)
        Me.gbNormal.Controls.Add(Me.btGuardar)
        Me.gbNormal.Name = "gbNormal"
        Me.gbNormal.TabStop = False
        '
        'btImprimir
        '
        Me.btImprimir.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btImprimir, "btImprimir")
        Me.btImprimir.Name = "btImprimir"
        Me.ToolTip.SetToolTip(Me.btImprimir, resources.GetString("btImprimir.ToolTip"))
        '
        'btCerrar
        '
        resources.ApplyResources(Me.btCerrar, "btCerrar")
        Me.btCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btCerrar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btCerrar.Name = "btCerrar"
        Me.ToolTip.SetToolTip(Me.btCerrar, resources.GetString("btCerrar.ToolTip"))
        '
        'btCancelar
        '
        Me.btCancelar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btCancelar, "btCancelar")
        Me.btCancelar.Name = "btCancelar"
        Me.ToolTip.SetToolTip(Me.btCancelar, resources.GetString("btCancelar.ToolTip"))
        '
        'btBorrar
        '
        Me.btBorrar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btBorrar, "btBorrar")
        Me.btBorrar.Name = "btBorrar"
        Me.ToolTip.SetToolTip(Me.btBorrar, resources.GetString("btBorrar.ToolTip"))
        '
        'btAgregar
        '
        Me.btAgregar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btAgregar, "btAgregar")
        Me.btAgregar.Name = "btAgregar"
        Me.ToolTip.SetToolTip(Me.btAgregar, resources.GetString("btAgregar.ToolTip"))
        '
        'btModificar
        '
        Me.btModificar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btModificar, "btModificar")
        Me.btModificar.Name = "btModificar"
        Me.ToolTip.SetToolTip(Me.btModificar, resources.GetString("btModificar.ToolTip"))
        '
        'btGuardar
        '
        Me.btGuardar.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.btGuardar, "btGuardar")
        Me.btGuardar.Name = "btGuardar"
        Me.ToolTip.SetToolTip(Me.btGuardar, resources.GetString("btGuardar.ToolTip"))
        '
        'frmNotas
        '
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.btCerrar
        Me.Controls.Add(Me.paValues)
        Me.Controls.Add(Me.gbNormal)
        Me.Controls.Add(Me.paNormal)
        Me.Name = "frmNotas"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.paNormal.ResumeLayout(False)
        Me.paValues.ResumeLayout(False)
        Me.paValues.PerformLayout()
        Me.gbNormal.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lvLista As melteLix.dormevanListView
    Friend WithEvents ID As System.Windows.Forms.ColumnHeader
    Friend WithEvents btGuardar As System.Windows.Forms.Button
    Friend WithEvents btModificar As System.Windows.Forms.Button
    Friend WithEvents btAgregar As System.Windows.Forms.Button
    Friend WithEvents btBorrar As System.Windows.Forms.Button
    Friend WithEvents btCancelar As System.Windows.Forms.Button
    Friend WithEvents btCerrar As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents paNormal As melteLix.dormevanPanel
    Friend WithEvents gbNormal As System.Windows.Forms.GroupBox
    Friend WithEvents paValues As melteLix.dormevanPanel
    Friend WithEvents txtID As melteLix.dormevanTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btNoModificar As System.Windows.Forms.Button
    Friend WithEvents btSiModificar As System.Windows.Forms.Button
    Friend WithEvents Tipo As System.Windows.Forms.ColumnHeader
    Friend WithEvents Fecha As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtNota As melteLix.dormevanTextBox
    Friend WithEvents lnkTipo As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Nota As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtTipo As melteLix.dormevanTextBox
    Friend WithEvents dtpFecha As melteLix.dormevanDateTimePicker
    Friend WithEvents idTipo As System.Windows.Forms.ColumnHeader
    Friend WithEvents ckRecordar As melteLix.dormevanCheckBox
    Friend WithEvents btImprimir As System.Windows.Forms.Button
End Class
