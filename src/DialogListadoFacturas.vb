''' <summary>
''' Each button sets tmp_Impresion to its code, 2 for BotonNominativo, 1 for BotonContado, 3 for
''' BotonTodo, and then closes the form.
''' </summary>
Public Class DialogListadoFacturas
    Private Sub BotonNominativo_Click(sender As Object, e As EventArgs) Handles BotonNominativo.Click
        tmp_Impresion = 2
        Me.Close()
    End Sub

    Private Sub BotonContado_Click(sender As Object, e As EventArgs) Handles BotonContado.Click
        tmp_Impresion = 1
        Me.Close()
    End Sub

    Private Sub BotonTodo_Click(sender As Object, e As EventArgs) Handles BotonTodo.Click
        tmp_Impresion = 3
        Me.Close()
    End Sub

    Private Sub DialogListadoFacturas_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Closing without a button leaves 3, as BotonTodo does.
        tmp_Impresion = 3
    End Sub
End Class
