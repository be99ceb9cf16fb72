Imports System.Data.OleDb

''' <summary>
''' Manual count of the stock of the inventoried articles (recuento=true). The counted units
''' replace stockactual, and the change is checked and logged as the delivery notes do.
''' </summary>
Public Class Stock

    ''' <summary>
    ''' Every query in the form shares these two fields, and each method reassigns them before use,
    ''' so no query text or command carries from one call to the next.
    ''' </summary>
    Dim Sql As String
    Dim Comando As OleDbCommand

    ''' <summary>
    ''' CargarStock builds a new adapter each time it runs, so every reload takes a fresh copy of
    ''' the Articulos rows.
    ''' </summary>
    Dim DataAdapterStock As OleDbDataAdapter

    ''' <summary>
    ''' This holds the upper bound of the column list from Grids. ConfigurarGrid or
    ''' MenuAnchoPorDefecto sets it, and MenuGuardar reuses it as its loop limit, so saving relies
    ''' on one of them having run first, as the load does.
    ''' </summary>
    Dim ElementosMenu As Integer

    Private Sub Stock_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        NuevoStock()
        CargarStock()
        ' ConfigurarGrid runs once the grid is bound. It sets widths on the designer's table
        ' style, whose columns it finds by name.
        ConfigurarGrid()
        Me.Tag = ""
    End Sub

    Private Sub CargarStock()

        Dim DataSetStock As New DataSet

        Me.Cursor = Cursors.WaitCursor

        ' ClickGrid reads cells 0, 1 and 2 of the current row, so it depends on the order of the
        ' columns in this SELECT.
        Sql = "SELECT codigoarticulo, articulo, stockactual FROM Articulos WHERE recuento=true ORDER BY codigoarticulo"
        Comando = New OleDbCommand(Sql, ConexionSql)

        DataAdapterStock = New OleDbDataAdapter
        ' The mapped name must equal TablaStock.MappingName, or the grid ignores the designed
        ' column styles.
        DataAdapterStock.TableMappings.Add("Table", "TablaStock")
        DataAdapterStock.SelectCommand = Comando

        DataAdapterStock.Fill(DataSetStock)
        DataGridStock.SetDataBinding(DataSetStock, "TablaStock")

        DataSetStock.Dispose()

        Me.Cursor = Cursors.Arrow

    End Sub

    Private Sub NuevoStock()
        TextCodigo.Text = ""
        TextArticulo.Text = ""
        TextStockActual.Text = ""
        TextUnidades.Text = ""
        TextCodigo.Focus()
    End Sub

    ''' <summary>
    ''' Finds the article by its code or any of codigo1-3 and shows its name and stock. An unknown
    ''' code gets DevolverCodigoFormateado's message and clears the article.
    ''' </summary>
    Private Sub CargarArticulo()

        Dim CodigoArticulo As String = DevolverCodigoFormateado(TextCodigo.Text)

        ' An empty result means the code was not resolved, so the query is skipped and focus goes
        ' back to the code box.
        If CodigoArticulo = "" Then
            TextArticulo.Text = ""
            TextStockActual.Text = ""
            TextCodigo.Focus()
        Else
            Sql = "SELECT articulo FROM Articulos WHERE codigoarticulo=?"
            Comando = New OleDbCommand(Sql, ConexionSql)
            Comando.Parameters.AddWithValue("@codigoarticulo", CodigoArticulo)

            ' The box is overwritten with the resolved main code. A codigo1-3 value typed by the
            ' user is replaced before the save formats it again.
            TextCodigo.Text = CodigoArticulo
            TextArticulo.Text = Comando.ExecuteScalar().ToString
            TextStockActual.Text = Format(DevolverStock(CodigoArticulo), MiFormato)
            Comando.Dispose()

            TextUnidades.Focus()
        End If

    End Sub

    Private Sub BotonGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonGrabar.Click
        Me.Cursor = Cursors.WaitCursor
        GuardarStock()
        Me.Cursor = Cursors.Arrow
    End Sub

    Public Sub GuardarStock()

        Dim Errores As String
        Dim CodigoArticulo As String
        Dim Unidades, Movimiento As Double

        Errores = BuscarErrores()

        If Errores <> "" Then
            MsgBox(Errores)
        Else

            CodigoArticulo = DevolverCodigoFormateado(TextCodigo.Text)
            ' CDbl cannot fail here, because BuscarErrores has already rejected non-numeric input.
            Unidades = CDbl(TextUnidades.Text)
            ' The log carries the units the count adds (or takes away when negative).
            Movimiento = Unidades - DevolverStock(CodigoArticulo)

            ' The WHERE clause repeats the recuento filter, so only a counted article is changed.
            Sql = "UPDATE Articulos SET stockactual=? WHERE codigoarticulo=? AND recuento=true"
            Comando = New OleDbCommand(Sql, ConexionSql)
            Comando.Parameters.AddWithValue("@stockactual", Unidades)
            Comando.Parameters.AddWithValue("@codigoarticulo", CodigoArticulo)
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            RevisarStock(CodigoArticulo)
            ' "I" marks an inventory count in the log, beside "C" for sales and "P" for quotes.
            LogRegistro("I", "M", 0, 0, CodigoArticulo, Movimiento, DevolverStock(CodigoArticulo), DevolverStockTotal())

            ' The grid reloads to show the new stock, and NuevoStock then clears the boxes and
            ' puts focus on the code for the next article.
            CargarStock()
            NuevoStock()

        End If

    End Sub

    Private Function BuscarErrores() As String

        ' An empty result means no errors, which is what GuardarStock tests. Only the first failed
        ' check is reported, and the code is checked before the units.
        BuscarErrores = ""

        If ContarCodigos(TextCodigo.Text, False, True) = 0 Then
            BuscarErrores = "Producto no encontrado o sin recuento de stock. " & TextCodigo.Text
        ElseIf Not IsNumeric(TextUnidades.Text) Then
            BuscarErrores = "Las unidades contadas deben ser un número."
        End If

    End Function

    Public Sub ConfigurarGrid()

        Dim vCamposGrid() As ColumnaGrid

        ' This reads the Grids rows saved under the key "Stock", the same key that the Stock block
        ' of DefinicionGrids writes.
        LeerCampos("Stock", vCamposGrid)

        ElementosMenu = UBound(vCamposGrid)

        ' Columns are matched by MappingName, so here the order of the rows in Grids does not
        ' matter.
        For i = 0 To ElementosMenu
            If vCamposGrid(i).CampoVisible.Equals(True) Then
                DataGridStock.TableStyles(0).GridColumnStyles(vCamposGrid(i).NombreCampo.ToString).Width = vCamposGrid(i).AnchoCampo
            Else
                DataGridStock.TableStyles(0).GridColumnStyles(vCamposGrid(i).NombreCampo.ToString).Width = 0
            End If
        Next

    End Sub

    Private Sub MenuAnchoPorDefecto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuAnchoPorDefecto.Click

        Dim vCamposGrid() As ColumnaGrid

        LeerCampos("Stock", vCamposGrid)

        ElementosMenu = UBound(vCamposGrid)

        For i = 0 To ElementosMenu
            DataGridStock.TableStyles(0).GridColumnStyles(vCamposGrid(i).NombreCampo.ToString).Width = 75
        Next
        ' The article name is the one column the designer makes wider.
        DataGridStock.TableStyles(0).GridColumnStyles("articulo").Width = 200

    End Sub

    Private Sub MenuGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuGuardar.Click

        Dim vCamposGrid() As ColumnaGrid

        Dim i As Integer = 0

        ' Columns are saved by position with their MappingName. A width under 10 is stored as
        ' hidden with width 0, the same threshold GrabarGrid uses, so a column dragged to 8 pixels
        ' reloads hidden.
        For i = 0 To ElementosMenu

            ReDim Preserve vCamposGrid(i)
            With vCamposGrid(i)
                If DataGridStock.TableStyles(0).GridColumnStyles(i).Width < 10 Then
                    .CampoVisible = False
                    .AnchoCampo = 0
                Else
                    .CampoVisible = True
                    .AnchoCampo = DataGridStock.TableStyles(0).GridColumnStyles(i).Width
                End If

                .NombreCampo = DataGridStock.TableStyles(0).GridColumnStyles(i).MappingName
            End With

        Next

        GuardarCampos("Stock", vCamposGrid)

    End Sub

    ''' <summary>
    ''' Both events fill the boxes, so choosing a row by keyboard or by mouse gives the same result.
    ''' </summary>
    Private Sub DataGridStock_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridStock.CurrentCellChanged
        ClickGrid()
    End Sub

    Private Sub DataGridStock_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridStock.Click
        ClickGrid()
    End Sub

    Private Sub ClickGrid()

        ' CurrentRowIndex is -1 when no row is selected, for example when the grid is empty. The
        ' units box is cleared so that each count is typed fresh.
        If Not DataGridStock.CurrentRowIndex = -1 Then
            TextCodigo.Text = DataGridStock.Item(DataGridStock.CurrentRowIndex, 0).ToString
            TextArticulo.Text = DataGridStock.Item(DataGridStock.CurrentRowIndex, 1).ToString
            TextStockActual.Text = Format(DataGridStock.Item(DataGridStock.CurrentRowIndex, 2), MiFormato)
            TextUnidades.Text = ""
        End If

    End Sub

    Private Sub TextCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextCodigo.KeyPress

        Select Case e.KeyChar
            ' Enter in the code box resolves the article and moves focus to the units.
            Case ChrW(Keys.Enter)
                CargarArticulo()
        End Select

    End Sub

    Private Sub TextUnidades_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextUnidades.KeyPress

        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                ' Focus moves to the save button, so a second Enter presses it and saves the
                ' count.
                BotonGrabar.Focus()
        End Select

    End Sub

End Class
