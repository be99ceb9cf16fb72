<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FiltroInformes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FiltroInformes))
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextCodigo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextFechaF = New System.Windows.Forms.MaskedTextBox()
        Me.TextFechaI = New System.Windows.Forms.MaskedTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.BotonImprimir = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label7.Location = New System.Drawing.Point(240, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 13)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "HASTA"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label6.Location = New System.Drawing.Point(128, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 13)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "DESDE"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextCodigo
        '
        Me.TextCodigo.Location = New System.Drawing.Point(128, 48)
        Me.TextCodigo.Name = "TextCodigo"
        Me.TextCodigo.Size = New System.Drawing.Size(80, 20)
        Me.TextCodigo.TabIndex = 18
        Me.TextCodigo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label1.Location = New System.Drawing.Point(24, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Código artículo"
        '
        'TextFechaF
        '
        Me.TextFechaF.Location = New System.Drawing.Point(240, 83)
        Me.TextFechaF.Mask = "00/00/0000"
        Me.TextFechaF.Name = "TextFechaF"
        Me.TextFechaF.Size = New System.Drawing.Size(80, 20)
        Me.TextFechaF.TabIndex = 27
        Me.TextFechaF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextFechaI
        '
        Me.TextFechaI.Location = New System.Drawing.Point(128, 83)
        Me.TextFechaI.Mask = "00/00/0000"
        Me.TextFechaI.Name = "TextFechaI"
        Me.TextFechaI.Size = New System.Drawing.Size(80, 20)
        Me.TextFechaI.TabIndex = 26
        Me.TextFechaI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label3.Location = New System.Drawing.Point(24, 86)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 13)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "Fecha albarán"
        '
        'BotonImprimir
        '
        Me.BotonImprimir.ForeColor = System.Drawing.Color.Black
        Me.BotonImprimir.Image = CType(resources.GetObject("BotonImprimir.Image"), System.Drawing.Image)
        Me.BotonImprimir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BotonImprimir.Location = New System.Drawing.Point(113, 186)
        Me.BotonImprimir.Name = "BotonImprimir"
        Me.BotonImprimir.Size = New System.Drawing.Size(113, 32)
        Me.BotonImprimir.TabIndex = 31
        Me.BotonImprimir.Text = "Imprimir"
        Me.BotonImprimir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FiltroInformes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(353, 241)
        Me.Controls.Add(Me.BotonImprimir)
        Me.Controls.Add(Me.TextFechaF)
        Me.Controls.Add(Me.TextFechaI)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextCodigo)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FiltroInformes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "FiltroInformes"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextFechaF As System.Windows.Forms.MaskedTextBox
    Friend WithEvents TextFechaI As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents BotonImprimir As System.Windows.Forms.Button
End Class
