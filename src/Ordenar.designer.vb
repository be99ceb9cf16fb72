<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ordenar
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents BotonUp As System.Windows.Forms.Button
    Friend WithEvents BotonDown As System.Windows.Forms.Button
    Friend WithEvents DataGridArticulos As System.Windows.Forms.DataGrid
    Friend WithEvents TablaArticulos As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents codigoarticulo As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents articulo As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents orden As System.Windows.Forms.DataGridTextBoxColumn
    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Ordenar))
        Me.DataGridArticulos = New System.Windows.Forms.DataGrid()
        Me.TablaArticulos = New System.Windows.Forms.DataGridTableStyle()
        Me.codigoarticulo = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.articulo = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.orden = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.BotonUp = New System.Windows.Forms.Button()
        Me.BotonDown = New System.Windows.Forms.Button()
        CType(Me.DataGridArticulos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridArticulos
        '
        Me.DataGridArticulos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridArticulos.DataMember = ""
        Me.DataGridArticulos.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridArticulos.Location = New System.Drawing.Point(16, 16)
        Me.DataGridArticulos.Name = "DataGridArticulos"
        Me.DataGridArticulos.ReadOnly = True
        Me.DataGridArticulos.Size = New System.Drawing.Size(472, 496)
        Me.DataGridArticulos.TabIndex = 0
        Me.DataGridArticulos.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.TablaArticulos})
        '
        'TablaArticulos
        '
        Me.TablaArticulos.DataGrid = Me.DataGridArticulos
        Me.TablaArticulos.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.codigoarticulo, Me.articulo, Me.orden})
        Me.TablaArticulos.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.TablaArticulos.MappingName = "TablaArticulos"
        '
        'codigoarticulo
        '
        Me.codigoarticulo.Format = ""
        Me.codigoarticulo.FormatInfo = Nothing
        Me.codigoarticulo.HeaderText = "COD."
        Me.codigoarticulo.MappingName = "codigoarticulo"
        Me.codigoarticulo.Width = 75
        '
        'articulo
        '
        Me.articulo.Format = ""
        Me.articulo.FormatInfo = Nothing
        Me.articulo.HeaderText = "ARTICULO"
        Me.articulo.MappingName = "articulo"
        Me.articulo.Width = 300
        '
        'orden
        '
        Me.orden.Format = ""
        Me.orden.FormatInfo = Nothing
        Me.orden.HeaderText = "ORDEN"
        Me.orden.MappingName = "orden"
        Me.orden.Width = 40
        '
        'BotonUp
        '
        Me.BotonUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BotonUp.Image = CType(resources.GetObject("BotonUp.Image"), System.Drawing.Image)
        Me.BotonUp.Location = New System.Drawing.Point(496, 160)
        Me.BotonUp.Name = "BotonUp"
        Me.BotonUp.Size = New System.Drawing.Size(64, 64)
        Me.BotonUp.TabIndex = 1
        '
        'BotonDown
        '
        Me.BotonDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BotonDown.Image = CType(resources.GetObject("BotonDown.Image"), System.Drawing.Image)
        Me.BotonDown.Location = New System.Drawing.Point(496, 232)
        Me.BotonDown.Name = "BotonDown"
        Me.BotonDown.Size = New System.Drawing.Size(64, 64)
        Me.BotonDown.TabIndex = 2
        '
        'Ordenar
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(576, 532)
        Me.Controls.Add(Me.BotonDown)
        Me.Controls.Add(Me.BotonUp)
        Me.Controls.Add(Me.DataGridArticulos)
        Me.Name = "Ordenar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ordenar"
        CType(Me.DataGridArticulos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
