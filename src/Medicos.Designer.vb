<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Medicos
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
    Friend WithEvents TextMedico As System.Windows.Forms.TextBox
    Friend WithEvents TextCentro As System.Windows.Forms.TextBox
    Friend WithEvents TextColegiado As System.Windows.Forms.TextBox
    Friend WithEvents BotonNuevo As System.Windows.Forms.Button
    Friend WithEvents BotonGrabar As System.Windows.Forms.Button
    Friend WithEvents BotonEliminar As System.Windows.Forms.Button
    Friend WithEvents TablaMedicos As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents codigomedico As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents medico As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents centro As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents ncolegiado As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents MenuGrid As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuGuardar As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAnchoPorDefecto As System.Windows.Forms.MenuItem
    Friend WithEvents DataGridMedicos As System.Windows.Forms.DataGrid

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextCodigo = New System.Windows.Forms.TextBox()
        Me.TextMedico = New System.Windows.Forms.TextBox()
        Me.TextCentro = New System.Windows.Forms.TextBox()
        Me.TextColegiado = New System.Windows.Forms.TextBox()
        Me.BotonNuevo = New System.Windows.Forms.Button()
        Me.BotonGrabar = New System.Windows.Forms.Button()
        Me.BotonEliminar = New System.Windows.Forms.Button()
        Me.DataGridMedicos = New System.Windows.Forms.DataGrid()
        Me.MenuGrid = New System.Windows.Forms.ContextMenu()
        Me.MenuAnchoPorDefecto = New System.Windows.Forms.MenuItem()
        Me.MenuGuardar = New System.Windows.Forms.MenuItem()
        Me.TablaMedicos = New System.Windows.Forms.DataGridTableStyle()
        Me.codigomedico = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.medico = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.centro = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.ncolegiado = New System.Windows.Forms.DataGridTextBoxColumn()
        CType(Me.DataGridMedicos, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Label2.Size = New System.Drawing.Size(180, 19)
        Me.Label2.Text = "Médico"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label3.Location = New System.Drawing.Point(264, 306)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(170, 19)
        Me.Label3.Text = "Centro"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label4.Location = New System.Drawing.Point(444, 306)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(95, 19)
        Me.Label4.Text = "Nº colegiado"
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
        'TextMedico
        '
        Me.TextMedico.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextMedico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextMedico.Location = New System.Drawing.Point(74, 329)
        Me.TextMedico.MaxLength = 100
        Me.TextMedico.Name = "TextMedico"
        Me.TextMedico.Size = New System.Drawing.Size(180, 23)
        Me.TextMedico.TabIndex = 1
        '
        'TextCentro
        '
        Me.TextCentro.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextCentro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextCentro.Location = New System.Drawing.Point(264, 329)
        Me.TextCentro.MaxLength = 100
        Me.TextCentro.Name = "TextCentro"
        Me.TextCentro.Size = New System.Drawing.Size(170, 23)
        Me.TextCentro.TabIndex = 2
        '
        'TextColegiado
        '
        Me.TextColegiado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextColegiado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextColegiado.Location = New System.Drawing.Point(444, 329)
        Me.TextColegiado.MaxLength = 20
        Me.TextColegiado.Name = "TextColegiado"
        Me.TextColegiado.Size = New System.Drawing.Size(95, 23)
        Me.TextColegiado.TabIndex = 3
        '
        'DataGridMedicos
        '
        Me.DataGridMedicos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridMedicos.ContextMenu = Me.MenuGrid
        Me.DataGridMedicos.DataMember = ""
        Me.DataGridMedicos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridMedicos.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridMedicos.Location = New System.Drawing.Point(14, 20)
        Me.DataGridMedicos.Name = "DataGridMedicos"
        Me.DataGridMedicos.ReadOnly = True
        Me.DataGridMedicos.Size = New System.Drawing.Size(529, 276)
        Me.DataGridMedicos.TabIndex = 21
        Me.DataGridMedicos.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.TablaMedicos})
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
        'TablaMedicos
        '
        Me.TablaMedicos.DataGrid = Me.DataGridMedicos
        Me.TablaMedicos.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.codigomedico, Me.medico, Me.centro, Me.ncolegiado})
        Me.TablaMedicos.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.TablaMedicos.MappingName = "TablaMedicos"
        '
        'codigomedico
        '
        Me.codigomedico.Format = ""
        Me.codigomedico.FormatInfo = Nothing
        Me.codigomedico.HeaderText = "COD."
        Me.codigomedico.MappingName = "codigomedico"
        Me.codigomedico.Width = 75
        '
        'medico
        '
        Me.medico.Format = ""
        Me.medico.FormatInfo = Nothing
        Me.medico.HeaderText = "MEDICO"
        Me.medico.MappingName = "medico"
        Me.medico.Width = 75
        '
        'centro
        '
        Me.centro.Format = ""
        Me.centro.FormatInfo = Nothing
        Me.centro.HeaderText = "CENTRO"
        Me.centro.MappingName = "centro"
        Me.centro.Width = 75
        '
        'ncolegiado
        '
        Me.ncolegiado.Format = ""
        Me.ncolegiado.FormatInfo = Nothing
        Me.ncolegiado.HeaderText = "Nº COLEGIADO"
        Me.ncolegiado.MappingName = "ncolegiado"
        Me.ncolegiado.Width = 75
        '
        'BotonNuevo
        '
        Me.BotonNuevo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BotonNuevo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BotonNuevo.Location = New System.Drawing.Point(14, 370)
        Me.BotonNuevo.Name = "BotonNuevo"
        Me.BotonNuevo.Size = New System.Drawing.Size(75, 30)
        Me.BotonNuevo.TabIndex = 4
        Me.BotonNuevo.Text = "Nuevo"
        '
        'BotonGrabar
        '
        Me.BotonGrabar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BotonGrabar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BotonGrabar.Location = New System.Drawing.Point(99, 370)
        Me.BotonGrabar.Name = "BotonGrabar"
        Me.BotonGrabar.Size = New System.Drawing.Size(75, 30)
        Me.BotonGrabar.TabIndex = 5
        Me.BotonGrabar.Text = "Grabar"
        '
        'BotonEliminar
        '
        Me.BotonEliminar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BotonEliminar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BotonEliminar.Location = New System.Drawing.Point(184, 370)
        Me.BotonEliminar.Name = "BotonEliminar"
        Me.BotonEliminar.Size = New System.Drawing.Size(75, 30)
        Me.BotonEliminar.TabIndex = 6
        Me.BotonEliminar.Text = "Eliminar"
        '
        'Medicos
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 16)
        Me.ClientSize = New System.Drawing.Size(554, 425)
        Me.Controls.Add(Me.DataGridMedicos)
        Me.Controls.Add(Me.TextCodigo)
        Me.Controls.Add(Me.TextMedico)
        Me.Controls.Add(Me.TextCentro)
        Me.Controls.Add(Me.TextColegiado)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.BotonNuevo)
        Me.Controls.Add(Me.BotonGrabar)
        Me.Controls.Add(Me.BotonEliminar)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.Desktop
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Medicos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Médicos"
        CType(Me.DataGridMedicos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
