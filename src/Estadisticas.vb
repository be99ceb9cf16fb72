' Charts the units of the current product sold on delivery notes, either per year over ten years,
' per month over the last twelve months, or per month of the year typed in TextAño.
' ActualizarGrafico rebuilds the scratch table Estadisticas on each call: it empties it, seeds one
' zero row per period, overwrites those rows with grouped sums, then reads them back in date order
' into the "Ventas" series. The connection ConexionSql must be open before any redraw, and the
' product comes from CodigoProductoActual. The form's Tag chooses the query: "True" matches the
' article code only, anything else also matches codigo1.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data.OleDb


Public Class Estadisticas
    ''' <summary>
    ''' TextAño is filled before the first redraw so the per-year mode always has a year to read.
    ''' </summary>
    Private Sub Estadisticas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        TextAño.Text = Today.Year

        ActualizarGrafico()
    End Sub


    ''' <summary>
    ''' Whichever radio button is checked picks the mode, tested in the order ten years, twelve
    ''' months, then the chosen year as the fallback.
    ''' </summary>
    Public Sub ActualizarGrafico()

        ' A year that is not a number, or a number that gives no date (five digits, negative),
        ' would break the date text and SQL built from TextAño, so it falls back to the current
        ' year.
        If Not IsNumeric(TextAño.Text) OrElse Not IsDate("01/01/" & TextAño.Text) Then TextAño.Text = Today.Year

        ' Points are cleared up front so each redraw replaces the series instead of appending to
        ' it.
        ChartAnual.Series(0).Points.Clear()

        Dim i As Byte
        Dim FechaTemporal As Date

        ' Estadisticas only holds the rows for this chart, so deleting everything first keeps
        ' periods from an earlier mode out of the new one.
        Dim OleDbCmdDel As New OleDbCommand("DELETE FROM Estadisticas", ConexionSql)
        Dim OleDbCmd As New OleDbCommand("SELECT * FROM Estadisticas", ConexionSql)

        OleDbCmdDel.ExecuteNonQuery()

        If Radio10.Checked = True Then

            ' The loop adds a year before each insert, so starting ten years back seeds the
            ' current year and the nine before it. For 2024 that is 2015 to 2024, the same span as
            ' the query's Between range.
            FechaTemporal = "01/01/" & CStr(Today.Year - 10)
            For i = 1 To 10 Step 1

                FechaTemporal = DateAdd(DateInterval.Year, 1, FechaTemporal)
                OleDbCmdDel = New OleDbCommand("INSERT INTO Estadisticas (mes, unidades) VALUES (#" & EscribirFecha(FechaTemporal) & "#, '0')", ConexionSql)
                OleDbCmdDel.ExecuteNonQuery()

            Next

            Dim Consulta As String

            ' In global state only codigoarticulo is matched, with one ? marker; otherwise the
            ' line is matched by codigoarticulo or codigo1, with two markers.
            If Me.Tag = "True" Then
                'Estamos en el estado global
                Consulta = "SELECT YEAR(fechaalbaran) AS año, Sum(LineasAlbaran.unidades) AS unidades FROM (CabeceraAlbaran LEFT " & _
                           " JOIN LineasAlbaran ON CabeceraAlbaran.indice = LineasAlbaran.indicealbaran) LEFT JOIN Articulos ON" & _
                           " LineasAlbaran.codigoarticulo = Articulos.codigoarticulo WHERE (((CabeceraAlbaran.fechaalbaran) Between #" & LeerFecha(CDate("01/01/" & CStr(Today.Year - 9))) & "# And #" & CStr(Today.Year) & "/12/31#) AND ((LineasAlbaran.codigoarticulo)=?)) GROUP BY YEAR(fechaalbaran)"
            Else

                Consulta = "SELECT YEAR(fechaalbaran) AS año, Sum(LineasAlbaran.unidades) AS unidades FROM (CabeceraAlbaran LEFT " & _
                           " JOIN LineasAlbaran ON CabeceraAlbaran.indice = LineasAlbaran.indicealbaran) LEFT JOIN CAtalogo2013 ON" & _
                           " LineasAlbaran.codigoarticulo = CAtalogo2013.codigoarticulo WHERE ((CabeceraAlbaran.fechaalbaran Between #" & LeerFecha(CDate("01/01/" & CStr(Today.Year - 9))) & "# And #" & CStr(Today.Year) & "/12/31#) AND ((LineasAlbaran.codigoarticulo=?) OR (LineasAlbaran.codigo1=?))) GROUP BY YEAR(fechaalbaran)"
            End If

            OleDbCmdDel = New OleDbCommand(Consulta, ConexionSql)
            ' OleDb binds ? markers by position, not by name, so the parameters must be added in
            ' marker order. Prefixing "" turns an unset product code into an empty string.
            OleDbCmdDel.Parameters.AddWithValue("@codigo", "" & CodigoProductoActual)
            If Me.Tag <> "True" Then OleDbCmdDel.Parameters.AddWithValue("@codigo1", "" & CodigoProductoActual)

            Dim Lector As OleDbDataReader

            Lector = OleDbCmdDel.ExecuteReader

            ' Each grouped year overwrites the seeded row whose YEAR(mes) matches. A year with no
            ' sales keeps its zero row, so the chart still shows all ten periods.
            Do While Lector.Read

                OleDbCmd = New OleDbCommand("UPDATE Estadisticas SET unidades=? WHERE YEAR(mes)=?", ConexionSql)
                OleDbCmd.Parameters.AddWithValue("@unidades", Lector.Item(1).ToString())
                OleDbCmd.Parameters.AddWithValue("@periodo", Lector.Item(0))
                OleDbCmd.ExecuteNonQuery()

            Loop

            Lector.Close()

            ' Ordering by mes puts the points in chronological order, since the grouped query's
            ' row order is not used for plotting.
            OleDbCmdDel = New OleDbCommand("SELECT mes, unidades FROM Estadisticas ORDER BY mes ASC", ConexionSql)

            Lector = OleDbCmdDel.ExecuteReader

            Do While Lector.Read()

                FechaTemporal = Lector.Item("mes")
                ChartAnual.Series.Item("Ventas").Points.AddXY(FechaTemporal, Lector.Item("unidades"))

            Loop

            Lector.Close()

            ChartAnual.ChartAreas(0).AxisX.LabelStyle.Format = "yyyy"

        ElseIf Radio12.Checked = True Then

            ' The loop adds a month before each insert, so the rows run from the month after this
            ' one last year to the current month. For March 2024 that is April 2023 to March 2024.
            FechaTemporal = "01/" & CStr(Today.Month) & "/" & CStr(Today.Year - 1)

            For i = 1 To 12 Step 1

                FechaTemporal = DateAdd(DateInterval.Month, 1, FechaTemporal)
                OleDbCmdDel = New OleDbCommand("INSERT INTO Estadisticas (mes, unidades) VALUES (#" & EscribirFecha(FechaTemporal) & "#, '0')", ConexionSql)
                OleDbCmdDel.ExecuteNonQuery()

            Next

            Dim Consulta As String

            ' Adding a month, going back to its first day and subtracting one day gives the last
            ' day of the current month. For 15 March 2024 that is 15 April, then 1 April, then 31
            ' March 2024.
            FechaTemporal = DateAdd(DateInterval.Month, 1, Today)
            FechaTemporal = LeerFecha("01/" & CStr(Month(FechaTemporal)) & "/" & CStr(Year(FechaTemporal)))
            FechaTemporal = DateAdd(DateInterval.Day, -1, FechaTemporal)

            ' The lower bound is the first of the month eleven months back, matching the first
            ' seeded row.
            If Me.Tag = "True" Then
                'Estamos en el estado global

                Consulta = "SELECT month(fechaalbaran) AS mes, Sum(LineasAlbaran.unidades) AS unidades FROM (CabeceraAlbaran LEFT " & _
                           " JOIN LineasAlbaran ON CabeceraAlbaran.indice = LineasAlbaran.indicealbaran) LEFT JOIN Articulos ON" & _
                           " LineasAlbaran.codigoarticulo = Articulos.codigoarticulo WHERE (((CabeceraAlbaran.fechaalbaran) Between #" & LeerFecha(DateAdd(DateInterval.Month, -11, CDate("1/" & Today.Month & "/" & Today.Year))) & "# And #" & LeerFecha(FechaTemporal) & "#) AND ((LineasAlbaran.codigoarticulo)=?)) GROUP BY month(fechaalbaran)"

            Else

                Consulta = "SELECT month(fechaalbaran) AS mes, Sum(LineasAlbaran.unidades) AS unidades FROM (CabeceraAlbaran LEFT " & _
                           " JOIN LineasAlbaran ON CabeceraAlbaran.indice = LineasAlbaran.indicealbaran) LEFT JOIN Catalogo2013 ON" & _
                           " LineasAlbaran.codigoarticulo = Catalogo2013.codigoarticulo WHERE ((CabeceraAlbaran.fechaalbaran Between #" & LeerFecha(DateAdd(DateInterval.Month, -11, CDate("1/" & Today.Month & "/" & Today.Year))) & "# And #" & LeerFecha(FechaTemporal) & "#) AND ((LineasAlbaran.codigoarticulo=?) OR (LineasAlbaran.codigo1=?))) GROUP BY month(fechaalbaran)"

            End If

            OleDbCmdDel = New OleDbCommand(Consulta, ConexionSql)
            OleDbCmdDel.Parameters.AddWithValue("@codigo", "" & CodigoProductoActual)
            If Me.Tag <> "True" Then OleDbCmdDel.Parameters.AddWithValue("@codigo1", "" & CodigoProductoActual)

            Dim Lector As OleDbDataReader

            Lector = OleDbCmdDel.ExecuteReader

            Do While Lector.Read

                ' Only the month number is matched. This works because twelve consecutive months
                ' never repeat a month number.
                OleDbCmd = New OleDbCommand("UPDATE Estadisticas SET unidades=? WHERE MONTH(mes)=?", ConexionSql)
                OleDbCmd.Parameters.AddWithValue("@unidades", Lector.Item(1).ToString())
                OleDbCmd.Parameters.AddWithValue("@periodo", Lector.Item(0))
                OleDbCmd.ExecuteNonQuery()

            Loop

            Lector.Close()

            OleDbCmdDel = New OleDbCommand("SELECT mes, unidades FROM Estadisticas ORDER BY mes ASC", ConexionSql)

            Lector = OleDbCmdDel.ExecuteReader

            Do While Lector.Read()

                FechaTemporal = Lector.Item("mes")
                ChartAnual.Series.Item("Ventas").Points.AddXY(FechaTemporal, Lector.Item("unidades"))

            Loop

            Lector.Close()

            ChartAnual.ChartAreas(0).AxisX.LabelStyle.Format = "MM.yyyy"

        Else

            ' Here the month is added with offset i starting at zero, so the rows are January to
            ' December of the typed year.
            For i = 0 To 11 Step 1

                FechaTemporal = DateAdd(DateInterval.Month, i, CDate("01/01/" & TextAño.Text))
                OleDbCmdDel = New OleDbCommand("INSERT INTO Estadisticas (mes, unidades) VALUES (#" & EscribirFecha(FechaTemporal) & "#, '0')", ConexionSql)
                OleDbCmdDel.ExecuteNonQuery()

            Next

            Dim Consulta As String

            ' TextAño is put straight into the date literals. This relies on the year check at the
            ' top of the method having already replaced anything non-numeric.
            If Me.Tag = "True" Then
                'Estamos en el estado global
                Consulta = "SELECT month(fechaalbaran) AS mes, Sum(LineasAlbaran.unidades) AS unidades FROM (CabeceraAlbaran LEFT " & _
                           " JOIN LineasAlbaran ON CabeceraAlbaran.indice = LineasAlbaran.indicealbaran) LEFT JOIN Articulos ON" & _
                           " LineasAlbaran.codigoarticulo = Articulos.codigoarticulo WHERE (((CabeceraAlbaran.fechaalbaran) Between #" & TextAño.Text & "/01/01# AND #" & TextAño.Text & "/12/31#) AND ((LineasAlbaran.codigoarticulo)=?)) GROUP BY month(fechaalbaran)"
            Else

                Consulta = "SELECT month(fechaalbaran) AS mes, Sum(LineasAlbaran.unidades) AS unidades FROM (CabeceraAlbaran LEFT " & _
                           " JOIN LineasAlbaran ON CabeceraAlbaran.indice = LineasAlbaran.indicealbaran) LEFT JOIN Catalogo2013 ON" & _
                           " LineasAlbaran.codigoarticulo = Catalogo2013.codigoarticulo WHERE ((CabeceraAlbaran.fechaalbaran Between #" & TextAño.Text & "/01/01# AND #" & TextAño.Text & "/12/31#) AND ((LineasAlbaran.codigoarticulo=?) OR (LineasAlbaran.codigo1=?))) GROUP BY month(fechaalbaran)"

            End If

            OleDbCmdDel = New OleDbCommand(Consulta, ConexionSql)
            OleDbCmdDel.Parameters.AddWithValue("@codigo", "" & CodigoProductoActual)
            If Me.Tag <> "True" Then OleDbCmdDel.Parameters.AddWithValue("@codigo1", "" & CodigoProductoActual)

            Dim Lector As OleDbDataReader

            Lector = OleDbCmdDel.ExecuteReader

            ' As in the other modes, months without sales keep the seeded zero.
            Do While Lector.Read

                OleDbCmd = New OleDbCommand("UPDATE Estadisticas SET unidades=? WHERE MONTH(mes)=?", ConexionSql)
                OleDbCmd.Parameters.AddWithValue("@unidades", Lector.Item(1).ToString())
                OleDbCmd.Parameters.AddWithValue("@periodo", Lector.Item(0))
                OleDbCmd.ExecuteNonQuery()

            Loop

            Lector.Close()


            OleDbCmdDel = New OleDbCommand("SELECT mes, unidades FROM Estadisticas ORDER BY mes ASC", ConexionSql)

            Lector = OleDbCmdDel.ExecuteReader


            i = 1
            Do While Lector.Read()

                FechaTemporal = Lector.Item("mes")
                ChartAnual.Series.Item("Ventas").Points.AddXY(FechaTemporal, Lector.Item("unidades"))
                i += 1

            Loop

            Lector.Close()

            ChartAnual.ChartAreas(0).AxisX.LabelStyle.Format = "MM.yyyy"


        End If


        'ocultamos los que tengan valor 0
        For i = 0 To ChartAnual.Series.Item("Ventas").Points.Count - 1 Step 1

            If ChartAnual.Series.Item("Ventas").Points.Item(i).YValues(0) = 0 Then

                ChartAnual.Series.Item("Ventas").Points.Item(i).IsEmpty = True

            End If

        Next


        ChartAnual.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.Gainsboro
        ChartAnual.ChartAreas(0).AxisY.MajorGrid.LineColor = Color.Gainsboro
        ' With indexed X values the points are spaced evenly by position instead of by the real
        ' date gap.
        ChartAnual.Series.Item("Ventas").IsXValueIndexed = True
        ' Empty points get no label and no legend entry, while the remaining points show their
        ' value as a label.
        ChartAnual.Series.Item(0).EmptyPointStyle.IsValueShownAsLabel = False
        ChartAnual.Series.Item(0).EmptyPointStyle.IsVisibleInLegend = False
        ChartAnual.Series.Item(0).IsValueShownAsLabel = True

        ' Only the last command assigned to each variable is disposed here; the commands created
        ' earlier in the loops are left to the garbage collector.
        OleDbCmd.Dispose()
        OleDbCmdDel.Dispose()

    End Sub

    ''' <summary>
    ''' Each mode button redraws at once, reading Checked inside ActualizarGrafico to pick the new
    ''' mode.
    ''' </summary>
    Private Sub Radio12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio12.Click
        'refrescamos el gráfico
        ActualizarGrafico()
    End Sub

    Private Sub Radio10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio10.Click
        'refrescamos el gráfico
        ActualizarGrafico()
    End Sub

    Private Sub RadioAño_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioAño.Click
        'refrescamos el gráfico
        ActualizarGrafico()
    End Sub

    ''' <summary>
    ''' The refresh button redraws with the current mode and TextAño. This is how a newly typed year
    ''' takes effect.
    ''' </summary>
    Private Sub BotonRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonRefrescar.Click
        ActualizarGrafico()
    End Sub
End Class
