''' <summary>
''' Form that copies the entered bank details and refund checkbox into the tmp_ variables when the
''' button is clicked, then closes.
''' </summary>
Public Class PedirDatosReintegro
    Private Sub BotonReintegro_Click(sender As Object, e As EventArgs) Handles BotonReintegro.Click

        tmp_bic_re = TextBic.Text
        tmp_banco_re = TextBanco.Text
        tmp_cuenta_re = TextCuenta.Text
        tmp_devolucion_re = CheckDevolucion.Checked
        Me.Close()

    End Sub

    Private Sub TextCuenta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextCuenta.KeyPress
        ' Each space typed in the account box is swapped for Chr(10) before the TextBox handles
        ' the key.
        If e.KeyChar = " " Then
            e.KeyChar = Chr(10)
        End If
    End Sub
End Class
