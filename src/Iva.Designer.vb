<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Iva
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
    Friend WithEvents TextCodigo As System.Windows.Forms.TextBox
    Friend WithEvents TextDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents BotonNuevo As System.Windows.Forms.Button
    Friend WithEvents BotonGrabar As System.Windows.Forms.Button
    Friend WithEvents BotonEliminar As System.Windows.Forms.Button
    Friend WithEvents TablaIva As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents codigoiva As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents descripcion As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents MenuGrid As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuGuardar As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAnchoPorDefecto As System.Windows.Forms.MenuItem
    Friend WithEvents DataGridIva As System.Windows.Forms.DataGrid

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextCodigo = New System.Windows.Forms.TextBox()
        Me.TextDescripcion = New System.Windows.Forms.TextBox()
        Me.BotonNuevo = New System.Windows.Forms.Button()
        Me.BotonGrabar = New System.Windows.Forms.Button()
        Me.BotonEliminar = New System.Windows.Forms.Button()
        Me.DataGridIva = New System.Windows.Forms.DataGrid()
        Me.MenuGrid = New System.Windows.Forms.ContextMenu()
        Me.MenuAnchoPorDefecto = New System.Windows.Forms.MenuItem()
        Me.MenuGuardar = New System.Windows.Forms.MenuItem()
        Me.TablaIva = New System.Windows.Forms.DataGridTableStyle()
        Me.codigoiva = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.descripcion = New System.Windows.Forms.DataGridTextBoxColumn()
        CType(Me.DataGridIva, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label1.Location = New System.Drawing.Point(14, 306)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 19)
        Me.Label1.Text = "Iva %"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label2.Location = New System.Drawing.Point(74, 306)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(300, 19)
        Me.Label2.Text = "Descripción"
        '
        'TextCodigo
        '
        Me.TextCodigo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextCodigo.Location = New System.Drawing.Point(14, 329)
        Me.TextCodigo.MaxLength = 3
        Me.TextCodigo.Name = "TextCodigo"
        Me.TextCodigo.Size = New System.Drawing.Size(50, 23)
        Me.TextCodigo.TabIndex = 0
        '
        'TextDescripcion
        '
        Me.TextDescripcion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextDescripcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextDescripcion.Location = New System.Drawing.Point(74, 329)
        Me.TextDescripcion.MaxLength = 50
        Me.TextDescripcion.Name = "TextDescripcion"
        Me.TextDescripcion.Size = New System.Drawing.Size(300, 23)
        Me.TextDescripcion.TabIndex = 1
        '
        'DataGridIva
        '
        Me.DataGridIva.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridIva.ContextMenu = Me.MenuGrid
        Me.DataGridIva.DataMember = ""
        Me.DataGridIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridIva.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridIva.Location = New System.Drawing.Point(14, 20)
        Me.DataGridIva.Name = "DataGridIva"
        Me.DataGridIva.ReadOnly = True
        Me.DataGridIva.Size = New System.Drawing.Size(529, 276)
        Me.DataGridIva.TabIndex = 21
        Me.DataGridIva.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.TablaIva})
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
        'TablaIva
        '
        Me.TablaIva.DataGrid = Me.DataGridIva
        Me.TablaIva.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.codigoiva, Me.descripcion})
        Me.TablaIva.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.TablaIva.MappingName = "TablaIva"
        '
        'codigoiva
        '
        Me.codigoiva.Format = ""
        Me.codigoiva.FormatInfo = Nothing
        Me.codigoiva.HeaderText = "IVA %"
        Me.codigoiva.MappingName = "codigoiva"
        Me.codigoiva.Width = 75
        '
        'descripcion
        '
        Me.descripcion.Format = ""
        Me.descripcion.FormatInfo = Nothing
        Me.descripcion.HeaderText = "DESCRIPCION"
        Me.descripcion.MappingName = "descripcion"
        Me.descripcion.Width = 75
        '
        'BotonNuevo
        '
        Me.BotonNuevo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BotonNuevo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BotonNuevo.Location = New System.Drawing.Point(14, 370)
        Me.BotonNuevo.Name = "BotonNuevo"
        Me.BotonNuevo.Size = New System.Drawing.Size(75, 30)
        Me.BotonNuevo.TabIndex = 2
        Me.BotonNuevo.Text = "Nuevo"
        '
        'BotonGrabar
        '
        Me.BotonGrabar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BotonGrabar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BotonGrabar.Location = New System.Drawing.Point(99, 370)
        Me.BotonGrabar.Name = "BotonGrabar"
        Me.BotonGrabar.Size = New System.Drawing.Size(75, 30)
        Me.BotonGrabar.TabIndex = 3
        Me.BotonGrabar.Text = "Grabar"
        '
        'BotonEliminar
        '
        Me.BotonEliminar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BotonEliminar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BotonEliminar.Location = New System.Drawing.Point(184, 370)
        Me.BotonEliminar.Name = "BotonEliminar"
        Me.BotonEliminar.Size = New System.Drawing.Size(75, 30)
        Me.BotonEliminar.TabIndex = 4
        Me.BotonEliminar.Text = "Eliminar"
        '
        'Iva
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 16)
        Me.ClientSize = New System.Drawing.Size(554, 425)
        Me.Controls.Add(Me.DataGridIva)
        Me.Controls.Add(Me.TextCodigo)
        Me.Controls.Add(Me.TextDescripcion)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BotonNuevo)
        Me.Controls.Add(Me.BotonGrabar)
        Me.Controls.Add(Me.BotonEliminar)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.Desktop
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Iva"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Iva"
        CType(Me.DataGridIva, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
