<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FicherosGenerados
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
        Me.DataGridFechas = New System.Windows.Forms.DataGrid()
        Me.TablaFechas = New System.Windows.Forms.DataGridTableStyle()
        Me.fechaenvio = New System.Windows.Forms.DataGridTextBoxColumn()
        CType(Me.DataGridFechas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridFechas
        '
        Me.DataGridFechas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridFechas.ColumnHeadersVisible = False
        Me.DataGridFechas.DataMember = ""
        Me.DataGridFechas.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridFechas.Location = New System.Drawing.Point(22, 22)
        Me.DataGridFechas.Name = "DataGridFechas"
        Me.DataGridFechas.PreferredColumnWidth = 350
        Me.DataGridFechas.ReadOnly = True
        Me.DataGridFechas.Size = New System.Drawing.Size(172, 361)
        Me.DataGridFechas.TabIndex = 24
        Me.DataGridFechas.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.TablaFechas})
        '
        'TablaFechas
        '
        Me.TablaFechas.DataGrid = Me.DataGridFechas
        Me.TablaFechas.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.fechaenvio})
        Me.TablaFechas.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.TablaFechas.MappingName = "TablaFechas"
        '
        'fechaenvio
        '
        Me.fechaenvio.Format = ""
        Me.fechaenvio.FormatInfo = Nothing
        Me.fechaenvio.HeaderText = "FECHA GENERACION"
        Me.fechaenvio.MappingName = "fechaenvio"
        '
        'FicherosGenerados
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(217, 405)
        Me.Controls.Add(Me.DataGridFechas)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FicherosGenerados"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FicherosGenerados"
        CType(Me.DataGridFechas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridFechas As System.Windows.Forms.DataGrid
    Friend WithEvents TablaFechas As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents fechaenvio As System.Windows.Forms.DataGridTextBoxColumn
End Class
