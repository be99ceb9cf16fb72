' Rebuilds the Consulta table from a filtered query over delivery-note headers and lines, then
' shows the result in a Crystal Reports viewer. Clicking print clears Consulta and sums unidades
' per codigoarticulo within the serie, albaran, date and code ranges typed on the form. It copies
' each sum into Consulta and opens a maximized MDI child window with the chosen report.
' Inicializar fills the ranges with defaults when the form loads.
Imports System.Data.OleDb
Public Class Listado

    Private Sub BotonImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonImprimir.Click
        Dim Ventana As New Form
        Dim VisorReport As CrystalDecisions.Windows.Forms.CrystalReportViewer
        Dim Sql As String
        Dim ComandoBD As OleDbCommand
        Dim LectorBD As OleDbDataReader
        Dim Conn As New OleDbConnection
        Dim BorrarSql As String
        Dim BorrarBD As OleDbCommand

        Cursor = Cursors.WaitCursor

        'Borrar Datos
        Conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\SybeNix.mdb"
        Conn.Open()

        ' Consulta is emptied first, so each print shows only the rows from this run.
        BorrarSql = "DELETE FROM Consulta"
        BorrarBD = New OleDbCommand(BorrarSql, Conn)
        BorrarBD.ExecuteNonQuery()

        ' OLE DB ignores parameter names and binds each ? by position, so the six values below
        ' must stay in the order serie from, serie to, date from, date to, code from, code to.
        ' The dates go as Date values, so no date text is read in another day and month order.
        Sql = "SELECT codigoarticulo,SUM(unidades) FROM CabeceraAlbaran LEFT JOIN LineasAlbaran ON CabeceraAlbaran.indice=LineasAlbaran.indicealbaran " & _
           "WHERE (serie BETWEEN ? AND ?) AND " & _
           "(albaran BETWEEN " & CInt(TextAlbaranI.Text) & " AND " & CInt(TextAlbaranF.Text) & ") AND " & _
           "(fechaalbaran BETWEEN ? AND ?) AND " & _
           "(codigoarticulo BETWEEN ? AND ?)" & _
           " GROUP BY codigoarticulo"

        ' The query reads through ConexionSql while the inserts below go through Conn, so the open
        ' reader never shares its connection with the writes.
        ComandoBD = New OleDbCommand(Sql, ConexionSql)
        ComandoBD.Parameters.AddWithValue("@serieI", TextSerieI.Text)
        ComandoBD.Parameters.AddWithValue("@serieF", TextSerieF.Text)
        ComandoBD.Parameters.AddWithValue("@fechaI", CDate(TextFechaI.Text))
        ComandoBD.Parameters.AddWithValue("@fechaF", CDate(TextFechaF.Text))
        ComandoBD.Parameters.AddWithValue("@codigoI", TextCodigoI.Text)
        ComandoBD.Parameters.AddWithValue("@codigoF", TextCodigoF.Text)
        LectorBD = ComandoBD.ExecuteReader

        While LectorBD.Read
            ' Only the code is bound as a parameter. The unit sum is written in as an integer,
            ' with fixed values for indice, fechafin and numeracion.
            BorrarSql = "INSERT INTO Consulta (indice,codigoarticulo,unidades,fechafin,numeracion) VALUES (0,?," & CInt(LectorBD(1).ToString) & ",'1/1/1900','0')"
            BorrarBD.CommandText = BorrarSql
            ' The command is reused for every row, so old parameters are cleared to leave exactly
            ' one value for the single placeholder.
            BorrarBD.Parameters.Clear()
            BorrarBD.Parameters.AddWithValue("@codigoarticulo", LectorBD("codigoarticulo").ToString)
            BorrarBD.ExecuteNonQuery()
        End While

        BorrarBD.Dispose()
        ComandoBD.Dispose()
        LectorBD.Close()
        Conn.Close()

        Ventana.MdiParent = ParentForm
        Ventana.WindowState = FormWindowState.Maximized

        VisorReport = New CrystalDecisions.Windows.Forms.CrystalReportViewer
        VisorReport.ActiveViewIndex = -1
        VisorReport.Location = New Point(0, 0)
        VisorReport.Name = "CR"
        VisorReport.Visible = False

        ' The article option picks codigo.rpt; any other choice uses cantidad.rpt.
        If OpcionArticulo.Checked = True Then
            VisorReport.ReportSource = Application.StartupPath & "\codigo.rpt"
        Else
            VisorReport.ReportSource = Application.StartupPath & "\cantidad.rpt"
        End If

        VisorReport.Height = ParentForm.Height
        VisorReport.Width = ParentForm.Width

        VisorReport.Zoom(1)
        VisorReport.Visible = True

        Ventana.Controls.Add(VisorReport)
        Ventana.Show()
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub Listado_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Inicializar()
    End Sub

    Private Sub Inicializar()
        TextSerieI.Text = "B"
        TextSerieF.Text = "B"
        TextAlbaranI.Text = "0"
        TextAlbaranF.Text = "32000"
        ' Day and month are both 1, so CDate reads this as January 1 in either date order.
        TextFechaI.Text = "1/1/" & Date.Today.Year.ToString
        TextFechaF.Text = Date.Today.ToString
        TextCodigoI.Text = ""
        ' An empty start and ZZZZZZ as the end make the code range cover every code of up to six
        ' letters or digits.
        TextCodigoF.Text = "ZZZZZZ"
    End Sub

End Class
