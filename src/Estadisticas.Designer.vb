<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Estadisticas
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
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Estadisticas))
        Me.ChartAnual = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Radio12 = New System.Windows.Forms.RadioButton()
        Me.Radio10 = New System.Windows.Forms.RadioButton()
        Me.RadioAño = New System.Windows.Forms.RadioButton()
        Me.TextAño = New System.Windows.Forms.TextBox()
        Me.BotonRefrescar = New System.Windows.Forms.Button()
        CType(Me.ChartAnual, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ChartAnual
        '
        Me.ChartAnual.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ChartArea3.Name = "ChartArea1"
        Me.ChartAnual.ChartAreas.Add(ChartArea3)
        Legend3.Name = "Legend1"
        Me.ChartAnual.Legends.Add(Legend3)
        Me.ChartAnual.Location = New System.Drawing.Point(21, 70)
        Me.ChartAnual.Name = "ChartAnual"
        Series3.ChartArea = "ChartArea1"
        Series3.Legend = "Legend1"
        Series3.Name = "Ventas"
        Me.ChartAnual.Series.Add(Series3)
        Me.ChartAnual.Size = New System.Drawing.Size(920, 568)
        Me.ChartAnual.TabIndex = 2
        Me.ChartAnual.Text = "Gráfica ventas anual"
        '
        'Radio12
        '
        Me.Radio12.AutoSize = True
        Me.Radio12.Checked = True
        Me.Radio12.Location = New System.Drawing.Point(78, 30)
        Me.Radio12.Name = "Radio12"
        Me.Radio12.Size = New System.Drawing.Size(107, 17)
        Me.Radio12.TabIndex = 3
        Me.Radio12.TabStop = True
        Me.Radio12.Text = "Últimos 12 meses"
        Me.Radio12.UseVisualStyleBackColor = True
        '
        'Radio10
        '
        Me.Radio10.AutoSize = True
        Me.Radio10.Location = New System.Drawing.Point(251, 30)
        Me.Radio10.Name = "Radio10"
        Me.Radio10.Size = New System.Drawing.Size(100, 17)
        Me.Radio10.TabIndex = 4
        Me.Radio10.Text = "Últimos 10 años"
        Me.Radio10.UseVisualStyleBackColor = True
        '
        'RadioAño
        '
        Me.RadioAño.AutoSize = True
        Me.RadioAño.Location = New System.Drawing.Point(417, 30)
        Me.RadioAño.Name = "RadioAño"
        Me.RadioAño.Size = New System.Drawing.Size(110, 17)
        Me.RadioAño.TabIndex = 5
        Me.RadioAño.Text = "Año seleccionado"
        Me.RadioAño.UseVisualStyleBackColor = True
        '
        'TextAño
        '
        Me.TextAño.Location = New System.Drawing.Point(553, 28)
        Me.TextAño.Name = "TextAño"
        Me.TextAño.Size = New System.Drawing.Size(44, 20)
        Me.TextAño.TabIndex = 6
        '
        'BotonRefrescar
        '
        Me.BotonRefrescar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BotonRefrescar.ForeColor = System.Drawing.Color.Transparent
        Me.BotonRefrescar.Image = CType(resources.GetObject("BotonRefrescar.Image"), System.Drawing.Image)
        Me.BotonRefrescar.Location = New System.Drawing.Point(603, 22)
        Me.BotonRefrescar.Name = "BotonRefrescar"
        Me.BotonRefrescar.Size = New System.Drawing.Size(32, 32)
        Me.BotonRefrescar.TabIndex = 115
        Me.BotonRefrescar.Tag = "Refrescar"
        '
        'Estadisticas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(964, 661)
        Me.Controls.Add(Me.BotonRefrescar)
        Me.Controls.Add(Me.TextAño)
        Me.Controls.Add(Me.RadioAño)
        Me.Controls.Add(Me.Radio10)
        Me.Controls.Add(Me.Radio12)
        Me.Controls.Add(Me.ChartAnual)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "Estadisticas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Estadisticas"
        CType(Me.ChartAnual, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ChartAnual As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Radio12 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio10 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioAño As System.Windows.Forms.RadioButton
    Friend WithEvents TextAño As System.Windows.Forms.TextBox
    Friend WithEvents BotonRefrescar As System.Windows.Forms.Button
End Class
