''' <summary>
''' Mantenimiento de la tabla Vendedor (menú Tablas - Usuarios / técnicos, y Nuevo en la búsqueda
''' de técnicos). nombre es el nombre con el que se entra en el programa y nombretecnico el que
''' sale en los combos de técnicos; permisos 255 es administrador. Los códigos van de 0 a 99
''' (Albaranes y Configuracion los leen con dos cifras); el 0 'SIN TECNICO' no se borra.
''' La contraseña no sale en el grid y se guarda pasada por ContraseñaGuardada.
''' </summary>
Public Class Vendedor

    ''' <summary>
    ''' Sql and Comando are shared by every method of the form; each database step overwrites both
    ''' before using them, so neither carries a value from one call to the next.
    ''' </summary>
    Dim Sql As String
    Dim Comando As OleDb.OleDbCommand

    ''' <summary>
    ''' A new adapter replaces this one on each CargarVendedor call, so it only ever holds the
    ''' latest grid query.
    ''' </summary>
    Dim DataAdapterVendedor As OleDb.OleDbDataAdapter

    ''' <summary>
    ''' Holds the last index of the column list from LeerCampos, so MenuGuardar walks the same
    ''' number of grid columns that ConfigurarGrid or MenuAnchoPorDefecto read.
    ''' </summary>
    Dim ElementosMenu As Integer


    ''' <summary>
    ''' La contraseña tal como se guarda en Vendedor.contraseña. Autentificar compara con esta
    ''' misma llamada.
    ''' </summary>
    Friend Shared Function ContraseñaGuardada(ByVal Texto As String) As String
        ' GuardarVendedor stores passwords through this call and the comparison elsewhere repeats
        ' it, so the key text and both numbers must stay the same or stored values stop matching.
        Return TextoEncriptado("ORTOPEDIASCALDAVEX", 20, 1, Texto)
    End Function

    Private Sub BotonNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonNuevo.Click
        NuevoVendedor()
    End Sub

    Private Sub Vendedor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' NuevoVendedor proposes the next code before the grid loads, and ConfigurarGrid follows
        ' CargarVendedor because it finds column styles by the names of the bound query's columns.
        NuevoVendedor()
        CargarVendedor()
        ConfigurarGrid()
        Me.Tag = ""
    End Sub

    ''' <summary>
    ''' Each call builds a fresh DataSet and rebinds the grid, so saved or deleted rows show at
    ''' once; the SELECT column order fixes the indexes ClickGrid reads.
    ''' </summary>
    Private Sub CargarVendedor()

        Dim DataSetVendedor As New DataSet

        Me.Cursor = Cursors.WaitCursor

        ' Sin la contraseña.
        Sql = "SELECT codigovendedor, nombre, permisos, domicilio, cif, tecnico, nombretecnico, baja FROM Vendedor ORDER BY codigovendedor"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)

        DataAdapterVendedor = New OleDb.OleDbDataAdapter
        ' Fill names its first result table "Table"; this mapping renames it so SetDataBinding can
        ' find it as TablaVendedor.
        DataAdapterVendedor.TableMappings.Add("Table", "TablaVendedor")
        DataAdapterVendedor.SelectCommand = Comando

        DataAdapterVendedor.Fill(DataSetVendedor)
        DataGridVendedor.SetDataBinding(DataSetVendedor, "TablaVendedor")

        DataSetVendedor.Dispose()

        Me.Cursor = Cursors.Arrow

    End Sub

    Private Sub NuevoVendedor()
        UltimoVendedor()
        TextNombre.Text = ""
        TextContraseña.Text = ""
        TextPermisos.Text = "0"
        TextDomicilio.Text = ""
        TextCif.Text = ""
        CheckTecnico.Checked = False
        TextNombreTecnico.Text = ""
        CheckBaja.Checked = False
        TextCodigo.Focus()
    End Sub

    ''' <summary>
    ''' Proposes MAX plus one as the next code, so with codes up to 7 the form offers 8; with 99 in
    ''' use it offers 100, which BuscarErrores rejects.
    ''' </summary>
    Private Sub UltimoVendedor()
        Dim Max As Long
        Sql = "SELECT MAX(codigovendedor) FROM Vendedor"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        ' On an empty table MAX yields DBNull, whose ToString is an empty string, so IsNumeric
        ' fails, Max stays 0 and the proposed code is 1.
        Dim Resultado As String = Comando.ExecuteScalar.ToString
        If IsNumeric(Resultado) Then Max = CLng(Resultado)
        Comando.Dispose()
        TextCodigo.Text = Max + 1
    End Sub

    Private Sub BotonGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonGrabar.Click
        Me.Cursor = Cursors.WaitCursor
        GuardarVendedor()
        TextCodigo.Focus()
        Me.Cursor = Cursors.Arrow
    End Sub

    Public Sub ConfigurarGrid()

        Dim vCamposGrid() As ColumnaGrid

        ' LeerCampos fills the saved layout for "Vendedor"; visible columns get their saved width
        ' and hidden ones width 0, matched by column name.
        LeerCampos("Vendedor", vCamposGrid)

        ElementosMenu = UBound(vCamposGrid)

        For i = 0 To ElementosMenu
            If vCamposGrid(i).CampoVisible.Equals(True) Then
                DataGridVendedor.TableStyles(0).GridColumnStyles(vCamposGrid(i).NombreCampo.ToString).Width = vCamposGrid(i).AnchoCampo
            Else
                DataGridVendedor.TableStyles(0).GridColumnStyles(vCamposGrid(i).NombreCampo.ToString).Width = 0
            End If
        Next

    End Sub

    Private Sub MenuAnchoPorDefecto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuAnchoPorDefecto.Click

        Dim vCamposGrid() As ColumnaGrid

        ' Every listed column is set to 75, hidden ones included, so they show again; nothing is
        ' stored until MenuGuardar runs.
        LeerCampos("Vendedor", vCamposGrid)

        ElementosMenu = UBound(vCamposGrid)

        For i = 0 To ElementosMenu
            DataGridVendedor.TableStyles(0).GridColumnStyles(vCamposGrid(i).NombreCampo.ToString).Width = 75
        Next

    End Sub

    ''' <summary>
    ''' Rebuilds the layout from the grid by position, so the loop depends on ElementosMenu having
    ''' been set by an earlier ConfigurarGrid or MenuAnchoPorDefecto.
    ''' </summary>
    Private Sub MenuGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuGuardar.Click

        Dim vCamposGrid() As ColumnaGrid

        Dim i As Integer = 0

        For i = 0 To ElementosMenu

            ReDim Preserve vCamposGrid(i)
            With vCamposGrid(i)
                ' A width under 10 counts as hidden, so a column dragged to 8 pixels is saved with
                ' CampoVisible False and width 0.
                If DataGridVendedor.TableStyles(0).GridColumnStyles(i).Width < 10 Then
                    .CampoVisible = False
                    .AnchoCampo = 0
                Else
                    .CampoVisible = True
                    .AnchoCampo = DataGridVendedor.TableStyles(0).GridColumnStyles(i).Width
                End If

                ' MappingName is stored so the next ConfigurarGrid can find the column by name
                ' instead of by position.
                .NombreCampo = DataGridVendedor.TableStyles(0).GridColumnStyles(i).MappingName
            End With

        Next

        GuardarCampos("Vendedor", vCamposGrid)

    End Sub

    Public Sub GuardarVendedor()

        Dim Errores As String

        Errores = BuscarErrores()

        If Errores <> "" Then
            MsgBox(Errores)
        Else

            ' Counts rows with the typed code to choose between UPDATE (count 1) and INSERT (any
            ' other count), reusing the same command afterwards.
            Sql = "SELECT COUNT(codigovendedor) FROM Vendedor WHERE codigovendedor=?"
            Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
            Comando.Parameters.AddWithValue("@codigovendedor", CByte(TextCodigo.Text))

            ' OleDb binds ? placeholders by position, not by the parameter names, so each
            ' AddWithValue order below must match the order of its SQL text.
            If CInt(Comando.ExecuteScalar().ToString) = 1 Then
                ' Con la contraseña en blanco se deja la que tenía.
                If TextContraseña.Text = "" Then
                    Sql = "UPDATE Vendedor SET nombre=?, permisos=?, domicilio=?, cif=?, tecnico=?, nombretecnico=?, baja=? WHERE codigovendedor=?"
                Else
                    Sql = "UPDATE Vendedor SET nombre=?, permisos=?, domicilio=?, cif=?, tecnico=?, nombretecnico=?, baja=?, contraseña=? WHERE codigovendedor=?"
                End If
                Comando.Parameters.Clear()
                Comando.Parameters.AddWithValue("@nombre", TextNombre.Text)
                Comando.Parameters.AddWithValue("@permisos", CByte(TextPermisos.Text))
                Comando.Parameters.AddWithValue("@domicilio", TextDomicilio.Text)
                Comando.Parameters.AddWithValue("@cif", TextCif.Text)
                Comando.Parameters.AddWithValue("@tecnico", CheckTecnico.Checked)
                Comando.Parameters.AddWithValue("@nombretecnico", TextNombreTecnico.Text)
                Comando.Parameters.AddWithValue("@baja", CheckBaja.Checked)
                ' The password parameter is added only when the SQL has the extra placeholder,
                ' keeping placeholder and parameter counts equal.
                If TextContraseña.Text <> "" Then
                    Comando.Parameters.AddWithValue("@contraseña", ContraseñaGuardada(TextContraseña.Text))
                End If
                ' The code goes last because it fills the WHERE placeholder at the end of both
                ' UPDATE texts.
                Comando.Parameters.AddWithValue("@codigovendedor", CByte(TextCodigo.Text))
            Else
                Sql = "INSERT INTO Vendedor (codigovendedor, nombre, contraseña, permisos, domicilio, cif, tecnico, nombretecnico, baja) " _
                & "VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?)"
                Comando.Parameters.Clear()
                Comando.Parameters.AddWithValue("@codigovendedor", CByte(TextCodigo.Text))
                Comando.Parameters.AddWithValue("@nombre", TextNombre.Text)
                ' On insert a blank password is still passed through ContraseñaGuardada, so the
                ' new row stores the converted form of an empty string.
                Comando.Parameters.AddWithValue("@contraseña", ContraseñaGuardada(TextContraseña.Text))
                Comando.Parameters.AddWithValue("@permisos", CByte(TextPermisos.Text))
                Comando.Parameters.AddWithValue("@domicilio", TextDomicilio.Text)
                Comando.Parameters.AddWithValue("@cif", TextCif.Text)
                Comando.Parameters.AddWithValue("@tecnico", CheckTecnico.Checked)
                Comando.Parameters.AddWithValue("@nombretecnico", TextNombreTecnico.Text)
                Comando.Parameters.AddWithValue("@baja", CheckBaja.Checked)
            End If

            ' The command was created with the COUNT query, so its text must be replaced here
            ' before it runs.
            Comando.CommandText = Sql
            Comando.ExecuteNonQuery()

            Comando.Dispose()
            ' The box is cleared so a following save of the same row, with nothing typed, keeps
            ' the stored password.
            TextContraseña.Text = ""
            CargarVendedor()

        End If

    End Sub

    Public Sub EliminarVendedor()

        Sql = "DELETE FROM Vendedor WHERE codigovendedor=?"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        ' Val gives 0 for text that doesn't start with a number, and CByte raises an overflow
        ' above 255, as with 300.
        Comando.Parameters.AddWithValue("@codigovendedor", CByte(Val(TextCodigo.Text)))
        Comando.ExecuteNonQuery()

        Comando.Dispose()
        CargarVendedor()

    End Sub

    Private Sub BotonEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonEliminar.Click

        Dim Respuesta As MsgBoxResult

        ' DefaultButton2 makes No the default answer; Yes deletes the row through EliminarVendedor
        ' rather than setting the baja column.
        Respuesta = MsgBox("¿Desea dar de baja el usuario / técnico de código '" & TextCodigo.Text & "'?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo)

        If Respuesta = MsgBoxResult.Yes Then
            ' El 0 es el técnico por defecto de CargarTecnico.
            If Val(TextCodigo.Text) = 0 Then
                MsgBox("No se puede borrar el técnico 'SIN TECNICO'")
            Else
                EliminarVendedor()
                MsgBox("Usuario / técnico dado de baja.")
                TextCodigo.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns only the first failing rule, or an empty string when all pass; for example, code
    ''' "100" gives the second message and permisos "256" the third.
    ''' </summary>
    Private Function BuscarErrores() As String

        BuscarErrores = ""

        If TextCodigo.Text = "" Or TextNombre.Text = "" Then
            BuscarErrores = "El código y el nombre de usuario no pueden estar en blanco."
        ElseIf Not IsNumeric(TextCodigo.Text) OrElse CDbl(TextCodigo.Text) < 0 OrElse CDbl(TextCodigo.Text) > 99 Then
            BuscarErrores = "El código debe ser un número de 0 a 99."
        ElseIf Not IsNumeric(TextPermisos.Text) OrElse CDbl(TextPermisos.Text) < 0 OrElse CDbl(TextPermisos.Text) > 255 Then
            BuscarErrores = "Los permisos deben ser un número de 0 a 255 (255 = administrador)."
        End If

    End Function

    Private Sub DataGridVendedor_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridVendedor.CurrentCellChanged
        ' Both this event and the Click handler call ClickGrid, so a row reached with the keyboard
        ' or the mouse fills the fields.
        ClickGrid()
    End Sub

    Private Sub TextCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextCodigo.KeyPress
        ' Enter moves focus through code, name, password, permisos, domicilio, cif and technician
        ' name to the save button; the two checkboxes are left out of this chain.
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                TextNombre.Focus()
        End Select
    End Sub

    Private Sub TextNombre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextNombre.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                TextContraseña.Focus()
        End Select
    End Sub

    Private Sub TextContraseña_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextContraseña.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                TextPermisos.Focus()
        End Select
    End Sub

    Private Sub TextPermisos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextPermisos.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                TextDomicilio.Focus()
        End Select
    End Sub

    Private Sub TextDomicilio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextDomicilio.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                TextCif.Focus()
        End Select
    End Sub

    Private Sub TextCif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextCif.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                TextNombreTecnico.Focus()
        End Select
    End Sub

    Private Sub TextNombreTecnico_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextNombreTecnico.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                BotonGrabar.Focus()
        End Select
    End Sub

    Private Sub Vendedor_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' And Not 32L clears only the 32 bit of the shared mask and leaves every other bit, so 36
        ' becomes 4.
        VentanasAbiertas = VentanasAbiertas And Not 32L
    End Sub

    Private Sub DataGridVendedor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridVendedor.Click
        ClickGrid()
    End Sub

    Private Sub ClickGrid()

        ' CurrentRowIndex is -1 when the grid has no current row, and then the fields are left
        ' untouched.
        If Not DataGridVendedor.CurrentRowIndex = -1 Then
            ' The indexes follow the SELECT in CargarVendedor: 0 code, 1 nombre, 2 permisos, 3
            ' domicilio, 4 cif, 5 tecnico, 6 nombretecnico, 7 baja; changing that query means
            ' changing these.
            TextCodigo.Text = DataGridVendedor.Item(DataGridVendedor.CurrentRowIndex, 0).ToString
            TextNombre.Text = DataGridVendedor.Item(DataGridVendedor.CurrentRowIndex, 1).ToString
            ' The password is not in the grid, so the box is blanked and a save without typing one
            ' keeps the stored value.
            TextContraseña.Text = ""
            TextPermisos.Text = DataGridVendedor.Item(DataGridVendedor.CurrentRowIndex, 2).ToString
            TextDomicilio.Text = DataGridVendedor.Item(DataGridVendedor.CurrentRowIndex, 3).ToString
            TextCif.Text = DataGridVendedor.Item(DataGridVendedor.CurrentRowIndex, 4).ToString
            TextNombreTecnico.Text = DataGridVendedor.Item(DataGridVendedor.CurrentRowIndex, 6).ToString

            CheckTecnico.Checked = ChequearCampo(DataGridVendedor.Item(DataGridVendedor.CurrentRowIndex, 5).ToString)
            CheckBaja.Checked = ChequearCampo(DataGridVendedor.Item(DataGridVendedor.CurrentRowIndex, 7).ToString)
        End If

    End Sub

End Class
