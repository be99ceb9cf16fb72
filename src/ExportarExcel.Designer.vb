<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExportarExcel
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
        Me.TextFechaDesde = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextFechaHasta = New System.Windows.Forms.MaskedTextBox()
        Me.BotonExportar = New System.Windows.Forms.Button()
        Me.SaveFileDialogExcel = New System.Windows.Forms.SaveFileDialog()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label1.Location = New System.Drawing.Point(30, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Facturas desde"
        '
        'TextFechaDesde
        '
        Me.TextFechaDesde.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextFechaDesde.Location = New System.Drawing.Point(144, 24)
        Me.TextFechaDesde.Mask = "00/00/0000"
        Me.TextFechaDesde.Name = "TextFechaDesde"
        Me.TextFechaDesde.Size = New System.Drawing.Size(72, 20)
        Me.TextFechaDesde.TabIndex = 0
        Me.TextFechaDesde.ValidatingType = GetType(Date)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label2.Location = New System.Drawing.Point(30, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "hasta"
        '
        'TextFechaHasta
        '
        Me.TextFechaHasta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextFechaHasta.Location = New System.Drawing.Point(144, 54)
        Me.TextFechaHasta.Mask = "00/00/0000"
        Me.TextFechaHasta.Name = "TextFechaHasta"
        Me.TextFechaHasta.Size = New System.Drawing.Size(72, 20)
        Me.TextFechaHasta.TabIndex = 1
        Me.TextFechaHasta.ValidatingType = GetType(Date)
        '
        'BotonExportar
        '
        Me.BotonExportar.Location = New System.Drawing.Point(84, 97)
        Me.BotonExportar.Name = "BotonExportar"
        Me.BotonExportar.Size = New System.Drawing.Size(116, 27)
        Me.BotonExportar.TabIndex = 2
        Me.BotonExportar.Text = "Exportar"
        Me.BotonExportar.UseVisualStyleBackColor = True
        '
        'SaveFileDialogExcel
        '
        Me.SaveFileDialogExcel.DefaultExt = "csv"
        Me.SaveFileDialogExcel.FileName = "Facturas.csv"
        Me.SaveFileDialogExcel.Filter = "Fichero CSV para Excel (*.csv)|*.csv"
        Me.SaveFileDialogExcel.Title = "Exportar facturas a Excel"
        '
        'ExportarExcel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 143)
        Me.Controls.Add(Me.BotonExportar)
        Me.Controls.Add(Me.TextFechaHasta)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextFechaDesde)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ExportarExcel"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Exportar facturas a Excel"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextFechaDesde As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextFechaHasta As System.Windows.Forms.MaskedTextBox
    Friend WithEvents BotonExportar As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialogExcel As System.Windows.Forms.SaveFileDialog
End Class
