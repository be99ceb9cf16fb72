''' <summary>
''' Each button writes its print code to tmp_Impresion and closes the form, so the last value set
''' holds the user's choice.
''' </summary>
Public Class DialogImprimir
    ''' <summary>
    ''' Codes: 1 blank form, 2 data only, 3 both.
    ''' </summary>
    Private Sub BotonBlanco_Click(sender As Object, e As EventArgs) Handles BotonBlanco.Click
        tmp_Impresion = 1
        Me.Close()
    End Sub

    Private Sub DialogImprimir_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Default: closing the window without a button leaves 3, meaning both.
        tmp_Impresion = 3
    End Sub

    Private Sub BotonDatos_Click(sender As Object, e As EventArgs) Handles BotonDatos.Click
        tmp_Impresion = 2
        Me.Close()
    End Sub

    Private Sub BotonTodo_Click(sender As Object, e As EventArgs) Handles BotonTodo.Click
        tmp_Impresion = 3
        Me.Close()
    End Sub
End Class
