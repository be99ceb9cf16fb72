''' <summary>
''' Mantenimiento de la tabla Bancos (menú Tablas - Bancos). FormaPago lee el código con cuatro
''' cifras, así que los códigos van de 0 a 9999; el banco 0 'NO OPERATIVO' no se borra.
''' </summary>
Public Class Bancos

    ''' <summary>
    ''' Sql and Comando are shared by every query method; each method builds a new command and
    ''' overwrites them, so none of them keeps a command between calls.
    ''' </summary>
    Dim Sql As String
    Dim Comando As OleDb.OleDbCommand

    Dim DataAdapterBancos As OleDb.OleDbDataAdapter

    ''' <summary>
    ''' Upper index of the column list read by ConfigurarGrid or MenuAnchoPorDefecto; MenuGuardar
    ''' loops up to it, so one of those must run first, as Bancos_Load does.
    ''' </summary>
    Dim ElementosMenu As Integer


    Private Sub BotonNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonNuevo.Click
        NuevoBanco()
    End Sub

    Private Sub Bancos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' NuevoBanco proposes the next free code, then the grid is loaded, and ConfigurarGrid
        ' applies the stored column widths after the grid has been bound.
        NuevoBanco()
        CargarBancos()
        ConfigurarGrid()
        Me.Tag = ""
    End Sub

    Private Sub CargarBancos()

        Dim DataSetBancos As New DataSet

        Me.Cursor = Cursors.WaitCursor

        Sql = "SELECT codigobanco, banco, cuenta FROM Bancos ORDER BY codigobanco"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)

        DataAdapterBancos = New OleDb.OleDbDataAdapter
        ' The adapter names its table "Table"; renaming it lets SetDataBinding below find it as
        ' TablaBancos.
        DataAdapterBancos.TableMappings.Add("Table", "TablaBancos")
        DataAdapterBancos.SelectCommand = Comando

        DataAdapterBancos.Fill(DataSetBancos)
        DataGridBancos.SetDataBinding(DataSetBancos, "TablaBancos")

        DataSetBancos.Dispose()

        Me.Cursor = Cursors.Arrow

    End Sub

    Private Sub NuevoBanco()
        UltimoBanco()
        TextBanco.Text = ""
        TextCuenta.Text = ""
        TextCodigo.Focus()
    End Sub

    ''' <summary>
    ''' MAX on an empty table gives a null, whose string is not numeric, so Max stays 0 and the
    ''' proposed code is 1; with 12 as the highest code it proposes 13.
    ''' </summary>
    Private Sub UltimoBanco()
        Dim Max As Long
        Sql = "SELECT MAX(codigobanco) FROM Bancos"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        Dim Resultado As String = Comando.ExecuteScalar.ToString
        If IsNumeric(Resultado) Then Max = CLng(Resultado)
        Comando.Dispose()
        ' If the highest code is 9999, the proposed 10000 is refused by BuscarErrores when saving.
        TextCodigo.Text = Max + 1
    End Sub

    Private Sub BotonGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonGrabar.Click
        Me.Cursor = Cursors.WaitCursor
        GuardarBanco()
        TextCodigo.Focus()
        Me.Cursor = Cursors.Arrow
    End Sub

    Public Sub ConfigurarGrid()

        Dim vCamposGrid() As ColumnaGrid

        LeerCampos("Bancos", vCamposGrid)

        ' UBound is the last index, so the loop covers every column read, including the last.
        ElementosMenu = UBound(vCamposGrid)

        For i = 0 To ElementosMenu
            If vCamposGrid(i).CampoVisible.Equals(True) Then
                DataGridBancos.TableStyles(0).GridColumnStyles(vCamposGrid(i).NombreCampo.ToString).Width = vCamposGrid(i).AnchoCampo
            Else
                DataGridBancos.TableStyles(0).GridColumnStyles(vCamposGrid(i).NombreCampo.ToString).Width = 0
            End If
        Next

    End Sub

    Private Sub MenuAnchoPorDefecto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuAnchoPorDefecto.Click

        Dim vCamposGrid() As ColumnaGrid

        LeerCampos("Bancos", vCamposGrid)

        ElementosMenu = UBound(vCamposGrid)

        For i = 0 To ElementosMenu
            ' Every column gets 75 pixels; nothing is stored until MenuGuardar runs.
            DataGridBancos.TableStyles(0).GridColumnStyles(vCamposGrid(i).NombreCampo.ToString).Width = 75
        Next

    End Sub

    Private Sub MenuGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuGuardar.Click

        Dim vCamposGrid() As ColumnaGrid

        Dim i As Integer = 0

        For i = 0 To ElementosMenu

            ' Columns are saved by index in the grid's order; a width under 10 pixels is stored as
            ' hidden with width 0, which ConfigurarGrid then applies.
            ReDim Preserve vCamposGrid(i)
            With vCamposGrid(i)
                If DataGridBancos.TableStyles(0).GridColumnStyles(i).Width < 10 Then
                    .CampoVisible = False
                    .AnchoCampo = 0
                Else
                    .CampoVisible = True
                    .AnchoCampo = DataGridBancos.TableStyles(0).GridColumnStyles(i).Width
                End If

                .NombreCampo = DataGridBancos.TableStyles(0).GridColumnStyles(i).MappingName
            End With

        Next

        GuardarCampos("Bancos", vCamposGrid)

    End Sub

    Public Sub GuardarBanco()

        Dim Errores As String

        Errores = BuscarErrores()

        If Errores <> "" Then
            MsgBox(Errores)
        Else

            ' A count of exactly 1 means the code exists and is updated; otherwise a row is
            ' inserted.
            Sql = "SELECT COUNT(codigobanco) FROM Bancos WHERE codigobanco=?"
            Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
            ' BuscarErrores keeps the code within 0 to 9999, so it fits a Short, but a decimal
            ' passes that check and CShort rounds it, e.g. "7.6" is saved as 8.
            Comando.Parameters.AddWithValue("@codigobanco", CShort(TextCodigo.Text))

            If CInt(Comando.ExecuteScalar().ToString) = 1 Then
                ' OleDb binds by position, so the parameters are added in the order banco, cuenta,
                ' codigobanco to match the markers.
                Sql = "UPDATE Bancos SET banco=?, cuenta=? WHERE codigobanco=?"
                ' The count command is reused: its parameters are cleared here and its text is
                ' replaced before it runs.
                Comando.Parameters.Clear()
                Comando.Parameters.AddWithValue("@banco", TextBanco.Text)
                Comando.Parameters.AddWithValue("@cuenta", TextCuenta.Text)
                Comando.Parameters.AddWithValue("@codigobanco", CShort(TextCodigo.Text))
            Else
                Sql = "INSERT INTO Bancos (codigobanco, banco, cuenta) VALUES (?, ?, ?)"
                Comando.Parameters.Clear()
                Comando.Parameters.AddWithValue("@codigobanco", CShort(TextCodigo.Text))
                Comando.Parameters.AddWithValue("@banco", TextBanco.Text)
                Comando.Parameters.AddWithValue("@cuenta", TextCuenta.Text)
            End If

            Comando.CommandText = Sql
            Comando.ExecuteNonQuery()

            Comando.Dispose()
            ' Reloading the grid makes the saved row show up.
            CargarBancos()

        End If

    End Sub

    Public Sub EliminarBanco()

        Sql = "DELETE FROM Bancos WHERE codigobanco=?"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        ' Val gives 0 for text with no leading digits; BotonEliminar refuses code 0 before calling
        ' here.
        Comando.Parameters.AddWithValue("@codigobanco", CShort(Val(TextCodigo.Text)))
        Comando.ExecuteNonQuery()

        Comando.Dispose()
        CargarBancos()

    End Sub

    Private Sub BotonEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonEliminar.Click

        Dim Respuesta As MsgBoxResult

        ' DefaultButton2 makes No the default answer, so pressing Enter does not delete.
        Respuesta = MsgBox("¿Desea dar de baja el banco de código '" & TextCodigo.Text & "'?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo)

        If Respuesta = MsgBoxResult.Yes Then
            ' El banco 0 es el de las formas de pago CONTADO y ENDOSO.
            If Val(TextCodigo.Text) = 0 Then
                MsgBox("No se puede borrar el banco 'NO OPERATIVO'")
            Else
                EliminarBanco()
                MsgBox("Banco dado de baja.")
                TextCodigo.Focus()
            End If
        End If

    End Sub

    Private Function BuscarErrores() As String

        BuscarErrores = ""

        If TextCodigo.Text = "" Or TextBanco.Text = "" Then
            BuscarErrores = "El código y el nombre del banco no pueden estar en blanco."
        ElseIf Not IsNumeric(TextCodigo.Text) OrElse CDbl(TextCodigo.Text) < 0 OrElse CDbl(TextCodigo.Text) > 9999 Then
            BuscarErrores = "El código del banco debe ser un número de 0 a 9999."
        End If

    End Function

    ''' <summary>
    ''' Moving the current cell with the keyboard also fills the text boxes, not only a mouse click.
    ''' </summary>
    Private Sub DataGridBancos_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridBancos.CurrentCellChanged
        ClickGrid()
    End Sub

    Private Sub TextCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextCodigo.KeyPress
        Select Case e.KeyChar
            ' Enter only moves the focus, from código to banco to cuenta to the save button;
            ' saving still needs the button.
            Case ChrW(Keys.Enter)
                TextBanco.Focus()
        End Select
    End Sub

    Private Sub TextBanco_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBanco.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                TextCuenta.Focus()
        End Select
    End Sub

    Private Sub TextCuenta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextCuenta.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                BotonGrabar.Focus()
        End Select
    End Sub

    Private Sub Bancos_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' And Not clears only bit 16384 of VentanasAbiertas and leaves every other bit as it was.
        VentanasAbiertas = VentanasAbiertas And Not 16384L
    End Sub

    Private Sub DataGridBancos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridBancos.Click
        ClickGrid()
    End Sub

    Private Sub ClickGrid()

        ' CurrentRowIndex is -1 when the grid has no rows, so the boxes keep their text.
        If Not DataGridBancos.CurrentRowIndex = -1 Then
            ' Columns 0 to 2 are read in the order codigobanco, banco, cuenta, the order of the
            ' SELECT in CargarBancos.
            TextCodigo.Text = DataGridBancos.Item(DataGridBancos.CurrentRowIndex, 0).ToString
            TextBanco.Text = DataGridBancos.Item(DataGridBancos.CurrentRowIndex, 1).ToString
            TextCuenta.Text = DataGridBancos.Item(DataGridBancos.CurrentRowIndex, 2).ToString
        End If

    End Sub

End Class
