''' <summary>
''' Stores the pick in tmp_Impresion, which is preset to 1 on load, so closing without a button
''' leaves 1. BotonBlanco sets 1 and BotonDatos 2, then closes.
''' </summary>
Public Class DialogFicha
    Private Sub BotonBlanco_Click(sender As Object, e As EventArgs) Handles BotonBlanco.Click
        tmp_Impresion = 1
        Me.Close()
    End Sub

    Private Sub DialogFicha_Load(sender As Object, e As EventArgs) Handles Me.Load
        tmp_Impresion = 1
    End Sub

    Private Sub BotonDatos_Click(sender As Object, e As EventArgs) Handles BotonDatos.Click
        tmp_Impresion = 2
        Me.Close()
    End Sub
End Class
