<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class dormevanEntrada
    Inherits System.Windows.Forms.UserControl

#Region " Código generado por el Diseñador de Windows Forms "

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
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

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Puede modificarse utilizando el Diseñador de Windows Forms. 
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.DormevanXPanderList1 = New melteLix.dormevanXPanderList
        Me.lblDetalle = New melteLix.dormevanAutoGrowLabel
        Me.lblAsignados = New melteLix.dormevanAutoGrowLabel
        Me.lblParte = New melteLix.dormevanAutoGrowLabel
        Me.DormevanShape1 = New melteLix.dormevanShape
        Me.DormevanXPanderList1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DormevanXPanderList1
        '
        Me.DormevanXPanderList1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.DormevanXPanderList1.AutoScroll = True
        Me.DormevanXPanderList1.BackColor = System.Drawing.Color.White
        Me.DormevanXPanderList1.BackColorDark = System.Drawing.Color.White
        Me.DormevanXPanderList1.BackColorLight = System.Drawing.Color.White
        Me.DormevanXPanderList1.Controls.Add(Me.lblDetalle)
        Me.DormevanXPanderList1.Controls.Add(Me.lblAsignados)
        Me.DormevanXPanderList1.Controls.Add(Me.lblParte)
        Me.DormevanXPanderList1.Location = New System.Drawing.Point(9, 11)
        Me.DormevanXPanderList1.Name = "DormevanXPanderList1"
        Me.DormevanXPanderList1.Size = New System.Drawing.Size(240, 206)
        Me.DormevanXPanderList1.TabIndex = 13
        '
        'lblDetalle
        '
        Me.lblDetalle.BackColor = System.Drawing.Color.White
        Me.lblDetalle.Center = False
        Me.lblDetalle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblDetalle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDetalle.ForeColor = System.Drawing.Color.Black
        Me.lblDetalle.Location = New System.Drawing.Point(0, 60)
        Me.lblDetalle.Name = "lblDetalle"
        Me.lblDetalle.Size = New System.Drawing.Size(240, 80)
        Me.lblDetalle.TabIndex = 30
        Me.lblDetalle.Text = "Matrimonio. Cómo se realizaban los matrimonios en la antiguedad. (it-1 pág 250 pp" & _
            "5-10)"
        '
        'lblAsignados
        '
        Me.lblAsignados.BackColor = System.Drawing.Color.White
        Me.lblAsignados.Center = False
        Me.lblAsignados.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblAsignados.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAsignados.ForeColor = System.Drawing.Color.Orange
        Me.lblAsignados.Location = New System.Drawing.Point(0, 20)
        Me.lblAsignados.Name = "lblAsignados"
        Me.lblAsignados.Size = New System.Drawing.Size(240, 40)
        Me.lblAsignados.TabIndex = 29
        Me.lblAsignados.Text = "Carlos Pérez - Ana Pérez"
        '
        'lblParte
        '
        Me.lblParte.BackColor = System.Drawing.Color.White
        Me.lblParte.Center = False
        Me.lblParte.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblParte.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblParte.ForeColor = System.Drawing.Color.Orange
        Me.lblParte.Location = New System.Drawing.Point(0, 0)
        Me.lblParte.Name = "lblParte"
        Me.lblParte.Size = New System.Drawing.Size(240, 20)
        Me.lblParte.TabIndex = 28
        Me.lblParte.Text = "Lectura"
        '
        'DormevanShape1
        '
        Me.DormevanShape1.AlphaBlend = CType(255, Byte)
        Me.DormevanShape1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.DormevanShape1.BackColor = System.Drawing.Color.Transparent
        Me.DormevanShape1.BackgroundTexture = Nothing
        Me.DormevanShape1.BorderOptions = New melteLix.BorderProperties(CType(2, Short), System.Drawing.Color.Gainsboro, False, System.Drawing.Drawing2D.DashStyle.Dash, System.Windows.Forms.Border3DStyle.Flat, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.DormevanShape1.FillColor = System.Drawing.Color.White
        Me.DormevanShape1.ForeColor = System.Drawing.Color.Black
        Me.DormevanShape1.GradiantOptions = New melteLix.GradiantProperties(System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.DormevanShape1.HatchOptions = New melteLix.HatchProperties(System.Drawing.Color.Empty, System.Drawing.Color.Transparent, System.Drawing.Drawing2D.HatchStyle.Horizontal)
        Me.DormevanShape1.Location = New System.Drawing.Point(3, 3)
        Me.DormevanShape1.Name = "DormevanShape1"
        Me.DormevanShape1.ShadowOptions = New melteLix.ShadowProperties(System.Drawing.Color.DarkGray, melteLix.Shadowpositions.BottomRight, CType(6, Short))
        Me.DormevanShape1.Size = New System.Drawing.Size(257, 226)
        Me.DormevanShape1.TabIndex = 8
        Me.DormevanShape1.Text = "DormevanShape1"
        Me.DormevanShape1.TextOptions = New melteLix.TextProperties("", New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), System.Drawing.Color.Black, System.Drawing.ContentAlignment.TopCenter)
        '
        'dormevanEntrada
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.DormevanXPanderList1)
        Me.Controls.Add(Me.DormevanShape1)
        Me.Name = "dormevanEntrada"
        Me.Size = New System.Drawing.Size(260, 229)
        Me.DormevanXPanderList1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region
#Region " Propiedades del formulario "
    Friend WithEvents DormevanShape1 As melteLix.dormevanShape
    Friend WithEvents DormevanXPanderList1 As melteLix.dormevanXPanderList
    Friend WithEvents lblDetalle As melteLix.dormevanAutoGrowLabel
    Friend WithEvents lblAsignados As melteLix.dormevanAutoGrowLabel
    Friend WithEvents lblParte As melteLix.dormevanAutoGrowLabel
#End Region

End Class
