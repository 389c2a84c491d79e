<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWizard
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWizard))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tpInicio = New System.Windows.Forms.TabPage
        Me.DormevanButtonTrip1 = New melteLix.dormevanButtonTrip
        Me.tpPaso0 = New System.Windows.Forms.TabPage
        Me.tpPaso1 = New System.Windows.Forms.TabPage
        Me.tpPaso2 = New System.Windows.Forms.TabPage
        Me.tpPaso3 = New System.Windows.Forms.TabPage
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.tpInicio.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpInicio)
        Me.TabControl1.Controls.Add(Me.tpPaso0)
        Me.TabControl1.Controls.Add(Me.tpPaso1)
        Me.TabControl1.Controls.Add(Me.tpPaso2)
        Me.TabControl1.Controls.Add(Me.tpPaso3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(294, 688)
        Me.TabControl1.TabIndex = 0
        '
        'tpInicio
        '
        Me.tpInicio.Controls.Add(Me.DormevanButtonTrip1)
        Me.tpInicio.Location = New System.Drawing.Point(4, 22)
        Me.tpInicio.Name = "tpInicio"
        Me.tpInicio.Padding = New System.Windows.Forms.Padding(3)
        Me.tpInicio.Size = New System.Drawing.Size(286, 662)
        Me.tpInicio.TabIndex = 0
        Me.tpInicio.Text = "Iniciando"
        Me.tpInicio.UseVisualStyleBackColor = True
        '
        'DormevanButtonTrip1
        '
        Me.DormevanButtonTrip1.BackColor = System.Drawing.Color.White
        Me.DormevanButtonTrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.DormevanButtonTrip1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DormevanButtonTrip1.filename = Nothing
        Me.DormevanButtonTrip1.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.DormevanButtonTrip1.FlatAppearance.BorderSize = 0
        Me.DormevanButtonTrip1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.DormevanButtonTrip1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.DormevanButtonTrip1.folder = Nothing
        Me.DormevanButtonTrip1.Image = My.Resources.Resources.calendar
        Me.DormevanButtonTrip1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DormevanButtonTrip1.img = My.Resources.Resources.calendar
        Me.DormevanButtonTrip1.img_back = Nothing
        Me.DormevanButtonTrip1.img_click = Nothing
        Me.DormevanButtonTrip1.img_on = Nothing
        Me.DormevanButtonTrip1.Location = New System.Drawing.Point(10, 95)
        Me.DormevanButtonTrip1.Name = "DormevanButtonTrip1"
        Me.DormevanButtonTrip1.Size = New System.Drawing.Size(268, 152)
        Me.DormevanButtonTrip1.TabIndex = 0
        Me.DormevanButtonTrip1.Text = resources.GetString("DormevanButtonTrip1.Text")
        Me.DormevanButtonTrip1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DormevanButtonTrip1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.DormevanButtonTrip1.UseVisualStyleBackColor = False
        '
        'tpPaso0
        '
        Me.tpPaso0.Location = New System.Drawing.Point(4, 22)
        Me.tpPaso0.Name = "tpPaso0"
        Me.tpPaso0.Padding = New System.Windows.Forms.Padding(3)
        Me.tpPaso0.Size = New System.Drawing.Size(286, 662)
        Me.tpPaso0.TabIndex = 1
        Me.tpPaso0.Text = "Paso 0: Iniciando sistema"
        Me.tpPaso0.UseVisualStyleBackColor = True
        '
        'tpPaso1
        '
        Me.tpPaso1.Location = New System.Drawing.Point(4, 22)
        Me.tpPaso1.Name = "tpPaso1"
        Me.tpPaso1.Size = New System.Drawing.Size(286, 662)
        Me.tpPaso1.TabIndex = 2
        Me.tpPaso1.Text = "Paso 1: Ingresando estudiantes"
        Me.tpPaso1.UseVisualStyleBackColor = True
        '
        'tpPaso2
        '
        Me.tpPaso2.Location = New System.Drawing.Point(4, 22)
        Me.tpPaso2.Name = "tpPaso2"
        Me.tpPaso2.Size = New System.Drawing.Size(286, 662)
        Me.tpPaso2.TabIndex = 3
        Me.tpPaso2.Text = "Paso 2: Creando asignaciones"
        Me.tpPaso2.UseVisualStyleBackColor = True
        '
        'tpPaso3
        '
        Me.tpPaso3.Location = New System.Drawing.Point(4, 22)
        Me.tpPaso3.Name = "tpPaso3"
        Me.tpPaso3.Size = New System.Drawing.Size(286, 662)
        Me.tpPaso3.TabIndex = 4
        Me.tpPaso3.Text = "Paso 3: Calificando y haciendo seguimiento"
        Me.tpPaso3.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "chart.png")
        Me.ImageList1.Images.SetKeyName(1, "Community Help.png")
        Me.ImageList1.Images.SetKeyName(2, "Card file.png")
        Me.ImageList1.Images.SetKeyName(3, "Box-Notes V2.png")
        Me.ImageList1.Images.SetKeyName(4, "Box-Notes.png")
        Me.ImageList1.Images.SetKeyName(5, "icon_calendar.png")
        '
        'frmWizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(294, 688)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmWizard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Iniciando con dormevanSchool"
        Me.TabControl1.ResumeLayout(False)
        Me.tpInicio.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpInicio As System.Windows.Forms.TabPage
    Friend WithEvents tpPaso0 As System.Windows.Forms.TabPage
    Friend WithEvents tpPaso1 As System.Windows.Forms.TabPage
    Friend WithEvents tpPaso2 As System.Windows.Forms.TabPage
    Friend WithEvents tpPaso3 As System.Windows.Forms.TabPage
    Friend WithEvents DormevanButtonTrip1 As melteLix.dormevanButtonTrip
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
End Class
