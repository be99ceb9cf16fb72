''' <summary>
''' Loads the distinct send dates of CabeceraAlbaran rows marked both enviada and sergas, newest
''' first, through the shared ConexionSql connection, and binds them to the grid under the mapped
''' table name "TablaFechas". Double-clicking a row stores that date as dd/MM/yyyy in
''' FechaGeneracion and closes the form; with no current row, FechaGeneracion keeps its previous
''' value.
''' </summary>
Public Class FicherosGenerados

    Private Sub FicherosGenerados_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim conjunto As New DataSet
        Dim Sqlcadena As String
        Sqlcadena = "SELECT DISTINCT(fechaenvio)  FROM CabeceraAlbaran WHERE enviada=true AND sergas=true ORDER BY fechaenvio DESC"

        Dim ordSql1 As New OleDb.OleDbCommand(Sqlcadena, ConexionSql)
        Dim ordenes As New OleDb.OleDbDataAdapter
        ordenes.TableMappings.Add("Table", "TablaFechas")
        ordenes.SelectCommand = ordSql1
        ordenes.Fill(conjunto)
        Me.DataGridFechas.SetDataBinding(conjunto, "TablaFechas")
        conjunto.Dispose()
    End Sub

    Private Sub DataGridFechas_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridFechas.DoubleClick
        If Not DataGridFechas.CurrentRowIndex = -1 Then FechaGeneracion = Format(CDate(DataGridFechas.Item(DataGridFechas.CurrentRowIndex, 0)), "dd/MM/yyyy")
        Me.Close()
    End Sub
End Class
