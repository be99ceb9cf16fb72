<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PedirDatosReintegro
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PedirDatosReintegro))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBanco = New System.Windows.Forms.TextBox()
        Me.TextCuenta = New System.Windows.Forms.TextBox()
        Me.TextBic = New System.Windows.Forms.TextBox()
        Me.BotonReintegro = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CheckDevolucion = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(25, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Banco"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(25, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "IBAN + Cuenta"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(25, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(22, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Bic"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBanco
        '
        Me.TextBanco.Location = New System.Drawing.Point(139, 25)
        Me.TextBanco.MaxLength = 100
        Me.TextBanco.Name = "TextBanco"
        Me.TextBanco.Size = New System.Drawing.Size(341, 20)
        Me.TextBanco.TabIndex = 3
        '
        'TextCuenta
        '
        Me.TextCuenta.Location = New System.Drawing.Point(139, 58)
        Me.TextCuenta.MaxLength = 24
        Me.TextCuenta.Name = "TextCuenta"
        Me.TextCuenta.Size = New System.Drawing.Size(241, 20)
        Me.TextCuenta.TabIndex = 4
        '
        'TextBic
        '
        Me.TextBic.Location = New System.Drawing.Point(139, 89)
        Me.TextBic.MaxLength = 8
        Me.TextBic.Name = "TextBic"
        Me.TextBic.Size = New System.Drawing.Size(241, 20)
        Me.TextBic.TabIndex = 5
        '
        'BotonReintegro
        '
        Me.BotonReintegro.ForeColor = System.Drawing.Color.Black
        Me.BotonReintegro.Image = CType(resources.GetObject("BotonReintegro.Image"), System.Drawing.Image)
        Me.BotonReintegro.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BotonReintegro.Location = New System.Drawing.Point(201, 168)
        Me.BotonReintegro.Name = "BotonReintegro"
        Me.BotonReintegro.Size = New System.Drawing.Size(113, 32)
        Me.BotonReintegro.TabIndex = 34
        Me.BotonReintegro.Text = "Reintegro"
        Me.BotonReintegro.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(386, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(92, 13)
        Me.Label4.TabIndex = 35
        Me.Label4.Text = "No dejar espacios"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckDevolucion
        '
        Me.CheckDevolucion.AutoSize = True
        Me.CheckDevolucion.Location = New System.Drawing.Point(155, 125)
        Me.CheckDevolucion.Name = "CheckDevolucion"
        Me.CheckDevolucion.Size = New System.Drawing.Size(205, 17)
        Me.CheckDevolucion.TabIndex = 36
        Me.CheckDevolucion.Text = "Imprimir datos devolución de producto"
        Me.CheckDevolucion.UseVisualStyleBackColor = True
        '
        'PedirDatosReintegro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(514, 218)
        Me.Controls.Add(Me.CheckDevolucion)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.BotonReintegro)
        Me.Controls.Add(Me.TextBic)
        Me.Controls.Add(Me.TextCuenta)
        Me.Controls.Add(Me.TextBanco)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PedirDatosReintegro"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PedirDatosReintegro"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBanco As System.Windows.Forms.TextBox
    Friend WithEvents TextCuenta As System.Windows.Forms.TextBox
    Friend WithEvents TextBic As System.Windows.Forms.TextBox
    Friend WithEvents BotonReintegro As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CheckDevolucion As System.Windows.Forms.CheckBox
End Class
