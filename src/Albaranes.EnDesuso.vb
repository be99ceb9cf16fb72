Imports System.Data.OleDb

Partial Public Class Albaranes
  Inherits System.Windows.Forms.Form

#Region "En desuso"
  ''' <summary>
  ''' Cambia el iva dependiendo de si el cliente tiene minusvalia o no. Se usa con el checkbox minusvalia.
  ''' </summary>
  Private Sub CheckMinusvalia_Click(sender As Object, e As System.EventArgs) Handles CheckMinusvalia.Click

    ' Si se marca el checkbox
    ' -----------------------
    If IsNumeric(TextCodigoCliente.Text) And CheckMinusvalia.Checked Then

      Dim Mensaje As String
      Dim Orden As String
      Dim Codigo As Integer

      Mensaje = "¿Quiere activar en la ficha del cliente el cerficado de minusvalía y por tanto poner el iva al " & IvaMinusvalia & "%)?"

      If MsgBox(Mensaje, vbYesNo) = MsgBoxResult.Yes Then
        ' IsNumeric above only ensures a number; CInt rounds a decimal code to an integer.
        Codigo = CInt(TextCodigoCliente.Text)

        Orden = "SELECT COUNT(codigocliente) FROM Clientes WHERE codigocliente=" & Codigo
        Dim Grabar As New OleDbCommand(Orden, ConexionSql)

        ' The customer record is updated only when exactly one row has this code.
        Dim cuenta As Integer = CInt(Grabar.ExecuteScalar.ToString)

        If cuenta = 1 Then
          ' Inside this branch Checked is always True, so the Boolean is concatenated into the SQL
          ' text as its string form.
          Orden = "UPDATE Clientes SET minusvalia=" & CheckMinusvalia.Checked & ", codigoiva=" & IvaMinusvalia _
            & " WHERE codigocliente=" & CInt(TextCodigoCliente.Text)
        End If

        Grabar.CommandText = Orden
        Grabar.ExecuteNonQuery()
        Grabar.Dispose()
        ' Only the combo changes here; lines already on the delivery note keep their VAT.
        ComboIva.Text = IvaMinusvalia
      End If

      ' Si se desmarca el checkbox y hay un cliente seleccionado, se cambia el iva
      ' --------------------------------------------------------------------------
    ElseIf IsNumeric(TextCodigoCliente.Text) And Not CheckMinusvalia.Checked Then

      MsgBox("Se cambiará el iva a " & IvaUsado & "%. Ésto no afectará a los productos ya grabados en el albarán. Guarde el albarán para continuar con los cambios.")
      ' Unticking changes only the combo, with no confirmation and no database write, so the
      ' customer record keeps its certificate and rate.
      ComboIva.Text = IvaUsado

    End If
  End Sub


  Private Sub BotonSerie_Click(sender As Object, e As System.EventArgs) Handles BotonSerie.Click
    ' Both series fields are unlocked together.
    TextSerie.Enabled = True
    TextSerieF.Enabled = True
  End Sub

  ''' <summary>
  ''' Utiliza el código del escandallo seleccionado por el usuario.
  ''' </summary>
  Private Sub BotonEscandallo_Click(sender As Object, e As System.EventArgs) Handles BotonEscandallo.Click
    NuevaLinea()
    TextCodigoArticulo.Text = "_X_"
    BuscarArticulo(TextCodigoArticulo.Text)
    TextArticulo.Focus()
  End Sub

  ''' <summary>
  ''' Captura el foco al pulsar enter sobre el combo Forma de pago.
  ''' </summary>
  Private Sub ComboFPAporte_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ComboFPAporte.KeyPress
    Dim tecla As Char = e.KeyChar
    Select Case tecla
      ' KeyPress reports Enter as the carriage-return character, which is why Keys.Enter is
      ' compared through ChrW.
      Case ChrW(Keys.Enter)
        ComboMedicos.Focus()
    End Select
  End Sub

  Private Sub TextFiltro_TextChanged(sender As Object, e As System.EventArgs) Handles TextFiltro.TextChanged
  End Sub

  Private Sub TextCodigoArticulo_TextChanged(sender As Object, e As System.EventArgs) Handles TextCodigoArticulo.TextChanged
  End Sub
#End Region
End Class
