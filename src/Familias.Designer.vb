<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Familias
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
    Friend WithEvents TextFamilia As System.Windows.Forms.TextBox
    Friend WithEvents BotonNuevo As System.Windows.Forms.Button
    Friend WithEvents BotonGrabar As System.Windows.Forms.Button
    Friend WithEvents BotonEliminar As System.Windows.Forms.Button
    Friend WithEvents TablaFamilias As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents codigofamilia As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents familia As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents MenuGrid As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuGuardar As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAnchoPorDefecto As System.Windows.Forms.MenuItem
    Friend WithEvents DataGridFamilias As System.Windows.Forms.DataGrid

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextCodigo = New System.Windows.Forms.TextBox()
        Me.TextFamilia = New System.Windows.Forms.TextBox()
        Me.BotonNuevo = New System.Windows.Forms.Button()
        Me.BotonGrabar = New System.Windows.Forms.Button()
        Me.BotonEliminar = New System.Windows.Forms.Button()
        Me.DataGridFamilias = New System.Windows.Forms.DataGrid()
        Me.MenuGrid = New System.Windows.Forms.ContextMenu()
        Me.MenuAnchoPorDefecto = New System.Windows.Forms.MenuItem()
        Me.MenuGuardar = New System.Windows.Forms.MenuItem()
        Me.TablaFamilias = New System.Windows.Forms.DataGridTableStyle()
        Me.codigofamilia = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.familia = New System.Windows.Forms.DataGridTextBoxColumn()
        CType(Me.DataGridFamilias, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Label2.Size = New System.Drawing.Size(300, 19)
        Me.Label2.Text = "Familia"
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
        'TextFamilia
        '
        Me.TextFamilia.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextFamilia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextFamilia.Location = New System.Drawing.Point(74, 329)
        Me.TextFamilia.MaxLength = 50
        Me.TextFamilia.Name = "TextFamilia"
        Me.TextFamilia.Size = New System.Drawing.Size(300, 23)
        Me.TextFamilia.TabIndex = 1
        '
        'DataGridFamilias
        '
        Me.DataGridFamilias.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridFamilias.ContextMenu = Me.MenuGrid
        Me.DataGridFamilias.DataMember = ""
        Me.DataGridFamilias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridFamilias.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridFamilias.Location = New System.Drawing.Point(14, 20)
        Me.DataGridFamilias.Name = "DataGridFamilias"
        Me.DataGridFamilias.ReadOnly = True
        Me.DataGridFamilias.Size = New System.Drawing.Size(529, 276)
        Me.DataGridFamilias.TabIndex = 21
        Me.DataGridFamilias.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.TablaFamilias})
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
        'TablaFamilias
        '
        Me.TablaFamilias.DataGrid = Me.DataGridFamilias
        Me.TablaFamilias.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.codigofamilia, Me.familia})
        Me.TablaFamilias.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.TablaFamilias.MappingName = "TablaFamilias"
        '
        'codigofamilia
        '
        Me.codigofamilia.Format = ""
        Me.codigofamilia.FormatInfo = Nothing
        Me.codigofamilia.HeaderText = "COD."
        Me.codigofamilia.MappingName = "codigofamilia"
        Me.codigofamilia.Width = 75
        '
        'familia
        '
        Me.familia.Format = ""
        Me.familia.FormatInfo = Nothing
        Me.familia.HeaderText = "FAMILIA"
        Me.familia.MappingName = "familia"
        Me.familia.Width = 75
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
        'Familias
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 16)
        Me.ClientSize = New System.Drawing.Size(554, 425)
        Me.Controls.Add(Me.DataGridFamilias)
        Me.Controls.Add(Me.TextCodigo)
        Me.Controls.Add(Me.TextFamilia)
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
        Me.Name = "Familias"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Familias"
        CType(Me.DataGridFamilias, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
