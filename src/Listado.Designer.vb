<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Listado
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Listado))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextSerieI = New System.Windows.Forms.TextBox()
        Me.TextAlbaranI = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextFechaI = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextCodigoI = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextCodigoF = New System.Windows.Forms.TextBox()
        Me.TextFechaF = New System.Windows.Forms.TextBox()
        Me.TextAlbaranF = New System.Windows.Forms.TextBox()
        Me.TextSerieF = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.BotonImprimir = New System.Windows.Forms.Button()
        Me.OpcionArticulo = New System.Windows.Forms.RadioButton()
        Me.OpcionUnidades = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label1.Location = New System.Drawing.Point(67, 74)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Serie"
        '
        'TextSerieI
        '
        Me.TextSerieI.Location = New System.Drawing.Point(207, 69)
        Me.TextSerieI.Name = "TextSerieI"
        Me.TextSerieI.Size = New System.Drawing.Size(39, 23)
        Me.TextSerieI.TabIndex = 1
        '
        'TextAlbaranI
        '
        Me.TextAlbaranI.Location = New System.Drawing.Point(207, 103)
        Me.TextAlbaranI.Name = "TextAlbaranI"
        Me.TextAlbaranI.Size = New System.Drawing.Size(90, 23)
        Me.TextAlbaranI.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label2.Location = New System.Drawing.Point(67, 108)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Albarán"
        '
        'TextFechaI
        '
        Me.TextFechaI.Location = New System.Drawing.Point(207, 138)
        Me.TextFechaI.Name = "TextFechaI"
        Me.TextFechaI.Size = New System.Drawing.Size(123, 23)
        Me.TextFechaI.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label3.Location = New System.Drawing.Point(67, 143)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 17)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Fecha albarán"
        '
        'TextCodigoI
        '
        Me.TextCodigoI.Location = New System.Drawing.Point(207, 172)
        Me.TextCodigoI.Name = "TextCodigoI"
        Me.TextCodigoI.Size = New System.Drawing.Size(123, 23)
        Me.TextCodigoI.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label4.Location = New System.Drawing.Point(67, 177)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 17)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Código"
        '
        'TextCodigoF
        '
        Me.TextCodigoF.Location = New System.Drawing.Point(370, 172)
        Me.TextCodigoF.Name = "TextCodigoF"
        Me.TextCodigoF.Size = New System.Drawing.Size(123, 23)
        Me.TextCodigoF.TabIndex = 8
        '
        'TextFechaF
        '
        Me.TextFechaF.Location = New System.Drawing.Point(370, 138)
        Me.TextFechaF.Name = "TextFechaF"
        Me.TextFechaF.Size = New System.Drawing.Size(123, 23)
        Me.TextFechaF.TabIndex = 6
        '
        'TextAlbaranF
        '
        Me.TextAlbaranF.Location = New System.Drawing.Point(370, 103)
        Me.TextAlbaranF.Name = "TextAlbaranF"
        Me.TextAlbaranF.Size = New System.Drawing.Size(89, 23)
        Me.TextAlbaranF.TabIndex = 4
        '
        'TextSerieF
        '
        Me.TextSerieF.Location = New System.Drawing.Point(370, 69)
        Me.TextSerieF.Name = "TextSerieF"
        Me.TextSerieF.Size = New System.Drawing.Size(39, 23)
        Me.TextSerieF.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label6.Location = New System.Drawing.Point(207, 39)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(55, 17)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "DESDE"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label7.Location = New System.Drawing.Point(370, 39)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(54, 17)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "HASTA"
        '
        'BotonImprimir
        '
        Me.BotonImprimir.Image = CType(resources.GetObject("BotonImprimir.Image"), System.Drawing.Image)
        Me.BotonImprimir.Location = New System.Drawing.Point(235, 266)
        Me.BotonImprimir.Name = "BotonImprimir"
        Me.BotonImprimir.Size = New System.Drawing.Size(45, 39)
        Me.BotonImprimir.TabIndex = 11
        '
        'OpcionArticulo
        '
        Me.OpcionArticulo.Checked = True
        Me.OpcionArticulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpcionArticulo.Location = New System.Drawing.Point(101, 226)
        Me.OpcionArticulo.Name = "OpcionArticulo"
        Me.OpcionArticulo.Size = New System.Drawing.Size(112, 20)
        Me.OpcionArticulo.TabIndex = 17
        Me.OpcionArticulo.TabStop = True
        Me.OpcionArticulo.Text = "Artículo"
        '
        'OpcionUnidades
        '
        Me.OpcionUnidades.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpcionUnidades.Location = New System.Drawing.Point(269, 222)
        Me.OpcionUnidades.Name = "OpcionUnidades"
        Me.OpcionUnidades.Size = New System.Drawing.Size(213, 29)
        Me.OpcionUnidades.TabIndex = 18
        Me.OpcionUnidades.Text = "Unidades vendidas"
        '
        'Listado
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 16)
        Me.ClientSize = New System.Drawing.Size(529, 328)
        Me.Controls.Add(Me.OpcionUnidades)
        Me.Controls.Add(Me.OpcionArticulo)
        Me.Controls.Add(Me.BotonImprimir)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextCodigoF)
        Me.Controls.Add(Me.TextFechaF)
        Me.Controls.Add(Me.TextAlbaranF)
        Me.Controls.Add(Me.TextSerieF)
        Me.Controls.Add(Me.TextCodigoI)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextFechaI)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextAlbaranI)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextSerieI)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Listado"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LISTADO VENTAS"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextSerieI As System.Windows.Forms.TextBox
    Friend WithEvents TextAlbaranI As System.Windows.Forms.TextBox
    Friend WithEvents TextFechaI As System.Windows.Forms.TextBox
    Friend WithEvents TextFechaF As System.Windows.Forms.TextBox
    Friend WithEvents TextAlbaranF As System.Windows.Forms.TextBox
    Friend WithEvents TextSerieF As System.Windows.Forms.TextBox
    Friend WithEvents BotonImprimir As System.Windows.Forms.Button
    Friend WithEvents OpcionArticulo As System.Windows.Forms.RadioButton
    Friend WithEvents OpcionUnidades As System.Windows.Forms.RadioButton
    Friend WithEvents TextCodigoI As System.Windows.Forms.TextBox
    Friend WithEvents TextCodigoF As System.Windows.Forms.TextBox
End Class
