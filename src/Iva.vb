''' <summary>
''' Mantenimiento de la tabla Iva (menú Tablas - Iva). El código es el porcentaje mismo (0 a 255);
''' los tipos que usa el programa, el de minusvalía y el de la configuración, no se borran.
''' </summary>
Public Class Iva

    ''' <summary>
    ''' Sql and Comando are shared by the form's methods. Each query method assigns them before
    ''' using them, so no method depends on a value another one left behind.
    ''' </summary>
    Dim Sql As String
    Dim Comando As OleDb.OleDbCommand

    ''' <summary>
    ''' A new adapter is built on every CargarIva call. This field only keeps the latest one.
    ''' </summary>
    Dim DataAdapterIva As OleDb.OleDbDataAdapter

    ''' <summary>
    ''' Upper bound of the column list from the last LeerCampos call. MenuGuardar loops up to it, so
    ''' it is only meaningful after ConfigurarGrid (run at Load) or MenuAnchoPorDefecto has set it.
    ''' </summary>
    Dim ElementosMenu As Integer


    Private Sub BotonNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonNuevo.Click
        NuevoIva()
    End Sub

    Private Sub Iva_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The boxes are cleared, then the grid is filled, then ConfigurarGrid applies the stored
        ' widths and records ElementosMenu, which MenuGuardar needs later.
        NuevoIva()
        CargarIva()
        ConfigurarGrid()
        Me.Tag = ""
    End Sub

    Private Sub CargarIva()

        Dim DataSetIva As New DataSet

        Me.Cursor = Cursors.WaitCursor

        Sql = "SELECT codigoiva, descripcion FROM Iva ORDER BY codigoiva"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)

        DataAdapterIva = New OleDb.OleDbDataAdapter
        ' Without this mapping, Fill names the result "Table". The mapping renames it to
        ' "TablaIva", the member name SetDataBinding asks for next.
        DataAdapterIva.TableMappings.Add("Table", "TablaIva")
        DataAdapterIva.SelectCommand = Comando

        ' Rows come sorted by codigoiva, so the grid lists percentages in ascending order, e.g. 4,
        ' 10, 21.
        DataAdapterIva.Fill(DataSetIva)
        DataGridIva.SetDataBinding(DataSetIva, "TablaIva")

        DataSetIva.Dispose()

        Me.Cursor = Cursors.Arrow

    End Sub

    Private Sub NuevoIva()
        TextCodigo.Text = ""
        TextDescripcion.Text = ""
        ' Only the boxes are cleared and the grid is untouched. A following Grabar inserts, unless
        ' the typed percentage already exists.
        TextCodigo.Focus()
    End Sub

    Private Sub BotonGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonGrabar.Click
        Me.Cursor = Cursors.WaitCursor
        GuardarIva()
        TextCodigo.Focus()
        Me.Cursor = Cursors.Arrow
    End Sub

    Public Sub ConfigurarGrid()

        Dim vCamposGrid() As ColumnaGrid

        ' LeerCampos fills vCamposGrid for "Iva". Each NombreCampo must name a column style in
        ' TableStyles(0), because columns are looked up by that name below.
        LeerCampos("Iva", vCamposGrid)

        ElementosMenu = UBound(vCamposGrid)

        ' Visible columns get their stored width and hidden ones get 0. A width of 0 is under 10,
        ' so MenuGuardar will store such a column as hidden again.
        For i = 0 To ElementosMenu
            If vCamposGrid(i).CampoVisible.Equals(True) Then
                DataGridIva.TableStyles(0).GridColumnStyles(vCamposGrid(i).NombreCampo.ToString).Width = vCamposGrid(i).AnchoCampo
            Else
                DataGridIva.TableStyles(0).GridColumnStyles(vCamposGrid(i).NombreCampo.ToString).Width = 0
            End If
        Next

    End Sub

    Private Sub MenuAnchoPorDefecto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuAnchoPorDefecto.Click

        Dim vCamposGrid() As ColumnaGrid

        LeerCampos("Iva", vCamposGrid)

        ElementosMenu = UBound(vCamposGrid)

        For i = 0 To ElementosMenu
            ' Every listed column, hidden ones included, becomes 75 wide on screen. Nothing is
            ' stored unless MenuGuardar runs afterwards.
            DataGridIva.TableStyles(0).GridColumnStyles(vCamposGrid(i).NombreCampo.ToString).Width = 75
        Next

    End Sub

    Private Sub MenuGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuGuardar.Click

        Dim vCamposGrid() As ColumnaGrid

        Dim i As Integer = 0

        ' Columns are walked by position here, not by name. ReDim Preserve grows the array by one
        ' slot each pass and keeps the earlier entries.
        For i = 0 To ElementosMenu

            ReDim Preserve vCamposGrid(i)
            With vCamposGrid(i)
                ' Widths under 10 are stored as hidden with width 0. For example, a column dragged
                ' to 6 is saved hidden, while one at 120 is saved visible at 120.
                If DataGridIva.TableStyles(0).GridColumnStyles(i).Width < 10 Then
                    .CampoVisible = False
                    .AnchoCampo = 0
                Else
                    .CampoVisible = True
                    .AnchoCampo = DataGridIva.TableStyles(0).GridColumnStyles(i).Width
                End If

                ' MappingName is stored as the name, which is the key ConfigurarGrid looks the
                ' column up by next time.
                .NombreCampo = DataGridIva.TableStyles(0).GridColumnStyles(i).MappingName
            End With

        Next

        GuardarCampos("Iva", vCamposGrid)

    End Sub

    Public Sub GuardarIva()

        Dim Errores As String

        ' BuscarErrores returns "" for valid input. Otherwise its message is shown and nothing is
        ' written.
        Errores = BuscarErrores()

        If Errores <> "" Then
            MsgBox(Errores)
        Else

            Sql = "SELECT COUNT(codigoiva) FROM Iva WHERE codigoiva=?"
            Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
            ' CByte rounds to the nearest even number, so "12.5" passes BuscarErrores and is
            ' looked up and stored as 12.
            Comando.Parameters.AddWithValue("@codigoiva", CByte(TextCodigo.Text))

            ' A count of 1 means the percentage exists, so only its description is updated. Any
            ' other count inserts a new row. For example, saving 21 when 21 exists rewrites its
            ' description.
            If CInt(Comando.ExecuteScalar().ToString) = 1 Then
                Sql = "UPDATE Iva SET descripcion=? WHERE codigoiva=?"
                ' OleDb parameters are positional, so they must be added in the order of the ?
                ' marks: descripcion before codigoiva here, and the reverse for the INSERT.
                Comando.Parameters.Clear()
                Comando.Parameters.AddWithValue("@descripcion", TextDescripcion.Text)
                Comando.Parameters.AddWithValue("@codigoiva", CByte(TextCodigo.Text))
            Else
                Sql = "INSERT INTO Iva (codigoiva, descripcion) VALUES (?, ?)"
                Comando.Parameters.Clear()
                Comando.Parameters.AddWithValue("@codigoiva", CByte(TextCodigo.Text))
                Comando.Parameters.AddWithValue("@descripcion", TextDescripcion.Text)
            End If

            ' The same command object is reused with new text and parameters, keeping its
            ' connection.
            Comando.CommandText = Sql
            Comando.ExecuteNonQuery()

            Comando.Dispose()
            CargarIva()

        End If

    End Sub

    Public Sub EliminarIva()

        Sql = "DELETE FROM Iva WHERE codigoiva=?"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        ' Val reads the leading number of the text, e.g. Val("21%") gives 21. CByte then needs a
        ' result from 0 to 255.
        Comando.Parameters.AddWithValue("@codigoiva", CByte(Val(TextCodigo.Text)))
        Comando.ExecuteNonQuery()

        Comando.Dispose()
        CargarIva()

    End Sub

    Private Sub BotonEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonEliminar.Click

        Dim Respuesta As MsgBoxResult

        ' DefaultButton2 makes No the default button, so pressing Enter in the dialog cancels the
        ' deletion.
        Respuesta = MsgBox("¿Desea dar de baja el iva del '" & TextCodigo.Text & "'%?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo)

        If Respuesta = MsgBoxResult.Yes Then
            ' Albaranes y Clientes ponen estos tipos en sus combos de iva.
            If Val(TextCodigo.Text) = IvaMinusvalia Or Val(TextCodigo.Text) = IvaUsado Then
                MsgBox("No se puede borrar el iva de minusvalía (" & IvaMinusvalia & "%) ni el de la configuración (" & IvaUsado & "%)")
            Else
                EliminarIva()
                MsgBox("Iva dado de baja.")
                TextCodigo.Focus()
            End If
        End If

    End Sub

    Private Function BuscarErrores() As String

        BuscarErrores = ""

        ' OrElse stops at the first true test, so CDbl never sees non-numeric text: "abc" gets the
        ' range message without an exception. "300" and "-1" fail the range tests.
        If TextCodigo.Text = "" Or TextDescripcion.Text = "" Then
            BuscarErrores = "El porcentaje y la descripción del iva no pueden estar en blanco."
        ElseIf Not IsNumeric(TextCodigo.Text) OrElse CDbl(TextCodigo.Text) < 0 OrElse CDbl(TextCodigo.Text) > 255 Then
            BuscarErrores = "El iva debe ser un porcentaje de 0 a 255."
        End If

    End Function

    Private Sub DataGridIva_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridIva.CurrentCellChanged
        ' Keyboard moves between cells raise CurrentCellChanged and mouse clicks raise Click. Both
        ' fill the boxes from the current row.
        ClickGrid()
    End Sub

    Private Sub TextCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextCodigo.KeyPress
        Select Case e.KeyChar
            ' Enter moves on to the description and then to Grabar, so a rate can be typed and
            ' saved without the mouse.
            Case ChrW(Keys.Enter)
                TextDescripcion.Focus()
        End Select
    End Sub

    Private Sub TextDescripcion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextDescripcion.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                BotonGrabar.Focus()
        End Select
    End Sub

    Private Sub Iva_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' And Not 64L clears only that bit of VentanasAbiertas and keeps any other bits as they
        ' were.
        VentanasAbiertas = VentanasAbiertas And Not 64L
    End Sub

    Private Sub DataGridIva_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridIva.Click
        ClickGrid()
    End Sub

    Private Sub ClickGrid()

        ' CurrentRowIndex is -1 when the grid has no current row, as with an empty table. The
        ' boxes are then left unchanged.
        If Not DataGridIva.CurrentRowIndex = -1 Then
            ' Indexes 0 and 1 follow the column order of the SELECT in CargarIva (codigoiva,
            ' descripcion). Changing that query means changing these indexes.
            TextCodigo.Text = DataGridIva.Item(DataGridIva.CurrentRowIndex, 0).ToString
            TextDescripcion.Text = DataGridIva.Item(DataGridIva.CurrentRowIndex, 1).ToString
        End If

    End Sub

End Class
