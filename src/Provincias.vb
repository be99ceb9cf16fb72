''' <summary>
''' Mantenimiento de la tabla Provincias (menú Tablas - Provincias). El nombre es la clave: una
''' provincia elegida en el grid y cambiada se renombra. Los combos de provincia eligen el primer
''' elemento, así que la tabla nunca se deja vacía.
''' </summary>
Public Class Provincias

    ''' <summary>
    ''' Sql and Comando are shared by the form's methods. Each method assigns them before use, and
    ''' BotonEliminar_Click runs its own count query with them.
    ''' </summary>
    Dim Sql As String
    Dim Comando As OleDb.OleDbCommand

    Dim DataAdapterProvincias As OleDb.OleDbDataAdapter

    ''' <summary>
    ''' Upper bound of the column list set by ConfigurarGrid or MenuAnchoPorDefecto. MenuGuardar
    ''' loops up to it.
    ''' </summary>
    Dim ElementosMenu As Integer
    ' Provincia elegida en el grid; "" con Nuevo.
    Dim ProvinciaElegida As String = ""


    Private Sub BotonNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonNuevo.Click
        NuevaProvincia()
    End Sub

    Private Sub Provincias_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' NuevaProvincia also clears ProvinciaElegida, so the form opens ready to insert.
        ' ConfigurarGrid runs last and sets ElementosMenu.
        NuevaProvincia()
        CargarProvincias()
        ConfigurarGrid()
        Me.Tag = ""
    End Sub

    Private Sub CargarProvincias()

        Dim DataSetProvincias As New DataSet

        Me.Cursor = Cursors.WaitCursor

        ' A single column is selected, which is why ClickGrid reads only index 0.
        Sql = "SELECT provincia FROM Provincias ORDER BY provincia"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)

        DataAdapterProvincias = New OleDb.OleDbDataAdapter
        ' Without this mapping, Fill names the result "Table". The mapping renames it to
        ' "TablaProvincias", the name SetDataBinding binds to.
        DataAdapterProvincias.TableMappings.Add("Table", "TablaProvincias")
        DataAdapterProvincias.SelectCommand = Comando

        DataAdapterProvincias.Fill(DataSetProvincias)
        DataGridProvincias.SetDataBinding(DataSetProvincias, "TablaProvincias")

        DataSetProvincias.Dispose()

        Me.Cursor = Cursors.Arrow

    End Sub

    Private Sub NuevaProvincia()
        ' An empty ProvinciaElegida makes the next Grabar insert instead of renaming.
        ProvinciaElegida = ""
        TextProvincia.Text = ""
        TextProvincia.Focus()
    End Sub

    Private Sub BotonGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonGrabar.Click
        Me.Cursor = Cursors.WaitCursor
        GuardarProvincia()
        TextProvincia.Focus()
        Me.Cursor = Cursors.Arrow
    End Sub

    Public Sub ConfigurarGrid()

        Dim vCamposGrid() As ColumnaGrid

        ' LeerCampos fills vCamposGrid for "Provincias". Each NombreCampo must match a column
        ' style name in TableStyles(0).
        LeerCampos("Provincias", vCamposGrid)

        ElementosMenu = UBound(vCamposGrid)

        For i = 0 To ElementosMenu
            If vCamposGrid(i).CampoVisible.Equals(True) Then
                DataGridProvincias.TableStyles(0).GridColumnStyles(vCamposGrid(i).NombreCampo.ToString).Width = vCamposGrid(i).AnchoCampo
            Else
                DataGridProvincias.TableStyles(0).GridColumnStyles(vCamposGrid(i).NombreCampo.ToString).Width = 0
            End If
        Next

    End Sub

    Private Sub MenuAnchoPorDefecto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuAnchoPorDefecto.Click

        Dim vCamposGrid() As ColumnaGrid

        LeerCampos("Provincias", vCamposGrid)

        ElementosMenu = UBound(vCamposGrid)

        For i = 0 To ElementosMenu
            ' Every listed column becomes 75 wide on screen. The widths are stored only if
            ' MenuGuardar runs afterwards.
            DataGridProvincias.TableStyles(0).GridColumnStyles(vCamposGrid(i).NombreCampo.ToString).Width = 75
        Next

    End Sub

    Private Sub MenuGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuGuardar.Click

        Dim vCamposGrid() As ColumnaGrid

        Dim i As Integer = 0

        ' Columns are read by position up to ElementosMenu. ReDim Preserve grows the array by one
        ' slot per pass.
        For i = 0 To ElementosMenu

            ReDim Preserve vCamposGrid(i)
            With vCamposGrid(i)
                ' A width under 10 is saved as hidden with width 0. Otherwise the column is saved
                ' visible with its width.
                If DataGridProvincias.TableStyles(0).GridColumnStyles(i).Width < 10 Then
                    .CampoVisible = False
                    .AnchoCampo = 0
                Else
                    .CampoVisible = True
                    .AnchoCampo = DataGridProvincias.TableStyles(0).GridColumnStyles(i).Width
                End If

                .NombreCampo = DataGridProvincias.TableStyles(0).GridColumnStyles(i).MappingName
            End With

        Next

        GuardarCampos("Provincias", vCamposGrid)

    End Sub

    Public Sub GuardarProvincia()

        Dim Errores As String

        Errores = BuscarErrores()

        If Errores <> "" Then
            MsgBox(Errores)
        Else

            Sql = "SELECT COUNT(provincia) FROM Provincias WHERE provincia=?"
            Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
            ' The typed name is counted exactly as written in the box.
            Comando.Parameters.AddWithValue("@provincia", TextProvincia.Text)

            ' Si ya existe no hay nada que grabar.
            If CInt(Comando.ExecuteScalar().ToString) = 0 Then
                ' With a province chosen in the grid, that row is renamed; otherwise a new row is
                ' inserted. Example: choose "Leon", type "León" and save. If the count for "León"
                ' is 0, the "Leon" row becomes "León".
                If ProvinciaElegida <> "" Then
                    Sql = "UPDATE Provincias SET provincia=? WHERE provincia=?"
                    Comando.Parameters.Clear()
                    Comando.Parameters.AddWithValue("@provincia", TextProvincia.Text)
                    ' Positional parameters follow the ? order: the new name for SET, then the old
                    ' name for WHERE.
                    Comando.Parameters.AddWithValue("@provinciaelegida", ProvinciaElegida)
                Else
                    Sql = "INSERT INTO Provincias (provincia) VALUES (?)"
                    Comando.Parameters.Clear()
                    Comando.Parameters.AddWithValue("@provincia", TextProvincia.Text)
                End If

                Comando.CommandText = Sql
                Comando.ExecuteNonQuery()
            End If

            Comando.Dispose()
            CargarProvincias()
            ' The saved name becomes the chosen one, so a further edit renames this same row
            ' instead of adding another. This also happens when nothing was written because the
            ' name already existed.
            ProvinciaElegida = TextProvincia.Text

        End If

    End Sub

    Public Sub EliminarProvincia()

        Sql = "DELETE FROM Provincias WHERE provincia=?"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        ' The row is chosen by the text in the box, not by ProvinciaElegida. A name not in the
        ' table deletes nothing.
        Comando.Parameters.AddWithValue("@provincia", TextProvincia.Text)
        Comando.ExecuteNonQuery()

        Comando.Dispose()
        CargarProvincias()

    End Sub

    Private Sub BotonEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonEliminar.Click

        Dim Respuesta As MsgBoxResult

        Respuesta = MsgBox("¿Desea dar de baja la provincia '" & TextProvincia.Text & "'?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo)

        If Respuesta = MsgBoxResult.Yes Then
            ' Counts the rows with any other name. Example: if only "Soria" is left and "Soria" is
            ' typed, the count is 0 and the deletion is refused, so the table never becomes empty.
            Sql = "SELECT COUNT(provincia) FROM Provincias WHERE provincia<>?"
            Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
            Comando.Parameters.AddWithValue("@provincia", TextProvincia.Text)
            Dim Restantes As Integer = CInt(Comando.ExecuteScalar().ToString)
            Comando.Dispose()

            If Restantes = 0 Then
                MsgBox("No se puede borrar la última provincia")
            Else
                EliminarProvincia()
                MsgBox("Provincia dada de baja.")
                ' Clearing ProvinciaElegida here stops a later Grabar from trying to rename the
                ' row just deleted.
                NuevaProvincia()
            End If
        End If

    End Sub

    Private Function BuscarErrores() As String

        BuscarErrores = ""

        ' Blank is the only rejected value. Any other text is accepted and counted as a new name
        ' if no row matches it.
        If TextProvincia.Text = "" Then
            BuscarErrores = "El nombre de la provincia no puede estar en blanco."
        End If

    End Function

    Private Sub DataGridProvincias_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridProvincias.CurrentCellChanged
        ' CurrentCellChanged and Click both call ClickGrid, so keyboard and mouse moves select a
        ' province alike.
        ClickGrid()
    End Sub

    Private Sub TextProvincia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextProvincia.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                ' Enter sends focus to Grabar, so a name can be typed and saved without the mouse.
                BotonGrabar.Focus()
        End Select
    End Sub

    Private Sub Provincias_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' And Not 2L clears only that bit of VentanasAbiertas and leaves the others unchanged.
        VentanasAbiertas = VentanasAbiertas And Not 2L
    End Sub

    Private Sub DataGridProvincias_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridProvincias.Click
        ClickGrid()
    End Sub

    Private Sub ClickGrid()

        ' CurrentRowIndex is -1 when no row is current, and then neither the box nor
        ' ProvinciaElegida changes.
        If Not DataGridProvincias.CurrentRowIndex = -1 Then
            TextProvincia.Text = DataGridProvincias.Item(DataGridProvincias.CurrentRowIndex, 0).ToString
            ' Recording the name read from the grid is what turns the next Grabar into a rename of
            ' this row.
            ProvinciaElegida = TextProvincia.Text
        End If

    End Sub

End Class
