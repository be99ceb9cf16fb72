<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FechasSergas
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextFechaCece = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextFechaCeor = New System.Windows.Forms.MaskedTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextFechaRere = New System.Windows.Forms.MaskedTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextFechaReor = New System.Windows.Forms.MaskedTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextFechaReinde = New System.Windows.Forms.MaskedTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextFechaReinor = New System.Windows.Forms.MaskedTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextFechaDeclaracion = New System.Windows.Forms.MaskedTextBox()
        Me.BotonGrabar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label1.Location = New System.Drawing.Point(20, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 13)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "FECHA CESION REPR."
        '
        'TextFechaCece
        '
        Me.TextFechaCece.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextFechaCece.Location = New System.Drawing.Point(190, 20)
        Me.TextFechaCece.Mask = "00/00/0000"
        Me.TextFechaCece.Name = "TextFechaCece"
        Me.TextFechaCece.Size = New System.Drawing.Size(75, 20)
        Me.TextFechaCece.TabIndex = 0
        Me.TextFechaCece.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextFechaCece.ValidatingType = GetType(Date)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label2.Location = New System.Drawing.Point(20, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(160, 13)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "FECHA CESION ORTOP."
        '
        'TextFechaCeor
        '
        Me.TextFechaCeor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextFechaCeor.Location = New System.Drawing.Point(190, 50)
        Me.TextFechaCeor.Mask = "00/00/0000"
        Me.TextFechaCeor.Name = "TextFechaCeor"
        Me.TextFechaCeor.Size = New System.Drawing.Size(75, 20)
        Me.TextFechaCeor.TabIndex = 1
        Me.TextFechaCeor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextFechaCeor.ValidatingType = GetType(Date)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label3.Location = New System.Drawing.Point(20, 83)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(160, 13)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "FECHA REPRESENTACION REP."
        '
        'TextFechaRere
        '
        Me.TextFechaRere.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextFechaRere.Location = New System.Drawing.Point(190, 80)
        Me.TextFechaRere.Mask = "00/00/0000"
        Me.TextFechaRere.Name = "TextFechaRere"
        Me.TextFechaRere.Size = New System.Drawing.Size(75, 20)
        Me.TextFechaRere.TabIndex = 2
        Me.TextFechaRere.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextFechaRere.ValidatingType = GetType(Date)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label4.Location = New System.Drawing.Point(20, 113)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(160, 13)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "FECHA REPRE. ORTOP."
        '
        'TextFechaReor
        '
        Me.TextFechaReor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextFechaReor.Location = New System.Drawing.Point(190, 110)
        Me.TextFechaReor.Mask = "00/00/0000"
        Me.TextFechaReor.Name = "TextFechaReor"
        Me.TextFechaReor.Size = New System.Drawing.Size(75, 20)
        Me.TextFechaReor.TabIndex = 3
        Me.TextFechaReor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextFechaReor.ValidatingType = GetType(Date)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label5.Location = New System.Drawing.Point(20, 143)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(160, 13)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "FECHA DEVOLUCION"
        '
        'TextFechaReinde
        '
        Me.TextFechaReinde.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextFechaReinde.Location = New System.Drawing.Point(190, 140)
        Me.TextFechaReinde.Mask = "00/00/0000"
        Me.TextFechaReinde.Name = "TextFechaReinde"
        Me.TextFechaReinde.Size = New System.Drawing.Size(75, 20)
        Me.TextFechaReinde.TabIndex = 4
        Me.TextFechaReinde.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextFechaReinde.ValidatingType = GetType(Date)
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label6.Location = New System.Drawing.Point(20, 173)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(160, 13)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "FECHA REINT. ORTOP."
        '
        'TextFechaReinor
        '
        Me.TextFechaReinor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextFechaReinor.Location = New System.Drawing.Point(190, 170)
        Me.TextFechaReinor.Mask = "00/00/0000"
        Me.TextFechaReinor.Name = "TextFechaReinor"
        Me.TextFechaReinor.Size = New System.Drawing.Size(75, 20)
        Me.TextFechaReinor.TabIndex = 5
        Me.TextFechaReinor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextFechaReinor.ValidatingType = GetType(Date)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label7.Location = New System.Drawing.Point(20, 203)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(160, 13)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "F_DECL."
        '
        'TextFechaDeclaracion
        '
        Me.TextFechaDeclaracion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextFechaDeclaracion.Location = New System.Drawing.Point(190, 200)
        Me.TextFechaDeclaracion.Mask = "00/00/0000"
        Me.TextFechaDeclaracion.Name = "TextFechaDeclaracion"
        Me.TextFechaDeclaracion.Size = New System.Drawing.Size(75, 20)
        Me.TextFechaDeclaracion.TabIndex = 6
        Me.TextFechaDeclaracion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextFechaDeclaracion.ValidatingType = GetType(Date)
        '
        'BotonGrabar
        '
        Me.BotonGrabar.Location = New System.Drawing.Point(100, 235)
        Me.BotonGrabar.Name = "BotonGrabar"
        Me.BotonGrabar.Size = New System.Drawing.Size(116, 27)
        Me.BotonGrabar.TabIndex = 7
        Me.BotonGrabar.Text = "Grabar"
        Me.BotonGrabar.UseVisualStyleBackColor = True
        '
        'FechasSergas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(300, 280)
        Me.Controls.Add(Me.BotonGrabar)
        Me.Controls.Add(Me.TextFechaDeclaracion)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TextFechaReinor)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextFechaReinde)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextFechaReor)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextFechaRere)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextFechaCeor)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextFechaCece)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FechasSergas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fechas de los documentos del Sergas"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextFechaCece As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextFechaCeor As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextFechaRere As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextFechaReor As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextFechaReinde As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextFechaReinor As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextFechaDeclaracion As System.Windows.Forms.MaskedTextBox
    Friend WithEvents BotonGrabar As System.Windows.Forms.Button
End Class
