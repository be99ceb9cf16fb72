''' <summary>
''' Maintains the FormaPago table of payment methods: a grid lists every row, while code and
''' description boxes and a bank check box and combo edit one row at a time. On load the bank combo
''' is filled first, because the form reset picks its first item; then the grid is bound and given
''' column widths from stored settings. Clicking or moving in the grid copies the current row into
''' the edit controls. Saving and deleting use the code box as the key and then reload the grid. The
''' Sql and Comando fields are shared and overwritten by each query method in turn.
''' </summary>
Public Class FormaPago

    Dim Sql As String
    Dim Comando As OleDb.OleDbCommand

    Dim DataAdapterFormaPago As OleDb.OleDbDataAdapter
    Dim DataTableFormaPago As DataTable

    ''' <summary>
    ''' Upper index of the column array read in ConfigurarGrid; MenuGuardar_Click loops up to this
    ''' value, so a grid configuration must have run before that menu is used.
    ''' </summary>
    Dim ElementosMenu As Integer
    Dim PrimerRegistro As Boolean


    Private Sub BotonNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonNuevo.Click
        NuevoFormaPago()
    End Sub

    Private Sub FormaPago_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CargarBancos()
        NuevoFormaPago()
        CargarFormaPago()
        ConfigurarGrid()
        Me.Tag = ""
    End Sub

    ''' <summary>
    ''' Returns the bank in the same "0000  name" form as the combo items, so assigning it to
    ''' ComboBanco.Text matches an item; for example code 7 named X gives "0007  X". Returns an
    ''' empty string when no bank has that code.
    ''' </summary>
    Private Function BuscarBanco(ByVal Codigo As Long) As String
        Sql = "SELECT codigobanco,banco FROM Bancos WHERE codigobanco=" & Codigo
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)

        Dim DataReaderFormaPago As OleDb.OleDbDataReader
        DataReaderFormaPago = Comando.ExecuteReader

        If DataReaderFormaPago.Read Then
            BuscarBanco = Format(DataReaderFormaPago(0), "0000") & "  " & DataReaderFormaPago(1).ToString
        Else
            BuscarBanco = ""
        End If

        DataReaderFormaPago.Close()
        Comando.Dispose()

    End Function

    ''' <summary>
    ''' Reloads the whole table on every call. The mapping renames the adapter's default "Table"
    ''' result to "TablaFormaPago" so that the grid's binding member matches.
    ''' </summary>
    Private Sub CargarFormaPago()

        Dim DataSetFormaPago As New DataSet

        Me.Cursor = Cursors.WaitCursor

        Sql = "SELECT * FROM FormaPago"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)

        DataAdapterFormaPago = New OleDb.OleDbDataAdapter
        DataAdapterFormaPago.TableMappings.Add("Table", "TablaFormaPago")
        DataAdapterFormaPago.SelectCommand = Comando

        DataAdapterFormaPago.Fill(DataSetFormaPago)
        DataGridFormaPago.SetDataBinding(DataSetFormaPago, "TablaFormaPago")

        DataSetFormaPago.Dispose()

        Me.Cursor = Cursors.Arrow

    End Sub
    Public Sub CargarBancos()

        ComboBanco.Items.Clear()
        ' Sorts by the result of the comparison rather than by the code itself, so the order among
        ' nonzero codes is not set by this clause.
        Sql = "SELECT codigobanco,banco FROM Bancos ORDER BY codigobanco<>0"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)

        Dim DataReaderBanco As OleDb.OleDbDataReader
        DataReaderBanco = Comando.ExecuteReader
        While DataReaderBanco.Read
            ComboBanco.Items.Add(Format(DataReaderBanco(0), "0000") & "  " & DataReaderBanco(1).ToString)
        End While

        DataReaderBanco.Close()

    End Sub

    ''' <summary>
    ''' ComboBanco.Items(0) needs at least one bank loaded, which is why CargarBancos runs before
    ''' this in FormaPago_Load.
    ''' </summary>
    Private Sub NuevoFormaPago()
        TextCodigo.Text = ""
        TextFormaPago.Text = ""
        TextCodigo.Focus()
        ComboBanco.Text = ComboBanco.Items(0).ToString
        CheckBanco.Checked = False
        ComboBanco.Enabled = False
    End Sub

    Private Sub BotonGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonGrabar.Click
        Me.Cursor = Cursors.WaitCursor
        GuardarFormaPago()
        TextCodigo.Focus()
        Me.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Each saved column is looked up by name; visible ones get their stored width and hidden ones
    ''' get width 0, which hides them in the grid.
    ''' </summary>
    Public Sub ConfigurarGrid()

        Dim vCamposGrid() As ColumnaGrid

        LeerCampos("FormaPago", vCamposGrid)

        ElementosMenu = UBound(vCamposGrid)

        For i = 0 To ElementosMenu
            If vCamposGrid(i).CampoVisible.Equals(True) Then
                DataGridFormaPago.TableStyles(0).GridColumnStyles(vCamposGrid(i).NombreCampo.ToString).Width = vCamposGrid(i).AnchoCampo
            Else
                DataGridFormaPago.TableStyles(0).GridColumnStyles(vCamposGrid(i).NombreCampo.ToString).Width = 0
            End If
        Next

    End Sub

    ''' <summary>
    ''' Sets every listed column to width 75, hidden ones included. Nothing is stored until
    ''' MenuGuardar is used.
    ''' </summary>
    Private Sub MenuAnchoPorDefecto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuAnchoPorDefecto.Click

        Dim vCamposGrid() As ColumnaGrid

        LeerCampos("FormaPago", vCamposGrid)

        ElementosMenu = UBound(vCamposGrid)

        For i = 0 To ElementosMenu
            DataGridFormaPago.TableStyles(0).GridColumnStyles(vCamposGrid(i).NombreCampo.ToString).Width = 75
        Next

    End Sub

    ''' <summary>
    ''' Reads the grid columns by position. A width under 10 counts as hidden, so width 8 is saved
    ''' as invisible with width 0, while width 120 is saved as visible with width 120.
    ''' </summary>
    Private Sub MenuGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuGuardar.Click

        Dim vCamposGrid() As ColumnaGrid


        Dim i As Integer = 0

        For i = 0 To ElementosMenu

            ReDim Preserve vCamposGrid(i)
            With vCamposGrid(i)
                If DataGridFormaPago.TableStyles(0).GridColumnStyles(i).Width < 10 Then
                    .CampoVisible = False
                    .AnchoCampo = 0
                Else
                    .CampoVisible = True
                    .AnchoCampo = DataGridFormaPago.TableStyles(0).GridColumnStyles(i).Width
                End If

                .NombreCampo = DataGridFormaPago.TableStyles(0).GridColumnStyles(i).MappingName
            End With

        Next

        GuardarCampos("FormaPago", vCamposGrid)

    End Sub

    ''' <summary>
    ''' Acts as an insert-or-update keyed on the code text. The bank code is always written, even
    ''' when the check box is clear, and cobrado is 1 only when it is ticked.
    ''' </summary>
    Public Sub GuardarFormaPago()

        Dim Errores As String
        Dim Cobrado As Byte = 0

        If CheckBanco.Checked = True Then
            Cobrado = 1
        End If

        Errores = BuscarErrores()

        If Errores <> "" Then
            MsgBox(Errores)
        Else

            Sql = "SELECT COUNT(codigopago) FROM FormaPago WHERE codigopago=?"
            Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
            Comando.Parameters.AddWithValue("@codigopago", TextCodigo.Text)

            ' Exactly one matching row means update; any other count falls through to insert.
            If CInt(Comando.ExecuteScalar().ToString) = 1 Then
                Sql = "UPDATE FormaPago SET descripcion=?, codigobanco=?, cobrado=? WHERE codigopago=?"
                ' The same command object is reused. Its parameters are cleared, and CommandText
                ' is replaced before execution. OleDb binds "?" placeholders by position, so each
                ' parameter list follows the column order of its own statement.
                Comando.Parameters.Clear()
                Comando.Parameters.AddWithValue("@descripcion", TextFormaPago.Text)
                ' The first four characters of the combo text are the zero-padded bank code, for
                ' example "0007" becomes 7. CShort throws if they are not numeric.
                Comando.Parameters.AddWithValue("@codigobanco", CShort(Microsoft.VisualBasic.Left(ComboBanco.Text, 4)))
                Comando.Parameters.AddWithValue("@cobrado", Cobrado)
                Comando.Parameters.AddWithValue("@codigopago", TextCodigo.Text)
            Else
                Sql = "INSERT INTO FormaPago (codigopago, descripcion, cobrado, codigobanco) " _
                & "VALUES (?, ?, ?, ?)"
                Comando.Parameters.Clear()
                Comando.Parameters.AddWithValue("@codigopago", TextCodigo.Text)
                Comando.Parameters.AddWithValue("@descripcion", TextFormaPago.Text)
                Comando.Parameters.AddWithValue("@cobrado", Cobrado)
                Comando.Parameters.AddWithValue("@codigobanco", CShort(Microsoft.VisualBasic.Left(ComboBanco.Text, 4)))
            End If

            Comando.CommandText = Sql
            Comando.ExecuteNonQuery()

            Comando.Dispose()
            CargarFormaPago()

        End If

    End Sub


    ''' <summary>
    ''' Deletes whatever row matches the code box without asking. The confirmation and the
    ''' protected-code check live in BotonEliminar_Click.
    ''' </summary>
    Public Sub EliminarFormaPago()

        Sql = "DELETE FROM FormaPago WHERE codigopago=?"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        Comando.Parameters.AddWithValue("@codigopago", TextCodigo.Text)
        Comando.ExecuteNonQuery()

        Comando.Dispose()
        CargarFormaPago()

    End Sub

    Private Sub BotonEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonEliminar.Click

        Dim Respuesta As MsgBoxResult

        ' DefaultButton2 makes No the default answer, so pressing Enter does not delete.
        Respuesta = MsgBox("¿Desea dar de baja la forma de pago de código '" & TextCodigo.Text & "'?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo)

        If Respuesta = MsgBoxResult.Yes Then
            ' These three codes are never deleted, in any case, as the DELETE matches them in any
            ' case; the check runs only after the user confirms.
            If UCase(TextCodigo.Text) = "CO" Or UCase(TextCodigo.Text) = "EN" Or UCase(TextCodigo.Text) = "TPV" Then
                MsgBox("No se puede borrar las formas de pago 'CONTADO', 'ENDOSO' y 'TPV'")
            Else
                EliminarFormaPago()
                MsgBox("Forma de pago dada de baja.")
                TextCodigo.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns an empty string when both fields are filled; the bank selection is not checked here.
    ''' </summary>
    Private Function BuscarErrores() As String

        BuscarErrores = ""

        If TextCodigo.Text = "" Or TextFormaPago.Text = "" Then
            BuscarErrores = "La descripcion y código de la forma de pago no pueden estar en blanco."
        End If

    End Function

    Private Sub DataGridFormaPago_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridFormaPago.CurrentCellChanged
        ClickGrid()
    End Sub

    ''' <summary>
    ''' Enter moves focus from the code to the description, and from there to the save button,
    ''' without saving.
    ''' </summary>
    Private Sub TextCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextCodigo.KeyPress
        PrimerRegistro = True

        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                TextFormaPago.Focus()
        End Select

    End Sub

    Private Sub TextFormaPago_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextFormaPago.KeyPress
        PrimerRegistro = True

        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                BotonGrabar.Focus()
        End Select


    End Sub

    Private Sub FormaPago_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Clears bit 128 and keeps every other bit; for example 130 becomes 2.
        VentanasAbiertas = VentanasAbiertas And Not 128L
    End Sub

    Private Sub DataGridFormaPago_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridFormaPago.Click
        ClickGrid()
    End Sub

    ''' <summary>
    ''' CurrentRowIndex is -1 when the grid has no current row. Columns 0 to 3 are read by position
    ''' as code, description, cobrado flag and bank code.
    ''' </summary>
    Private Sub ClickGrid()

        If Not DataGridFormaPago.CurrentRowIndex = -1 Then

            TextCodigo.Text = DataGridFormaPago.Item(DataGridFormaPago.CurrentRowIndex, 0).ToString
            TextFormaPago.Text = DataGridFormaPago.Item(DataGridFormaPago.CurrentRowIndex, 1).ToString


            Try
                ' Any value that cannot convert to Boolean, such as an empty cell, falls to the
                ' Catch and leaves the bank controls cleared and disabled.
                CheckBanco.Checked = CBool(DataGridFormaPago.Item(DataGridFormaPago.CurrentRowIndex, 2).ToString)
                ComboBanco.Enabled = CheckBanco.Checked
            Catch
                CheckBanco.Checked = False
                ComboBanco.Enabled = False
            End Try

            If CheckBanco.Checked = True Then
                Try
                    ' A bank value that cannot convert to Long throws. The check box is then
                    ' cleared and the user is told to register a bank.
                    ComboBanco.Text = BuscarBanco(CLng(DataGridFormaPago.Item(DataGridFormaPago.CurrentRowIndex, 3)))
                Catch
                    CheckBanco.Checked = False
                    MsgBox("Debe dar de alta un banco en el menú Tablas-Bancos")
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' The combo is enabled only while the check box is ticked, matching how ClickGrid sets it.
    ''' </summary>
    Private Sub CheckBanco_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBanco.Click
        If CheckBanco.Checked = True Then
            ComboBanco.Enabled = True
        Else
            ComboBanco.Enabled = False
        End If
    End Sub

End Class
