Imports System.Data.OleDb

''' <summary>
''' Dates of the Sergas documents of one delivery note (cession, representation, reimbursement
''' and declaration). Tag holds the note's CabeceraAlbaran.indice as text. An empty box is stored
''' as 01/01/1900, the program's "no date", and shows empty again.
''' </summary>
Public Class FechasSergas

    Dim Sql As String
    Dim Comando As OleDbCommand
    Dim Indice As Long

    Private Sub FechasSergas_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Indice = CLng(Me.Tag)
        CargarFechas()
    End Sub

    Private Sub CargarFechas()

        Dim DataReaderFechas As OleDbDataReader

        Sql = "SELECT fechacece, fechaceor, fecharere, fechareor, fechareinde, fechareinor, fechadeclaracion FROM CabeceraAlbaran WHERE indice=?"
        Comando = New OleDbCommand(Sql, ConexionSql)
        Comando.Parameters.AddWithValue("@indice", Indice)

        DataReaderFechas = Comando.ExecuteReader

        If DataReaderFechas.Read Then
            TextFechaCece.Text = FechaMostrada(DataReaderFechas("fechacece"))
            TextFechaCeor.Text = FechaMostrada(DataReaderFechas("fechaceor"))
            TextFechaRere.Text = FechaMostrada(DataReaderFechas("fecharere"))
            TextFechaReor.Text = FechaMostrada(DataReaderFechas("fechareor"))
            TextFechaReinde.Text = FechaMostrada(DataReaderFechas("fechareinde"))
            TextFechaReinor.Text = FechaMostrada(DataReaderFechas("fechareinor"))
            TextFechaDeclaracion.Text = FechaMostrada(DataReaderFechas("fechadeclaracion"))
        End If

        DataReaderFechas.Close()
        Comando.Dispose()

    End Sub

    ''' <summary>
    ''' NULL (rows older than these columns) and 01/01/1900 both show as an empty box.
    ''' </summary>
    Private Function FechaMostrada(ByVal Fecha As Object) As String

        If IsDBNull(Fecha) Then
            FechaMostrada = ""
        ElseIf CDate(Fecha) = #1/1/1900# Then
            FechaMostrada = ""
        Else
            FechaMostrada = Format(CDate(Fecha), "dd/MM/yyyy")
        End If

    End Function

    ''' <summary>
    ''' A box that does not hold a whole date, such as an empty one, is saved as 01/01/1900.
    ''' </summary>
    Private Function FechaGrabada(ByVal Caja As MaskedTextBox) As Date

        If IsDate(Caja.Text) Then
            FechaGrabada = CDate(Caja.Text)
        Else
            FechaGrabada = #1/1/1900#
        End If

    End Function

    Private Sub BotonGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonGrabar.Click
        GuardarFechas()
        Me.Close()
    End Sub

    Public Sub GuardarFechas()

        Sql = "UPDATE CabeceraAlbaran SET fechacece=?, fechaceor=?, fecharere=?, fechareor=?, fechareinde=?, fechareinor=?, fechadeclaracion=? WHERE indice=?"
        Comando = New OleDbCommand(Sql, ConexionSql)
        ' Positional parameters: the order follows the SET list, then the index.
        Comando.Parameters.AddWithValue("@fechacece", FechaGrabada(TextFechaCece))
        Comando.Parameters.AddWithValue("@fechaceor", FechaGrabada(TextFechaCeor))
        Comando.Parameters.AddWithValue("@fecharere", FechaGrabada(TextFechaRere))
        Comando.Parameters.AddWithValue("@fechareor", FechaGrabada(TextFechaReor))
        Comando.Parameters.AddWithValue("@fechareinde", FechaGrabada(TextFechaReinde))
        Comando.Parameters.AddWithValue("@fechareinor", FechaGrabada(TextFechaReinor))
        Comando.Parameters.AddWithValue("@fechadeclaracion", FechaGrabada(TextFechaDeclaracion))
        Comando.Parameters.AddWithValue("@indice", Indice)
        Comando.ExecuteNonQuery()

        Comando.Dispose()

    End Sub

End Class
