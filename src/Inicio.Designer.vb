<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Inicio
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents BotonCrearBaseDatos As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.BotonCrearBaseDatos = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'BotonCrearBaseDatos
        '
        Me.BotonCrearBaseDatos.Location = New System.Drawing.Point(77, 46)
        Me.BotonCrearBaseDatos.Name = "BotonCrearBaseDatos"
        Me.BotonCrearBaseDatos.Size = New System.Drawing.Size(201, 37)
        Me.BotonCrearBaseDatos.TabIndex = 0
        Me.BotonCrearBaseDatos.Text = "Crear base de datos"
        '
        'Inicio
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(373, 146)
        Me.Controls.Add(Me.BotonCrearBaseDatos)
        Me.Name = "Inicio"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Inicio"
        Me.ResumeLayout(False)

    End Sub

End Class
