<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Imprimir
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

    Friend WithEvents GroupDocumentos As System.Windows.Forms.GroupBox
    Friend WithEvents GroupGrupo As System.Windows.Forms.GroupBox
    Friend WithEvents CheckAlbaran As System.Windows.Forms.CheckBox
    Friend WithEvents CheckFactura As System.Windows.Forms.CheckBox
    Friend WithEvents CheckSergas As System.Windows.Forms.CheckBox
    Friend WithEvents CheckRepresentacion As System.Windows.Forms.CheckBox
    Friend WithEvents CheckLopd As System.Windows.Forms.CheckBox
    Friend WithEvents CheckConforme As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextSerieI As System.Windows.Forms.TextBox
    Friend WithEvents TextSerieF As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextAlbaranI As System.Windows.Forms.TextBox
    Friend WithEvents TextAlbaranF As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextFechaI As System.Windows.Forms.TextBox
    Friend WithEvents TextFechaF As System.Windows.Forms.TextBox
    Friend WithEvents OpcionAlbaranes As System.Windows.Forms.RadioButton
    Friend WithEvents OpcionFacturas As System.Windows.Forms.RadioButton
    Friend WithEvents BotonImprimir As System.Windows.Forms.Button

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.GroupDocumentos = New System.Windows.Forms.GroupBox()
        Me.GroupGrupo = New System.Windows.Forms.GroupBox()
        Me.CheckAlbaran = New System.Windows.Forms.CheckBox()
        Me.CheckFactura = New System.Windows.Forms.CheckBox()
        Me.CheckSergas = New System.Windows.Forms.CheckBox()
        Me.CheckRepresentacion = New System.Windows.Forms.CheckBox()
        Me.CheckLopd = New System.Windows.Forms.CheckBox()
        Me.CheckConforme = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextSerieI = New System.Windows.Forms.TextBox()
        Me.TextSerieF = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextAlbaranI = New System.Windows.Forms.TextBox()
        Me.TextAlbaranF = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextFechaI = New System.Windows.Forms.TextBox()
        Me.TextFechaF = New System.Windows.Forms.TextBox()
        Me.OpcionAlbaranes = New System.Windows.Forms.RadioButton()
        Me.OpcionFacturas = New System.Windows.Forms.RadioButton()
        Me.BotonImprimir = New System.Windows.Forms.Button()
        Me.GroupDocumentos.SuspendLayout()
        Me.GroupGrupo.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupDocumentos
        '
        Me.GroupDocumentos.Controls.Add(Me.CheckAlbaran)
        Me.GroupDocumentos.Controls.Add(Me.CheckFactura)
        Me.GroupDocumentos.Controls.Add(Me.CheckSergas)
        Me.GroupDocumentos.Controls.Add(Me.CheckRepresentacion)
        Me.GroupDocumentos.Controls.Add(Me.CheckLopd)
        Me.GroupDocumentos.Controls.Add(Me.CheckConforme)
        Me.GroupDocumentos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupDocumentos.Location = New System.Drawing.Point(12, 12)
        Me.GroupDocumentos.Name = "GroupDocumentos"
        Me.GroupDocumentos.Size = New System.Drawing.Size(320, 185)
        Me.GroupDocumentos.TabIndex = 0
        Me.GroupDocumentos.TabStop = False
        Me.GroupDocumentos.Text = "Documentos del albarán"
        '
        'GroupGrupo
        '
        Me.GroupGrupo.Controls.Add(Me.Label6)
        Me.GroupGrupo.Controls.Add(Me.Label7)
        Me.GroupGrupo.Controls.Add(Me.Label1)
        Me.GroupGrupo.Controls.Add(Me.TextSerieI)
        Me.GroupGrupo.Controls.Add(Me.TextSerieF)
        Me.GroupGrupo.Controls.Add(Me.Label2)
        Me.GroupGrupo.Controls.Add(Me.TextAlbaranI)
        Me.GroupGrupo.Controls.Add(Me.TextAlbaranF)
        Me.GroupGrupo.Controls.Add(Me.Label3)
        Me.GroupGrupo.Controls.Add(Me.TextFechaI)
        Me.GroupGrupo.Controls.Add(Me.TextFechaF)
        Me.GroupGrupo.Controls.Add(Me.OpcionAlbaranes)
        Me.GroupGrupo.Controls.Add(Me.OpcionFacturas)
        Me.GroupGrupo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupGrupo.Location = New System.Drawing.Point(12, 12)
        Me.GroupGrupo.Name = "GroupGrupo"
        Me.GroupGrupo.Size = New System.Drawing.Size(320, 185)
        Me.GroupGrupo.TabIndex = 1
        Me.GroupGrupo.TabStop = False
        Me.GroupGrupo.Text = "Albaranes o facturas en grupo"
        '
        'CheckAlbaran
        '
        Me.CheckAlbaran.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckAlbaran.Location = New System.Drawing.Point(20, 25)
        Me.CheckAlbaran.Name = "CheckAlbaran"
        Me.CheckAlbaran.Size = New System.Drawing.Size(280, 22)
        Me.CheckAlbaran.TabIndex = 0
        Me.CheckAlbaran.Text = "Albarán"
        '
        'CheckFactura
        '
        Me.CheckFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckFactura.Location = New System.Drawing.Point(20, 50)
        Me.CheckFactura.Name = "CheckFactura"
        Me.CheckFactura.Size = New System.Drawing.Size(280, 22)
        Me.CheckFactura.TabIndex = 1
        Me.CheckFactura.Text = "Factura"
        '
        'CheckSergas
        '
        Me.CheckSergas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckSergas.Location = New System.Drawing.Point(20, 75)
        Me.CheckSergas.Name = "CheckSergas"
        Me.CheckSergas.Size = New System.Drawing.Size(280, 22)
        Me.CheckSergas.TabIndex = 2
        Me.CheckSergas.Text = "Endoso"
        '
        'CheckRepresentacion
        '
        Me.CheckRepresentacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckRepresentacion.Location = New System.Drawing.Point(20, 100)
        Me.CheckRepresentacion.Name = "CheckRepresentacion"
        Me.CheckRepresentacion.Size = New System.Drawing.Size(280, 22)
        Me.CheckRepresentacion.TabIndex = 3
        Me.CheckRepresentacion.Text = "Representación"
        '
        'CheckLopd
        '
        Me.CheckLopd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckLopd.Location = New System.Drawing.Point(20, 125)
        Me.CheckLopd.Name = "CheckLopd"
        Me.CheckLopd.Size = New System.Drawing.Size(280, 22)
        Me.CheckLopd.TabIndex = 4
        Me.CheckLopd.Text = "Protección de datos (LOPD)"
        '
        'CheckConforme
        '
        Me.CheckConforme.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckConforme.Location = New System.Drawing.Point(20, 150)
        Me.CheckConforme.Name = "CheckConforme"
        Me.CheckConforme.Size = New System.Drawing.Size(280, 22)
        Me.CheckConforme.TabIndex = 5
        Me.CheckConforme.Text = "Declaración de conformidad (una por línea)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(100, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 13)
        Me.Label6.Text = "DESDE"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(200, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 13)
        Me.Label7.Text = "HASTA"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 13)
        Me.Label1.Text = "Serie"
        '
        'TextSerieI
        '
        Me.TextSerieI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextSerieI.MaxLength = 3
        Me.TextSerieI.Location = New System.Drawing.Point(100, 43)
        Me.TextSerieI.Name = "TextSerieI"
        Me.TextSerieI.Size = New System.Drawing.Size(39, 20)
        Me.TextSerieI.TabIndex = 0
        '
        'TextSerieF
        '
        Me.TextSerieF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextSerieF.MaxLength = 3
        Me.TextSerieF.Location = New System.Drawing.Point(200, 43)
        Me.TextSerieF.Name = "TextSerieF"
        Me.TextSerieF.Size = New System.Drawing.Size(39, 20)
        Me.TextSerieF.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(15, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.Text = "Albarán"
        '
        'TextAlbaranI
        '
        Me.TextAlbaranI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextAlbaranI.Location = New System.Drawing.Point(100, 69)
        Me.TextAlbaranI.Name = "TextAlbaranI"
        Me.TextAlbaranI.Size = New System.Drawing.Size(90, 20)
        Me.TextAlbaranI.TabIndex = 2
        '
        'TextAlbaranF
        '
        Me.TextAlbaranF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextAlbaranF.Location = New System.Drawing.Point(200, 69)
        Me.TextAlbaranF.Name = "TextAlbaranF"
        Me.TextAlbaranF.Size = New System.Drawing.Size(90, 20)
        Me.TextAlbaranF.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(15, 98)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 13)
        Me.Label3.Text = "Fecha albarán"
        '
        'TextFechaI
        '
        Me.TextFechaI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextFechaI.Location = New System.Drawing.Point(100, 95)
        Me.TextFechaI.Name = "TextFechaI"
        Me.TextFechaI.Size = New System.Drawing.Size(90, 20)
        Me.TextFechaI.TabIndex = 4
        '
        'TextFechaF
        '
        Me.TextFechaF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextFechaF.Location = New System.Drawing.Point(200, 95)
        Me.TextFechaF.Name = "TextFechaF"
        Me.TextFechaF.Size = New System.Drawing.Size(90, 20)
        Me.TextFechaF.TabIndex = 5
        '
        'OpcionAlbaranes
        '
        Me.OpcionAlbaranes.Checked = True
        Me.OpcionAlbaranes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpcionAlbaranes.Location = New System.Drawing.Point(100, 130)
        Me.OpcionAlbaranes.Name = "OpcionAlbaranes"
        Me.OpcionAlbaranes.Size = New System.Drawing.Size(90, 22)
        Me.OpcionAlbaranes.TabIndex = 6
        Me.OpcionAlbaranes.Text = "Albaranes"
        '
        'OpcionFacturas
        '
        Me.OpcionFacturas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpcionFacturas.Location = New System.Drawing.Point(200, 130)
        Me.OpcionFacturas.Name = "OpcionFacturas"
        Me.OpcionFacturas.Size = New System.Drawing.Size(90, 22)
        Me.OpcionFacturas.TabIndex = 7
        Me.OpcionFacturas.Text = "Facturas"
        '
        'BotonImprimir
        '
        Me.BotonImprimir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BotonImprimir.Location = New System.Drawing.Point(132, 208)
        Me.BotonImprimir.Name = "BotonImprimir"
        Me.BotonImprimir.Size = New System.Drawing.Size(80, 32)
        Me.BotonImprimir.TabIndex = 2
        Me.BotonImprimir.Text = "Imprimir"
        '
        'Imprimir
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(344, 252)
        Me.Controls.Add(Me.BotonImprimir)
        Me.Controls.Add(Me.GroupGrupo)
        Me.Controls.Add(Me.GroupDocumentos)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Imprimir"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Imprimir"
        Me.GroupDocumentos.ResumeLayout(False)
        Me.GroupGrupo.ResumeLayout(False)
        Me.GroupGrupo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
