<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Bancos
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
    Friend WithEvents TextCodigo As System.Windows.Forms.TextBox
    Friend WithEvents TextBanco As System.Windows.Forms.TextBox
    Friend WithEvents TextCuenta As System.Windows.Forms.TextBox
    Friend WithEvents BotonNuevo As System.Windows.Forms.Button
    Friend WithEvents BotonGrabar As System.Windows.Forms.Button
    Friend WithEvents BotonEliminar As System.Windows.Forms.Button
    Friend WithEvents TablaBancos As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents codigobanco As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents banco As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents cuenta As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents MenuGrid As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuGuardar As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAnchoPorDefecto As System.Windows.Forms.MenuItem
    Friend WithEvents DataGridBancos As System.Windows.Forms.DataGrid

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextCodigo = New System.Windows.Forms.TextBox()
        Me.TextBanco = New System.Windows.Forms.TextBox()
        Me.TextCuenta = New System.Windows.Forms.TextBox()
        Me.BotonNuevo = New System.Windows.Forms.Button()
        Me.BotonGrabar = New System.Windows.Forms.Button()
        Me.BotonEliminar = New System.Windows.Forms.Button()
        Me.DataGridBancos = New System.Windows.Forms.DataGrid()
        Me.MenuGrid = New System.Windows.Forms.ContextMenu()
        Me.MenuAnchoPorDefecto = New System.Windows.Forms.MenuItem()
        Me.MenuGuardar = New System.Windows.Forms.MenuItem()
        Me.TablaBancos = New System.Windows.Forms.DataGridTableStyle()
        Me.codigobanco = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.banco = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.cuenta = New System.Windows.Forms.DataGridTextBoxColumn()
        CType(Me.DataGridBancos, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Label1.Text = "Cod."
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label2.Location = New System.Drawing.Point(74, 306)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(220, 19)
        Me.Label2.Text = "Banco"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label3.Location = New System.Drawing.Point(304, 306)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(235, 19)
        Me.Label3.Text = "Cuenta"
        '
        'TextCodigo
        '
        Me.TextCodigo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextCodigo.Location = New System.Drawing.Point(14, 329)
        Me.TextCodigo.MaxLength = 4
        Me.TextCodigo.Name = "TextCodigo"
        Me.TextCodigo.Size = New System.Drawing.Size(50, 23)
        Me.TextCodigo.TabIndex = 0
        '
        'TextBanco
        '
        Me.TextBanco.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBanco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBanco.Location = New System.Drawing.Point(74, 329)
        Me.TextBanco.MaxLength = 50
        Me.TextBanco.Name = "TextBanco"
        Me.TextBanco.Size = New System.Drawing.Size(220, 23)
        Me.TextBanco.TabIndex = 1
        '
        'TextCuenta
        '
        Me.TextCuenta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextCuenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextCuenta.Location = New System.Drawing.Point(304, 329)
        Me.TextCuenta.MaxLength = 25
        Me.TextCuenta.Name = "TextCuenta"
        Me.TextCuenta.Size = New System.Drawing.Size(235, 23)
        Me.TextCuenta.TabIndex = 2
        '
        'DataGridBancos
        '
        Me.DataGridBancos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridBancos.ContextMenu = Me.MenuGrid
        Me.DataGridBancos.DataMember = ""
        Me.DataGridBancos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridBancos.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridBancos.Location = New System.Drawing.Point(14, 20)
        Me.DataGridBancos.Name = "DataGridBancos"
        Me.DataGridBancos.ReadOnly = True
        Me.DataGridBancos.Size = New System.Drawing.Size(529, 276)
        Me.DataGridBancos.TabIndex = 21
        Me.DataGridBancos.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.TablaBancos})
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
        'TablaBancos
        '
        Me.TablaBancos.DataGrid = Me.DataGridBancos
        Me.TablaBancos.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.codigobanco, Me.banco, Me.cuenta})
        Me.TablaBancos.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.TablaBancos.MappingName = "TablaBancos"
        '
        'codigobanco
        '
        Me.codigobanco.Format = ""
        Me.codigobanco.FormatInfo = Nothing
        Me.codigobanco.HeaderText = "COD."
        Me.codigobanco.MappingName = "codigobanco"
        Me.codigobanco.Width = 75
        '
        'banco
        '
        Me.banco.Format = ""
        Me.banco.FormatInfo = Nothing
        Me.banco.HeaderText = "BANCO"
        Me.banco.MappingName = "banco"
        Me.banco.Width = 75
        '
        'cuenta
        '
        Me.cuenta.Format = ""
        Me.cuenta.FormatInfo = Nothing
        Me.cuenta.HeaderText = "CUENTA"
        Me.cuenta.MappingName = "cuenta"
        Me.cuenta.Width = 75
        '
        'BotonNuevo
        '
        Me.BotonNuevo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BotonNuevo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BotonNuevo.Location = New System.Drawing.Point(14, 370)
        Me.BotonNuevo.Name = "BotonNuevo"
        Me.BotonNuevo.Size = New System.Drawing.Size(75, 30)
        Me.BotonNuevo.TabIndex = 3
        Me.BotonNuevo.Text = "Nuevo"
        '
        'BotonGrabar
        '
        Me.BotonGrabar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BotonGrabar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BotonGrabar.Location = New System.Drawing.Point(99, 370)
        Me.BotonGrabar.Name = "BotonGrabar"
        Me.BotonGrabar.Size = New System.Drawing.Size(75, 30)
        Me.BotonGrabar.TabIndex = 4
        Me.BotonGrabar.Text = "Grabar"
        '
        'BotonEliminar
        '
        Me.BotonEliminar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BotonEliminar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BotonEliminar.Location = New System.Drawing.Point(184, 370)
        Me.BotonEliminar.Name = "BotonEliminar"
        Me.BotonEliminar.Size = New System.Drawing.Size(75, 30)
        Me.BotonEliminar.TabIndex = 5
        Me.BotonEliminar.Text = "Eliminar"
        '
        'Bancos
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 16)
        Me.ClientSize = New System.Drawing.Size(554, 425)
        Me.Controls.Add(Me.DataGridBancos)
        Me.Controls.Add(Me.TextCodigo)
        Me.Controls.Add(Me.TextBanco)
        Me.Controls.Add(Me.TextCuenta)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.BotonNuevo)
        Me.Controls.Add(Me.BotonGrabar)
        Me.Controls.Add(Me.BotonEliminar)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.Desktop
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Bancos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bancos"
        CType(Me.DataGridBancos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
