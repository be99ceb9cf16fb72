''' <summary>
''' Records the user's choice in tmp_tipo_albaran. Loading presets 2, so closing the dialog without
''' a button leaves 2. BotonSergas sets 2, BotonAlbaran 3 and BotonPresupuesto 1, each then closing
''' it.
''' </summary>
Public Class DialogAlbaran
    Private Sub DialogAlbaran_Load(sender As Object, e As EventArgs) Handles Me.Load
        tmp_tipo_albaran = 2
    End Sub

    Private Sub BotonSergas_Click(sender As Object, e As EventArgs) Handles BotonSergas.Click
        tmp_tipo_albaran = 2
        Me.Close()
    End Sub

    Private Sub BotonAlbaran_Click(sender As Object, e As EventArgs) Handles BotonAlbaran.Click
        tmp_tipo_albaran = 3
        Me.Close()
    End Sub

    Private Sub BotonPresupuesto_Click(sender As Object, e As EventArgs) Handles BotonPresupuesto.Click
        tmp_tipo_albaran = 1
        Me.Close()
    End Sub

End Class
