<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormaPago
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
    Friend WithEvents BotonNuevo As System.Windows.Forms.Button
    Friend WithEvents BotonGrabar As System.Windows.Forms.Button
    Friend WithEvents BotonEliminar As System.Windows.Forms.Button
    Friend WithEvents TablaFormaPago As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents codigopago As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents descripcion As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents MenuGrid As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuGuardar As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAnchoPorDefecto As System.Windows.Forms.MenuItem
    Friend WithEvents TextFormaPago As System.Windows.Forms.TextBox
    Friend WithEvents DataGridFormaPago As System.Windows.Forms.DataGrid
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ComboBanco As System.Windows.Forms.ComboBox
    Friend WithEvents cobrado As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents codigobanco As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents CheckBanco As System.Windows.Forms.CheckBox

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormaPago))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextCodigo = New System.Windows.Forms.TextBox()
        Me.TextFormaPago = New System.Windows.Forms.TextBox()
        Me.DataGridFormaPago = New System.Windows.Forms.DataGrid()
        Me.MenuGrid = New System.Windows.Forms.ContextMenu()
        Me.MenuAnchoPorDefecto = New System.Windows.Forms.MenuItem()
        Me.MenuGuardar = New System.Windows.Forms.MenuItem()
        Me.TablaFormaPago = New System.Windows.Forms.DataGridTableStyle()
        Me.codigopago = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.descripcion = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.cobrado = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.codigobanco = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.BotonEliminar = New System.Windows.Forms.Button()
        Me.BotonGrabar = New System.Windows.Forms.Button()
        Me.BotonNuevo = New System.Windows.Forms.Button()
        Me.ComboBanco = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CheckBanco = New System.Windows.Forms.CheckBox()
        CType(Me.DataGridFormaPago, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label1.Location = New System.Drawing.Point(9, 306)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(133, 19)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Cod."
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label2.Location = New System.Drawing.Point(56, 306)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(135, 19)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Forma de pago"
        '
        'TextCodigo
        '
        Me.TextCodigo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextCodigo.Location = New System.Drawing.Point(9, 335)
        Me.TextCodigo.MaxLength = 3
        Me.TextCodigo.Name = "TextCodigo"
        Me.TextCodigo.Size = New System.Drawing.Size(40, 23)
        Me.TextCodigo.TabIndex = 0
        '
        'TextFormaPago
        '
        Me.TextFormaPago.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextFormaPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextFormaPago.Location = New System.Drawing.Point(56, 335)
        Me.TextFormaPago.MaxLength = 50
        Me.TextFormaPago.Name = "TextFormaPago"
        Me.TextFormaPago.Size = New System.Drawing.Size(280, 23)
        Me.TextFormaPago.TabIndex = 2
        '
        'DataGridFormaPago
        '
        Me.DataGridFormaPago.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridFormaPago.ContextMenu = Me.MenuGrid
        Me.DataGridFormaPago.DataMember = ""
        Me.DataGridFormaPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridFormaPago.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridFormaPago.Location = New System.Drawing.Point(14, 20)
        Me.DataGridFormaPago.Name = "DataGridFormaPago"
        Me.DataGridFormaPago.ReadOnly = True
        Me.DataGridFormaPago.Size = New System.Drawing.Size(529, 276)
        Me.DataGridFormaPago.TabIndex = 21
        Me.DataGridFormaPago.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.TablaFormaPago})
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
        'TablaFormaPago
        '
        Me.TablaFormaPago.DataGrid = Me.DataGridFormaPago
        Me.TablaFormaPago.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.codigopago, Me.descripcion, Me.cobrado, Me.codigobanco})
        Me.TablaFormaPago.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.TablaFormaPago.MappingName = "TablaFormaPago"
        '
        'codigopago
        '
        Me.codigopago.Format = ""
        Me.codigopago.FormatInfo = Nothing
        Me.codigopago.HeaderText = "COD."
        Me.codigopago.MappingName = "codigopago"
        Me.codigopago.Width = 75
        '
        'descripcion
        '
        Me.descripcion.Format = ""
        Me.descripcion.FormatInfo = Nothing
        Me.descripcion.HeaderText = "FORMA DE PAGO"
        Me.descripcion.MappingName = "descripcion"
        Me.descripcion.Width = 75
        '
        'cobrado
        '
        Me.cobrado.Format = ""
        Me.cobrado.FormatInfo = Nothing
        Me.cobrado.HeaderText = "S/N"
        Me.cobrado.MappingName = "cobrado"
        Me.cobrado.Width = 75
        '
        'codigobanco
        '
        Me.codigobanco.Format = ""
        Me.codigobanco.FormatInfo = Nothing
        Me.codigobanco.HeaderText = "BANCO"
        Me.codigobanco.MappingName = "codigobanco"
        Me.codigobanco.Width = 75
        '
        'BotonEliminar
        '
        Me.BotonEliminar.ForeColor = System.Drawing.Color.Transparent
        Me.BotonEliminar.Image = CType(resources.GetObject("BotonEliminar.Image"), System.Drawing.Image)
        Me.BotonEliminar.Location = New System.Drawing.Point(103, 473)
        Me.BotonEliminar.Name = "BotonEliminar"
        Me.BotonEliminar.Size = New System.Drawing.Size(37, 39)
        Me.BotonEliminar.TabIndex = 18
        '
        'BotonGrabar
        '
        Me.BotonGrabar.ForeColor = System.Drawing.Color.Transparent
        Me.BotonGrabar.Image = CType(resources.GetObject("BotonGrabar.Image"), System.Drawing.Image)
        Me.BotonGrabar.Location = New System.Drawing.Point(56, 473)
        Me.BotonGrabar.Name = "BotonGrabar"
        Me.BotonGrabar.Size = New System.Drawing.Size(37, 39)
        Me.BotonGrabar.TabIndex = 16
        '
        'BotonNuevo
        '
        Me.BotonNuevo.ForeColor = System.Drawing.Color.Transparent
        Me.BotonNuevo.Image = CType(resources.GetObject("BotonNuevo.Image"), System.Drawing.Image)
        Me.BotonNuevo.Location = New System.Drawing.Point(9, 473)
        Me.BotonNuevo.Name = "BotonNuevo"
        Me.BotonNuevo.Size = New System.Drawing.Size(38, 39)
        Me.BotonNuevo.TabIndex = 17
        '
        'ComboBanco
        '
        Me.ComboBanco.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBanco.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBanco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBanco.Location = New System.Drawing.Point(392, 335)
        Me.ComboBanco.Name = "ComboBanco"
        Me.ComboBanco.Size = New System.Drawing.Size(151, 25)
        Me.ComboBanco.TabIndex = 23
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label5.Location = New System.Drawing.Point(392, 404)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 19)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Banco"
        '
        'CheckBanco
        '
        Me.CheckBanco.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBanco.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBanco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBanco.Location = New System.Drawing.Point(263, 338)
        Me.CheckBanco.Name = "CheckBanco"
        Me.CheckBanco.Size = New System.Drawing.Size(18, 19)
        Me.CheckBanco.TabIndex = 24
        '
        'FormaPago
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 16)
        Me.ClientSize = New System.Drawing.Size(554, 521)
        Me.Controls.Add(Me.CheckBanco)
        Me.Controls.Add(Me.ComboBanco)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.DataGridFormaPago)
        Me.Controls.Add(Me.TextFormaPago)
        Me.Controls.Add(Me.TextCodigo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BotonNuevo)
        Me.Controls.Add(Me.BotonEliminar)
        Me.Controls.Add(Me.BotonGrabar)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.Desktop
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormaPago"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FormaPago"
        CType(Me.DataGridFormaPago, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
