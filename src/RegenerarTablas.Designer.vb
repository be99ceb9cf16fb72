<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RegenerarTablas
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
        Me.CheckTablas = New System.Windows.Forms.CheckedListBox()
        Me.BotonComenzar = New System.Windows.Forms.Button()
        Me.LabelEstado = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'CheckTablas
        '
        Me.CheckTablas.CheckOnClick = True
        Me.CheckTablas.FormattingEnabled = True
        Me.CheckTablas.Location = New System.Drawing.Point(23, 24)
        Me.CheckTablas.Name = "CheckTablas"
        Me.CheckTablas.Size = New System.Drawing.Size(224, 244)
        Me.CheckTablas.TabIndex = 4
        '
        'BotonComenzar
        '
        Me.BotonComenzar.Location = New System.Drawing.Point(83, 300)
        Me.BotonComenzar.Name = "BotonComenzar"
        Me.BotonComenzar.Size = New System.Drawing.Size(104, 32)
        Me.BotonComenzar.TabIndex = 7
        Me.BotonComenzar.Text = "Comenzar"
        Me.BotonComenzar.UseVisualStyleBackColor = True
        '
        'LabelEstado
        '
        Me.LabelEstado.Location = New System.Drawing.Point(23, 275)
        Me.LabelEstado.Name = "LabelEstado"
        Me.LabelEstado.Size = New System.Drawing.Size(224, 17)
        Me.LabelEstado.TabIndex = 8
        '
        'RegenerarTablas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(270, 351)
        Me.Controls.Add(Me.LabelEstado)
        Me.Controls.Add(Me.BotonComenzar)
        Me.Controls.Add(Me.CheckTablas)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RegenerarTablas"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Regenerar tablas"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CheckTablas As System.Windows.Forms.CheckedListBox
    Friend WithEvents BotonComenzar As System.Windows.Forms.Button
    Friend WithEvents LabelEstado As System.Windows.Forms.Label
End Class
