''' <summary>
''' Sets tmp_gardador from the clicked button before closing: BotonRepresentante gives 1 and
''' BotonGardador 2. Loading presets 1, so closing without either button leaves 1.
''' </summary>
Public Class DialogGardador
    Private Sub BotonRepresentante_Click(sender As Object, e As EventArgs) Handles BotonRepresentante.Click
        tmp_gardador = 1
        Me.Close()
    End Sub

    Private Sub BotonGardador_Click(sender As Object, e As EventArgs) Handles BotonGardador.Click
        tmp_gardador = 2
        Me.Close()
    End Sub

    Private Sub DialogGardador_Load(sender As Object, e As EventArgs) Handles Me.Load
        tmp_gardador = 1
    End Sub

End Class
