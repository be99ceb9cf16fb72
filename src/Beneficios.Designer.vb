<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Beneficios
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

    Friend WithEvents ComboPeriodo As System.Windows.Forms.ComboBox
    Friend WithEvents LabelMes As System.Windows.Forms.Label
    Friend WithEvents BotonImprimir As System.Windows.Forms.Button
    Friend WithEvents CheckFacturas As System.Windows.Forms.CheckBox
    Friend WithEvents CheckSinPagar As System.Windows.Forms.CheckBox
    Friend WithEvents ComboFPago As System.Windows.Forms.ComboBox
    Friend WithEvents TextSerie As System.Windows.Forms.TextBox
    Friend WithEvents CheckSerie As System.Windows.Forms.CheckBox
    Friend WithEvents CheckFPago As System.Windows.Forms.CheckBox
    Friend WithEvents Calendario As System.Windows.Forms.DateTimePicker
    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Beneficios))
        Me.ComboPeriodo = New System.Windows.Forms.ComboBox()
        Me.LabelMes = New System.Windows.Forms.Label()
        Me.BotonImprimir = New System.Windows.Forms.Button()
        Me.Calendario = New System.Windows.Forms.DateTimePicker()
        Me.CheckFacturas = New System.Windows.Forms.CheckBox()
        Me.CheckSinPagar = New System.Windows.Forms.CheckBox()
        Me.ComboFPago = New System.Windows.Forms.ComboBox()
        Me.TextSerie = New System.Windows.Forms.TextBox()
        Me.CheckSerie = New System.Windows.Forms.CheckBox()
        Me.CheckFPago = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'ComboPeriodo
        '
        Me.ComboPeriodo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPeriodo.Items.AddRange(New Object() {"Diario", "Mensual", "Trimestral", "Anual"})
        Me.ComboPeriodo.Location = New System.Drawing.Point(44, 83)
        Me.ComboPeriodo.Name = "ComboPeriodo"
        Me.ComboPeriodo.Size = New System.Drawing.Size(170, 21)
        Me.ComboPeriodo.TabIndex = 23
        Me.ComboPeriodo.TabStop = False
        Me.ComboPeriodo.Visible = False
        '
        'LabelMes
        '
        Me.LabelMes.AutoSize = True
        Me.LabelMes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMes.Location = New System.Drawing.Point(79, 16)
        Me.LabelMes.Name = "LabelMes"
        Me.LabelMes.Size = New System.Drawing.Size(108, 13)
        Me.LabelMes.TabIndex = 25
        Me.LabelMes.Text = "SELECCIONAR MES"
        '
        'BotonImprimir
        '
        Me.BotonImprimir.Image = CType(resources.GetObject("BotonImprimir.Image"), System.Drawing.Image)
        Me.BotonImprimir.Location = New System.Drawing.Point(114, 206)
        Me.BotonImprimir.Name = "BotonImprimir"
        Me.BotonImprimir.Size = New System.Drawing.Size(32, 32)
        Me.BotonImprimir.TabIndex = 27
        '
        'Calendario
        '
        Me.Calendario.Location = New System.Drawing.Point(23, 46)
        Me.Calendario.Name = "Calendario"
        Me.Calendario.Size = New System.Drawing.Size(221, 20)
        Me.Calendario.TabIndex = 28
        '
        'CheckFacturas
        '
        Me.CheckFacturas.AutoSize = True
        Me.CheckFacturas.Location = New System.Drawing.Point(165, 159)
        Me.CheckFacturas.Name = "CheckFacturas"
        Me.CheckFacturas.Size = New System.Drawing.Size(88, 17)
        Me.CheckFacturas.TabIndex = 29
        Me.CheckFacturas.Text = "Solo facturas"
        Me.CheckFacturas.UseVisualStyleBackColor = True
        '
        'CheckSinPagar
        '
        Me.CheckSinPagar.AutoSize = True
        Me.CheckSinPagar.Location = New System.Drawing.Point(165, 182)
        Me.CheckSinPagar.Name = "CheckSinPagar"
        Me.CheckSinPagar.Size = New System.Drawing.Size(93, 17)
        Me.CheckSinPagar.TabIndex = 30
        Me.CheckSinPagar.Text = "Sólo sin pagar"
        Me.CheckSinPagar.UseVisualStyleBackColor = True
        '
        'ComboFPago
        '
        Me.ComboFPago.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboFPago.Enabled = False
        Me.ComboFPago.Location = New System.Drawing.Point(44, 120)
        Me.ComboFPago.Name = "ComboFPago"
        Me.ComboFPago.Size = New System.Drawing.Size(170, 21)
        Me.ComboFPago.TabIndex = 31
        Me.ComboFPago.TabStop = False
        '
        'TextSerie
        '
        Me.TextSerie.Location = New System.Drawing.Point(79, 165)
        Me.TextSerie.Name = "TextSerie"
        Me.TextSerie.Size = New System.Drawing.Size(37, 20)
        Me.TextSerie.TabIndex = 32
        Me.TextSerie.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CheckSerie
        '
        Me.CheckSerie.AutoSize = True
        Me.CheckSerie.Checked = True
        Me.CheckSerie.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckSerie.Location = New System.Drawing.Point(23, 168)
        Me.CheckSerie.Name = "CheckSerie"
        Me.CheckSerie.Size = New System.Drawing.Size(50, 17)
        Me.CheckSerie.TabIndex = 33
        Me.CheckSerie.Text = "Serie"
        Me.CheckSerie.UseVisualStyleBackColor = True
        '
        'CheckFPago
        '
        Me.CheckFPago.AutoSize = True
        Me.CheckFPago.Checked = True
        Me.CheckFPago.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckFPago.Location = New System.Drawing.Point(23, 122)
        Me.CheckFPago.Name = "CheckFPago"
        Me.CheckFPago.Size = New System.Drawing.Size(15, 14)
        Me.CheckFPago.TabIndex = 34
        Me.CheckFPago.UseVisualStyleBackColor = True
        '
        'Beneficios
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(278, 264)
        Me.Controls.Add(Me.CheckFPago)
        Me.Controls.Add(Me.CheckSerie)
        Me.Controls.Add(Me.TextSerie)
        Me.Controls.Add(Me.ComboFPago)
        Me.Controls.Add(Me.CheckSinPagar)
        Me.Controls.Add(Me.CheckFacturas)
        Me.Controls.Add(Me.Calendario)
        Me.Controls.Add(Me.BotonImprimir)
        Me.Controls.Add(Me.LabelMes)
        Me.Controls.Add(Me.ComboPeriodo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Beneficios"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Beneficios"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
