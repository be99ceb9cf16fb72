<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogImprimir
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
        Me.BotonTodo = New System.Windows.Forms.Button()
        Me.BotonDatos = New System.Windows.Forms.Button()
        Me.BotonBlanco = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'BotonTodo
        '
        Me.BotonTodo.Location = New System.Drawing.Point(51, 205)
        Me.BotonTodo.Name = "BotonTodo"
        Me.BotonTodo.Size = New System.Drawing.Size(114, 64)
        Me.BotonTodo.TabIndex = 5
        Me.BotonTodo.Text = "Todo"
        Me.BotonTodo.UseVisualStyleBackColor = True
        '
        'BotonDatos
        '
        Me.BotonDatos.Location = New System.Drawing.Point(51, 121)
        Me.BotonDatos.Name = "BotonDatos"
        Me.BotonDatos.Size = New System.Drawing.Size(114, 64)
        Me.BotonDatos.TabIndex = 4
        Me.BotonDatos.Text = "Sólo datos"
        Me.BotonDatos.UseVisualStyleBackColor = True
        '
        'BotonBlanco
        '
        Me.BotonBlanco.Location = New System.Drawing.Point(51, 37)
        Me.BotonBlanco.Name = "BotonBlanco"
        Me.BotonBlanco.Size = New System.Drawing.Size(114, 64)
        Me.BotonBlanco.TabIndex = 3
        Me.BotonBlanco.Text = "Modelo en blanco"
        Me.BotonBlanco.UseVisualStyleBackColor = True
        '
        'DialogImprimir
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(217, 307)
        Me.Controls.Add(Me.BotonTodo)
        Me.Controls.Add(Me.BotonDatos)
        Me.Controls.Add(Me.BotonBlanco)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogImprimir"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Seleccionar"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BotonTodo As System.Windows.Forms.Button
    Friend WithEvents BotonDatos As System.Windows.Forms.Button
    Friend WithEvents BotonBlanco As System.Windows.Forms.Button

End Class
