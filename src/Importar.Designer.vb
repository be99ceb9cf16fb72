<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Importar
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
        Me.BotonComenzar = New System.Windows.Forms.Button()
        Me.CheckAlbaranes = New System.Windows.Forms.CheckBox()
        Me.CheckClientes = New System.Windows.Forms.CheckBox()
        Me.CheckMedicos = New System.Windows.Forms.CheckBox()
        Me.CheckArticulos = New System.Windows.Forms.CheckBox()
        Me.CheckOrden = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'BotonComenzar
        '
        Me.BotonComenzar.Location = New System.Drawing.Point(83, 128)
        Me.BotonComenzar.Name = "BotonComenzar"
        Me.BotonComenzar.Size = New System.Drawing.Size(104, 32)
        Me.BotonComenzar.TabIndex = 7
        Me.BotonComenzar.Text = "Comenzar"
        Me.BotonComenzar.UseVisualStyleBackColor = True
        '
        'CheckAlbaranes
        '
        Me.CheckAlbaranes.AutoSize = True
        Me.CheckAlbaranes.Location = New System.Drawing.Point(23, 70)
        Me.CheckAlbaranes.Name = "CheckAlbaranes"
        Me.CheckAlbaranes.Size = New System.Drawing.Size(73, 17)
        Me.CheckAlbaranes.TabIndex = 6
        Me.CheckAlbaranes.Text = "Albaranes"
        Me.CheckAlbaranes.UseVisualStyleBackColor = True
        '
        'CheckClientes
        '
        Me.CheckClientes.AutoSize = True
        Me.CheckClientes.Location = New System.Drawing.Point(23, 47)
        Me.CheckClientes.Name = "CheckClientes"
        Me.CheckClientes.Size = New System.Drawing.Size(63, 17)
        Me.CheckClientes.TabIndex = 5
        Me.CheckClientes.Text = "Clientes"
        Me.CheckClientes.UseVisualStyleBackColor = True
        '
        'CheckMedicos
        '
        Me.CheckMedicos.AutoSize = True
        Me.CheckMedicos.Location = New System.Drawing.Point(23, 24)
        Me.CheckMedicos.Name = "CheckMedicos"
        Me.CheckMedicos.Size = New System.Drawing.Size(66, 17)
        Me.CheckMedicos.TabIndex = 4
        Me.CheckMedicos.Text = "Médicos"
        Me.CheckMedicos.UseVisualStyleBackColor = True
        '
        'CheckArticulos
        '
        Me.CheckArticulos.AutoSize = True
        Me.CheckArticulos.Location = New System.Drawing.Point(23, 93)
        Me.CheckArticulos.Name = "CheckArticulos"
        Me.CheckArticulos.Size = New System.Drawing.Size(66, 17)
        Me.CheckArticulos.TabIndex = 8
        Me.CheckArticulos.Text = "Articulos"
        Me.CheckArticulos.UseVisualStyleBackColor = True
        '
        'CheckOrden
        '
        Me.CheckOrden.Location = New System.Drawing.Point(92, 47)
        Me.CheckOrden.Name = "CheckOrden"
        Me.CheckOrden.Size = New System.Drawing.Size(166, 17)
        Me.CheckOrden.TabIndex = 9
        Me.CheckOrden.Text = "Formato apellidos, nombre"
        Me.CheckOrden.UseVisualStyleBackColor = True
        '
        'Importar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(270, 181)
        Me.Controls.Add(Me.CheckOrden)
        Me.Controls.Add(Me.CheckArticulos)
        Me.Controls.Add(Me.BotonComenzar)
        Me.Controls.Add(Me.CheckAlbaranes)
        Me.Controls.Add(Me.CheckClientes)
        Me.Controls.Add(Me.CheckMedicos)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Importar"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Importar"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BotonComenzar As System.Windows.Forms.Button
    Friend WithEvents CheckAlbaranes As System.Windows.Forms.CheckBox
    Friend WithEvents CheckClientes As System.Windows.Forms.CheckBox
    Friend WithEvents CheckMedicos As System.Windows.Forms.CheckBox
    Friend WithEvents CheckArticulos As System.Windows.Forms.CheckBox
    Friend WithEvents CheckOrden As System.Windows.Forms.CheckBox
End Class
