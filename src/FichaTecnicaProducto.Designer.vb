<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FichaTecnicaProducto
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FichaTecnicaProducto))
        Me.RichFichaTecnica = New System.Windows.Forms.RichTextBox()
        Me.BotonGrabar = New System.Windows.Forms.Button()
        Me.BotonNegrita = New System.Windows.Forms.Button()
        Me.BotonSubrayar = New System.Windows.Forms.Button()
        Me.BotonCursiva = New System.Windows.Forms.Button()
        Me.ComboTamaño = New System.Windows.Forms.ComboBox()
        Me.ComboFicha = New System.Windows.Forms.ComboBox()
        Me.LabelCodigo = New System.Windows.Forms.Label()
        Me.BotonImprimir = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'RichFichaTecnica
        '
        Me.RichFichaTecnica.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.RichFichaTecnica.Location = New System.Drawing.Point(16, 42)
        Me.RichFichaTecnica.Name = "RichFichaTecnica"
        Me.RichFichaTecnica.Size = New System.Drawing.Size(790, 335)
        Me.RichFichaTecnica.TabIndex = 0
        Me.RichFichaTecnica.Text = ""
        '
        'BotonGrabar
        '
        Me.BotonGrabar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BotonGrabar.ForeColor = System.Drawing.Color.Transparent
        Me.BotonGrabar.Image = CType(resources.GetObject("BotonGrabar.Image"), System.Drawing.Image)
        Me.BotonGrabar.Location = New System.Drawing.Point(335, 383)
        Me.BotonGrabar.Name = "BotonGrabar"
        Me.BotonGrabar.Size = New System.Drawing.Size(33, 32)
        Me.BotonGrabar.TabIndex = 17
        '
        'BotonNegrita
        '
        Me.BotonNegrita.ForeColor = System.Drawing.Color.Transparent
        Me.BotonNegrita.Image = CType(resources.GetObject("BotonNegrita.Image"), System.Drawing.Image)
        Me.BotonNegrita.Location = New System.Drawing.Point(16, 4)
        Me.BotonNegrita.Name = "BotonNegrita"
        Me.BotonNegrita.Size = New System.Drawing.Size(33, 32)
        Me.BotonNegrita.TabIndex = 18
        '
        'BotonSubrayar
        '
        Me.BotonSubrayar.ForeColor = System.Drawing.Color.Transparent
        Me.BotonSubrayar.Image = CType(resources.GetObject("BotonSubrayar.Image"), System.Drawing.Image)
        Me.BotonSubrayar.Location = New System.Drawing.Point(55, 4)
        Me.BotonSubrayar.Name = "BotonSubrayar"
        Me.BotonSubrayar.Size = New System.Drawing.Size(33, 32)
        Me.BotonSubrayar.TabIndex = 19
        '
        'BotonCursiva
        '
        Me.BotonCursiva.ForeColor = System.Drawing.Color.Transparent
        Me.BotonCursiva.Image = CType(resources.GetObject("BotonCursiva.Image"), System.Drawing.Image)
        Me.BotonCursiva.Location = New System.Drawing.Point(94, 4)
        Me.BotonCursiva.Name = "BotonCursiva"
        Me.BotonCursiva.Size = New System.Drawing.Size(33, 32)
        Me.BotonCursiva.TabIndex = 20
        '
        'ComboTamaño
        '
        Me.ComboTamaño.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboTamaño.FormattingEnabled = True
        Me.ComboTamaño.Items.AddRange(New Object() {"8", "10", "12", "14", "16", "18", "20", "24", "28"})
        Me.ComboTamaño.Location = New System.Drawing.Point(143, 6)
        Me.ComboTamaño.Name = "ComboTamaño"
        Me.ComboTamaño.Size = New System.Drawing.Size(48, 28)
        Me.ComboTamaño.TabIndex = 22
        Me.ComboTamaño.Text = "10"
        '
        'ComboFicha
        '
        Me.ComboFicha.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboFicha.FormattingEnabled = True
        Me.ComboFicha.Location = New System.Drawing.Point(263, 12)
        Me.ComboFicha.MaxDropDownItems = 20
        Me.ComboFicha.Name = "ComboFicha"
        Me.ComboFicha.Size = New System.Drawing.Size(491, 21)
        Me.ComboFicha.TabIndex = 23
        '
        'LabelCodigo
        '
        Me.LabelCodigo.AutoSize = True
        Me.LabelCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCodigo.ForeColor = System.Drawing.SystemColors.Desktop
        Me.LabelCodigo.Location = New System.Drawing.Point(204, 16)
        Me.LabelCodigo.Name = "LabelCodigo"
        Me.LabelCodigo.Size = New System.Drawing.Size(53, 13)
        Me.LabelCodigo.TabIndex = 73
        Me.LabelCodigo.Text = "Otra ficha"
        '
        'BotonImprimir
        '
        Me.BotonImprimir.ForeColor = System.Drawing.Color.Transparent
        Me.BotonImprimir.Image = CType(resources.GetObject("BotonImprimir.Image"), System.Drawing.Image)
        Me.BotonImprimir.Location = New System.Drawing.Point(773, 4)
        Me.BotonImprimir.Name = "BotonImprimir"
        Me.BotonImprimir.Size = New System.Drawing.Size(33, 32)
        Me.BotonImprimir.TabIndex = 74
        '
        'FichaTecnicaProducto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(825, 420)
        Me.Controls.Add(Me.BotonImprimir)
        Me.Controls.Add(Me.LabelCodigo)
        Me.Controls.Add(Me.ComboFicha)
        Me.Controls.Add(Me.ComboTamaño)
        Me.Controls.Add(Me.BotonCursiva)
        Me.Controls.Add(Me.BotonSubrayar)
        Me.Controls.Add(Me.BotonNegrita)
        Me.Controls.Add(Me.BotonGrabar)
        Me.Controls.Add(Me.RichFichaTecnica)
        Me.Name = "FichaTecnicaProducto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FICHA TECNICA"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RichFichaTecnica As System.Windows.Forms.RichTextBox
    Friend WithEvents BotonGrabar As System.Windows.Forms.Button
    Friend WithEvents BotonNegrita As System.Windows.Forms.Button
    Friend WithEvents BotonSubrayar As System.Windows.Forms.Button
    Friend WithEvents BotonCursiva As System.Windows.Forms.Button
    Friend WithEvents ComboTamaño As System.Windows.Forms.ComboBox
    Friend WithEvents ComboFicha As System.Windows.Forms.ComboBox
    Friend WithEvents LabelCodigo As System.Windows.Forms.Label
    Friend WithEvents BotonImprimir As System.Windows.Forms.Button
End Class
