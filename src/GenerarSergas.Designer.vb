<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GenerarSergas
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GenerarSergas))
        Me.TextFechaFactura = New System.Windows.Forms.MaskedTextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.BotonGenerar = New System.Windows.Forms.Button()
        Me.BotonImprimirResumen = New System.Windows.Forms.Button()
        Me.BotonDesmarcar = New System.Windows.Forms.Button()
        Me.BotonBuscarGenerados = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TextFechaFactura
        '
        Me.TextFechaFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextFechaFactura.Location = New System.Drawing.Point(144, 24)
        Me.TextFechaFactura.Mask = "00/00/0000"
        Me.TextFechaFactura.Name = "TextFechaFactura"
        Me.TextFechaFactura.Size = New System.Drawing.Size(72, 20)
        Me.TextFechaFactura.TabIndex = 136
        Me.TextFechaFactura.ValidatingType = GetType(Date)
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label18.Location = New System.Drawing.Point(30, 27)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(108, 13)
        Me.Label18.TabIndex = 135
        Me.Label18.Text = "Fecha de generación"
        '
        'BotonGenerar
        '
        Me.BotonGenerar.Location = New System.Drawing.Point(84, 67)
        Me.BotonGenerar.Name = "BotonGenerar"
        Me.BotonGenerar.Size = New System.Drawing.Size(116, 27)
        Me.BotonGenerar.TabIndex = 137
        Me.BotonGenerar.Text = "Generar fichero"
        Me.BotonGenerar.UseVisualStyleBackColor = True
        '
        'BotonImprimirResumen
        '
        Me.BotonImprimirResumen.Location = New System.Drawing.Point(84, 100)
        Me.BotonImprimirResumen.Name = "BotonImprimirResumen"
        Me.BotonImprimirResumen.Size = New System.Drawing.Size(116, 27)
        Me.BotonImprimirResumen.TabIndex = 138
        Me.BotonImprimirResumen.Text = "Imprimir resumen"
        Me.BotonImprimirResumen.UseVisualStyleBackColor = True
        '
        'BotonDesmarcar
        '
        Me.BotonDesmarcar.Location = New System.Drawing.Point(84, 133)
        Me.BotonDesmarcar.Name = "BotonDesmarcar"
        Me.BotonDesmarcar.Size = New System.Drawing.Size(116, 27)
        Me.BotonDesmarcar.TabIndex = 139
        Me.BotonDesmarcar.Text = "Desmarcar envío"
        Me.BotonDesmarcar.UseVisualStyleBackColor = True
        '
        'BotonBuscarGenerados
        '
        Me.BotonBuscarGenerados.ForeColor = System.Drawing.Color.Transparent
        Me.BotonBuscarGenerados.Image = CType(resources.GetObject("BotonBuscarGenerados.Image"), System.Drawing.Image)
        Me.BotonBuscarGenerados.Location = New System.Drawing.Point(222, 17)
        Me.BotonBuscarGenerados.Name = "BotonBuscarGenerados"
        Me.BotonBuscarGenerados.Size = New System.Drawing.Size(33, 32)
        Me.BotonBuscarGenerados.TabIndex = 140
        '
        'GenerarSergas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 183)
        Me.Controls.Add(Me.BotonBuscarGenerados)
        Me.Controls.Add(Me.BotonDesmarcar)
        Me.Controls.Add(Me.BotonImprimirResumen)
        Me.Controls.Add(Me.BotonGenerar)
        Me.Controls.Add(Me.TextFechaFactura)
        Me.Controls.Add(Me.Label18)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "GenerarSergas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Generar ficheros ATOG"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextFechaFactura As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents BotonGenerar As System.Windows.Forms.Button
    Friend WithEvents BotonImprimirResumen As System.Windows.Forms.Button
    Friend WithEvents BotonDesmarcar As System.Windows.Forms.Button
    Friend WithEvents BotonBuscarGenerados As System.Windows.Forms.Button
End Class
