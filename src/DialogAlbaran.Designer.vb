<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogAlbaran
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
        Me.BotonSergas = New System.Windows.Forms.Button()
        Me.BotonAlbaran = New System.Windows.Forms.Button()
        Me.BotonPresupuesto = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'BotonSergas
        '
        Me.BotonSergas.Location = New System.Drawing.Point(51, 37)
        Me.BotonSergas.Name = "BotonSergas"
        Me.BotonSergas.Size = New System.Drawing.Size(114, 64)
        Me.BotonSergas.TabIndex = 0
        Me.BotonSergas.Text = "Albarán Sergas"
        Me.BotonSergas.UseVisualStyleBackColor = True
        '
        'BotonAlbaran
        '
        Me.BotonAlbaran.Location = New System.Drawing.Point(51, 121)
        Me.BotonAlbaran.Name = "BotonAlbaran"
        Me.BotonAlbaran.Size = New System.Drawing.Size(114, 64)
        Me.BotonAlbaran.TabIndex = 1
        Me.BotonAlbaran.Text = "Albarán normal"
        Me.BotonAlbaran.UseVisualStyleBackColor = True
        '
        'BotonPresupuesto
        '
        Me.BotonPresupuesto.Location = New System.Drawing.Point(51, 205)
        Me.BotonPresupuesto.Name = "BotonPresupuesto"
        Me.BotonPresupuesto.Size = New System.Drawing.Size(114, 64)
        Me.BotonPresupuesto.TabIndex = 2
        Me.BotonPresupuesto.Text = "Presupuesto"
        Me.BotonPresupuesto.UseVisualStyleBackColor = True
        '
        'DialogAlbaran
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(217, 307)
        Me.Controls.Add(Me.BotonPresupuesto)
        Me.Controls.Add(Me.BotonAlbaran)
        Me.Controls.Add(Me.BotonSergas)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogAlbaran"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Seleccionar"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BotonSergas As System.Windows.Forms.Button
    Friend WithEvents BotonAlbaran As System.Windows.Forms.Button
    Friend WithEvents BotonPresupuesto As System.Windows.Forms.Button

End Class
