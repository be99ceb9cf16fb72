Partial Class Albaranes
    Inherits System.Windows.Forms.Form

    Friend WithEvents CheckRepresentante As System.Windows.Forms.CheckBox
    Friend WithEvents LabelRepresentante As System.Windows.Forms.Label
    Friend WithEvents LabelCodRepresentante As System.Windows.Forms.Label
    Friend WithEvents BotonFechas As System.Windows.Forms.Button
    Friend WithEvents fechacece As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents fechaceor As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents fecharere As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents fechareor As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents fechareinde As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents fechareinor As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ComboLado As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ComboIva As System.Windows.Forms.ComboBox
    Friend WithEvents OpcionPresup As System.Windows.Forms.RadioButton
    Friend WithEvents BotonBarras As System.Windows.Forms.Button
    Friend WithEvents LabelBarras As System.Windows.Forms.Label
    Friend WithEvents BotonTicket As System.Windows.Forms.Button
    Friend WithEvents TextPrescripcion As System.Windows.Forms.MaskedTextBox
End Class
