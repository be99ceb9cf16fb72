<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogGardador
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.BotonGardador = New System.Windows.Forms.Button()
        Me.BotonRepresentante = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'BotonGardador
        '
        Me.BotonGardador.Location = New System.Drawing.Point(51, 120)
        Me.BotonGardador.Name = "BotonGardador"
        Me.BotonGardador.Size = New System.Drawing.Size(114, 64)
        Me.BotonGardador.TabIndex = 6
        Me.BotonGardador.Text = "Gardador"
        Me.BotonGardador.UseVisualStyleBackColor = True
        '
        'BotonRepresentante
        '
        Me.BotonRepresentante.Location = New System.Drawing.Point(51, 36)
        Me.BotonRepresentante.Name = "BotonRepresentante"
        Me.BotonRepresentante.Size = New System.Drawing.Size(114, 64)
        Me.BotonRepresentante.TabIndex = 5
        Me.BotonRepresentante.Text = "Representante"
        Me.BotonRepresentante.UseVisualStyleBackColor = True
        '
        'DialogGardador
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(217, 220)
        Me.Controls.Add(Me.BotonGardador)
        Me.Controls.Add(Me.BotonRepresentante)
        Me.Name = "DialogGardador"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Seleccionar"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BotonGardador As System.Windows.Forms.Button
    Friend WithEvents BotonRepresentante As System.Windows.Forms.Button


End Class
