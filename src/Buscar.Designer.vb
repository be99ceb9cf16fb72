Partial Class Buscar
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ' NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    ' Puede modificarse utilizando el Diseñador de Windows Forms.
    ' No lo modifique con el editor de código.
    Friend WithEvents codigo As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents descripcion As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents MenuGrid As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuGuardar As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAnchoPorDefecto As System.Windows.Forms.MenuItem
    Friend WithEvents Tabla As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents DataGridBuscar As System.Windows.Forms.DataGrid
    Friend WithEvents BotonNuevo As System.Windows.Forms.Button
    Friend WithEvents BotonLector As System.Windows.Forms.Button
    Friend WithEvents TextBuscar As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Buscar))
        Me.TextBuscar = New System.Windows.Forms.TextBox
        Me.DataGridBuscar = New System.Windows.Forms.DataGrid
        Me.MenuGrid = New System.Windows.Forms.ContextMenu
        Me.MenuAnchoPorDefecto = New System.Windows.Forms.MenuItem
        Me.MenuGuardar = New System.Windows.Forms.MenuItem
        Me.Tabla = New System.Windows.Forms.DataGridTableStyle
        Me.codigo = New System.Windows.Forms.DataGridTextBoxColumn
        Me.descripcion = New System.Windows.Forms.DataGridTextBoxColumn
        Me.BotonNuevo = New System.Windows.Forms.Button
        Me.BotonLector = New System.Windows.Forms.Button
        CType(Me.DataGridBuscar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TextBuscar
        '
        Me.TextBuscar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBuscar.Location = New System.Drawing.Point(10, 13)
        Me.TextBuscar.MaxLength = 255
        Me.TextBuscar.Name = "TextBuscar"
        Me.TextBuscar.Size = New System.Drawing.Size(352, 20)
        Me.TextBuscar.TabIndex = 2
        '
        'DataGridBuscar
        '
        Me.DataGridBuscar.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridBuscar.ContextMenu = Me.MenuGrid
        Me.DataGridBuscar.DataMember = ""
        Me.DataGridBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridBuscar.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridBuscar.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridBuscar.Location = New System.Drawing.Point(10, 44)
        Me.DataGridBuscar.Name = "DataGridBuscar"
        Me.DataGridBuscar.ReadOnly = True
        Me.DataGridBuscar.Size = New System.Drawing.Size(429, 401)
        Me.DataGridBuscar.TabIndex = 21
        Me.DataGridBuscar.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.Tabla})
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
        'Tabla
        '
        Me.Tabla.DataGrid = Me.DataGridBuscar
        Me.Tabla.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.codigo, Me.descripcion})
        Me.Tabla.HeaderForeColor = System.Drawing.SystemColors.ControlText
        '
        'codigo
        '
        Me.codigo.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.codigo.Format = ""
        Me.codigo.FormatInfo = Nothing
        Me.codigo.HeaderText = "COD"
        Me.codigo.Width = 85
        '
        'descripcion
        '
        Me.descripcion.Format = ""
        Me.descripcion.FormatInfo = Nothing
        Me.descripcion.Width = 375
        '
        'BotonNuevo
        '
        Me.BotonNuevo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BotonNuevo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BotonNuevo.ForeColor = System.Drawing.Color.Transparent
        Me.BotonNuevo.Image = CType(resources.GetObject("BotonNuevo.Image"), System.Drawing.Image)
        Me.BotonNuevo.Location = New System.Drawing.Point(409, 6)
        Me.BotonNuevo.Name = "BotonNuevo"
        Me.BotonNuevo.Size = New System.Drawing.Size(32, 32)
        Me.BotonNuevo.TabIndex = 22
        '
        'BotonLector
        '
        Me.BotonLector.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BotonLector.ForeColor = System.Drawing.Color.Transparent
        Me.BotonLector.Image = CType(resources.GetObject("BotonLector.Image"), System.Drawing.Image)
        Me.BotonLector.Location = New System.Drawing.Point(371, 6)
        Me.BotonLector.Name = "BotonLector"
        Me.BotonLector.Size = New System.Drawing.Size(32, 32)
        Me.BotonLector.TabIndex = 172
        Me.BotonLector.Visible = False
        '
        'Buscar
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 13)
        Me.ClientSize = New System.Drawing.Size(445, 453)
        Me.Controls.Add(Me.BotonLector)
        Me.Controls.Add(Me.BotonNuevo)
        Me.Controls.Add(Me.DataGridBuscar)
        Me.Controls.Add(Me.TextBuscar)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.Desktop
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Buscar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Búsqueda"
        CType(Me.DataGridBuscar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
