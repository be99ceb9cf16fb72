<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogListadoFacturas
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
        Me.BotonContado = New System.Windows.Forms.Button()
        Me.BotonNominativo = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'BotonTodo
        '
        Me.BotonTodo.Location = New System.Drawing.Point(23, 191)
        Me.BotonTodo.Name = "BotonTodo"
        Me.BotonTodo.Size = New System.Drawing.Size(114, 64)
        Me.BotonTodo.TabIndex = 8
        Me.BotonTodo.Text = "Todo"
        Me.BotonTodo.UseVisualStyleBackColor = True
        '
        'BotonContado
        '
        Me.BotonContado.Location = New System.Drawing.Point(23, 107)
        Me.BotonContado.Name = "BotonContado"
        Me.BotonContado.Size = New System.Drawing.Size(114, 64)
        Me.BotonContado.TabIndex = 7
        Me.BotonContado.Text = "Contado"
        Me.BotonContado.UseVisualStyleBackColor = True
        '
        'BotonNominativo
        '
        Me.BotonNominativo.Location = New System.Drawing.Point(23, 23)
        Me.BotonNominativo.Name = "BotonNominativo"
        Me.BotonNominativo.Size = New System.Drawing.Size(114, 64)
        Me.BotonNominativo.TabIndex = 6
        Me.BotonNominativo.Text = "Nominativo"
        Me.BotonNominativo.UseVisualStyleBackColor = True
        '
        'DialogListadoFacturas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(163, 285)
        Me.Controls.Add(Me.BotonTodo)
        Me.Controls.Add(Me.BotonContado)
        Me.Controls.Add(Me.BotonNominativo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogListadoFacturas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Filtro"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BotonTodo As System.Windows.Forms.Button
    Friend WithEvents BotonContado As System.Windows.Forms.Button
    Friend WithEvents BotonNominativo As System.Windows.Forms.Button

End Class
