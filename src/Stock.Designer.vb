<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Stock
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

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextCodigo As System.Windows.Forms.TextBox
    Friend WithEvents TextArticulo As System.Windows.Forms.TextBox
    Friend WithEvents TextStockActual As System.Windows.Forms.TextBox
    Friend WithEvents TextUnidades As System.Windows.Forms.TextBox
    Friend WithEvents BotonGrabar As System.Windows.Forms.Button
    Friend WithEvents DataGridStock As System.Windows.Forms.DataGrid
    Friend WithEvents TablaStock As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents codigoarticulo As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents articulo As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents stockactual As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents MenuGrid As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuAnchoPorDefecto As System.Windows.Forms.MenuItem
    Friend WithEvents MenuGuardar As System.Windows.Forms.MenuItem

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextCodigo = New System.Windows.Forms.TextBox()
        Me.TextArticulo = New System.Windows.Forms.TextBox()
        Me.TextStockActual = New System.Windows.Forms.TextBox()
        Me.TextUnidades = New System.Windows.Forms.TextBox()
        Me.DataGridStock = New System.Windows.Forms.DataGrid()
        Me.MenuGrid = New System.Windows.Forms.ContextMenu()
        Me.MenuAnchoPorDefecto = New System.Windows.Forms.MenuItem()
        Me.MenuGuardar = New System.Windows.Forms.MenuItem()
        Me.TablaStock = New System.Windows.Forms.DataGridTableStyle()
        Me.codigoarticulo = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.articulo = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.stockactual = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.BotonGrabar = New System.Windows.Forms.Button()
        CType(Me.DataGridStock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label1.Location = New System.Drawing.Point(9, 306)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 19)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Código"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label2.Location = New System.Drawing.Point(116, 306)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(135, 19)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Artículo"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label3.Location = New System.Drawing.Point(9, 366)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 19)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Stock actual"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label4.Location = New System.Drawing.Point(116, 366)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(135, 19)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Unidades contadas"
        '
        'TextCodigo
        '
        Me.TextCodigo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextCodigo.Location = New System.Drawing.Point(9, 330)
        Me.TextCodigo.MaxLength = 25
        Me.TextCodigo.Name = "TextCodigo"
        Me.TextCodigo.Size = New System.Drawing.Size(100, 23)
        Me.TextCodigo.TabIndex = 0
        '
        'TextArticulo
        '
        Me.TextArticulo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextArticulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextArticulo.Location = New System.Drawing.Point(116, 330)
        Me.TextArticulo.Name = "TextArticulo"
        Me.TextArticulo.ReadOnly = True
        Me.TextArticulo.Size = New System.Drawing.Size(427, 23)
        Me.TextArticulo.TabIndex = 5
        Me.TextArticulo.TabStop = False
        '
        'TextStockActual
        '
        Me.TextStockActual.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextStockActual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextStockActual.Location = New System.Drawing.Point(9, 390)
        Me.TextStockActual.Name = "TextStockActual"
        Me.TextStockActual.ReadOnly = True
        Me.TextStockActual.Size = New System.Drawing.Size(100, 23)
        Me.TextStockActual.TabIndex = 6
        Me.TextStockActual.TabStop = False
        Me.TextStockActual.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextUnidades
        '
        Me.TextUnidades.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextUnidades.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextUnidades.Location = New System.Drawing.Point(116, 390)
        Me.TextUnidades.MaxLength = 12
        Me.TextUnidades.Name = "TextUnidades"
        Me.TextUnidades.Size = New System.Drawing.Size(100, 23)
        Me.TextUnidades.TabIndex = 1
        Me.TextUnidades.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DataGridStock
        '
        Me.DataGridStock.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridStock.ContextMenu = Me.MenuGrid
        Me.DataGridStock.DataMember = ""
        Me.DataGridStock.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridStock.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridStock.Location = New System.Drawing.Point(14, 20)
        Me.DataGridStock.Name = "DataGridStock"
        Me.DataGridStock.ReadOnly = True
        Me.DataGridStock.Size = New System.Drawing.Size(529, 276)
        Me.DataGridStock.TabIndex = 21
        Me.DataGridStock.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.TablaStock})
        '
        'MenuGrid
        '
        Me.MenuGrid.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuAnchoPorDefecto, Me.MenuGuardar})
        '
        'MenuAnchoPorDefecto
        '
        Me.MenuAnchoPorDefecto.Index = 0
        Me.MenuAnchoPorDefecto.Text = "Ancho por defecto"
        '
        'MenuGuardar
        '
        Me.MenuGuardar.Index = 1
        Me.MenuGuardar.Text = "Guardar anchos"
        '
        'TablaStock
        '
        Me.TablaStock.DataGrid = Me.DataGridStock
        Me.TablaStock.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.codigoarticulo, Me.articulo, Me.stockactual})
        Me.TablaStock.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.TablaStock.MappingName = "TablaStock"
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
        Me.articulo.Width = 200
        '
        'stockactual
        '
        Me.stockactual.Format = ""
        Me.stockactual.FormatInfo = Nothing
        Me.stockactual.HeaderText = "STOCK"
        Me.stockactual.MappingName = "stockactual"
        Me.stockactual.Width = 75
        '
        'BotonGrabar
        '
        Me.BotonGrabar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BotonGrabar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BotonGrabar.Location = New System.Drawing.Point(233, 388)
        Me.BotonGrabar.Name = "BotonGrabar"
        Me.BotonGrabar.Size = New System.Drawing.Size(90, 27)
        Me.BotonGrabar.TabIndex = 2
        Me.BotonGrabar.Text = "Grabar"
        Me.BotonGrabar.UseVisualStyleBackColor = True
        '
        'Stock
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 16)
        Me.ClientSize = New System.Drawing.Size(554, 430)
        Me.Controls.Add(Me.BotonGrabar)
        Me.Controls.Add(Me.DataGridStock)
        Me.Controls.Add(Me.TextUnidades)
        Me.Controls.Add(Me.TextStockActual)
        Me.Controls.Add(Me.TextArticulo)
        Me.Controls.Add(Me.TextCodigo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.Desktop
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Stock"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Introducir stock"
        CType(Me.DataGridStock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
