''' <summary>
''' Mantenimiento de la tabla Familias de artículos (menú Tablas - Familias). La familia 1 'OTROS'
''' no se borra.
''' </summary>
Public Class Familias

    ''' <summary>
    ''' Lets the user maintain the Familias table from a grid and two text boxes. Loading proposes
    ''' the next free code, fills the grid and applies the saved column widths. Picking a grid row
    ''' copies it into the boxes. Saving validates the boxes, then updates the row if the code
    ''' exists or inserts it if not, and reloads the grid. Sql and Comando are shared scratch fields
    ''' that each method overwrites. ElementosMenu links the column-layout routines, so
    ''' ConfigurarGrid must run before MenuGuardar.
    ''' </summary>
    Dim Sql As String
    Dim Comando As OleDb.OleDbCommand

    Dim DataAdapterFamilias As OleDb.OleDbDataAdapter

    ''' <summary>
    ''' Highest column index in the saved layout. ConfigurarGrid and MenuAnchoPorDefecto set it, and
    ''' MenuGuardar loops up to it.
    ''' </summary>
    Dim ElementosMenu As Integer


    Private Sub BotonNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonNuevo.Click
        NuevaFamilia()
    End Sub

    Private Sub Familias_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        NuevaFamilia()
        CargarFamilias()
        ConfigurarGrid()
        Me.Tag = ""
    End Sub

    ''' <summary>
    ''' Rebinds the grid to a fresh DataSet ordered by code. The mapping renames the adapter's
    ''' default "Table" to "TablaFamilias", the member name that SetDataBinding asks for.
    ''' </summary>
    Private Sub CargarFamilias()

        Dim DataSetFamilias As New DataSet

        Me.Cursor = Cursors.WaitCursor

        Sql = "SELECT codigofamilia, familia FROM Familias ORDER BY codigofamilia"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)

        DataAdapterFamilias = New OleDb.OleDbDataAdapter
        DataAdapterFamilias.TableMappings.Add("Table", "TablaFamilias")
        DataAdapterFamilias.SelectCommand = Comando

        DataAdapterFamilias.Fill(DataSetFamilias)
        DataGridFamilias.SetDataBinding(DataSetFamilias, "TablaFamilias")

        DataSetFamilias.Dispose()

        Me.Cursor = Cursors.Arrow

    End Sub

    Private Sub NuevaFamilia()
        UltimaFamilia()
        TextFamilia.Text = ""
        TextCodigo.Focus()
    End Sub

    ''' <summary>
    ''' Proposes MAX(codigofamilia) + 1: if the highest code is 12, the box gets 13. A non-numeric
    ''' result, as on an empty table, leaves Max at 0, so the first code offered is 1.
    ''' </summary>
    Private Sub UltimaFamilia()
        Dim Max As Long
        Sql = "SELECT MAX(codigofamilia) FROM Familias"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        Dim Resultado As String = Comando.ExecuteScalar.ToString
        If IsNumeric(Resultado) Then Max = CLng(Resultado)
        Comando.Dispose()
        TextCodigo.Text = Max + 1
    End Sub

    Private Sub BotonGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonGrabar.Click
        Me.Cursor = Cursors.WaitCursor
        GuardarFamilia()
        TextCodigo.Focus()
        Me.Cursor = Cursors.Arrow
    End Sub

    Public Sub ConfigurarGrid()

        Dim vCamposGrid() As ColumnaGrid

        ' Each entry names a grid column style. Visible entries get their stored width, and hidden
        ' ones get width 0.
        LeerCampos("Familias", vCamposGrid)

        ElementosMenu = UBound(vCamposGrid)

        For i = 0 To ElementosMenu
            If vCamposGrid(i).CampoVisible.Equals(True) Then
                DataGridFamilias.TableStyles(0).GridColumnStyles(vCamposGrid(i).NombreCampo.ToString).Width = vCamposGrid(i).AnchoCampo
            Else
                DataGridFamilias.TableStyles(0).GridColumnStyles(vCamposGrid(i).NombreCampo.ToString).Width = 0
            End If
        Next

    End Sub

    ''' <summary>
    ''' Resets every column in the saved layout to 75 pixels but does not store the change;
    ''' MenuGuardar does that.
    ''' </summary>
    Private Sub MenuAnchoPorDefecto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuAnchoPorDefecto.Click

        Dim vCamposGrid() As ColumnaGrid

        LeerCampos("Familias", vCamposGrid)

        ElementosMenu = UBound(vCamposGrid)

        For i = 0 To ElementosMenu
            DataGridFamilias.TableStyles(0).GridColumnStyles(vCamposGrid(i).NombreCampo.ToString).Width = 75
        Next

    End Sub

    ''' <summary>
    ''' Walks the grid's column styles by position, while ConfigurarGrid finds them by name. Columns
    ''' dragged narrower than 10 pixels are stored as hidden with width 0, so they stay hidden on
    ''' the next load.
    ''' </summary>
    Private Sub MenuGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuGuardar.Click

        Dim vCamposGrid() As ColumnaGrid

        Dim i As Integer = 0

        For i = 0 To ElementosMenu

            ReDim Preserve vCamposGrid(i)
            With vCamposGrid(i)
                If DataGridFamilias.TableStyles(0).GridColumnStyles(i).Width < 10 Then
                    .CampoVisible = False
                    .AnchoCampo = 0
                Else
                    .CampoVisible = True
                    .AnchoCampo = DataGridFamilias.TableStyles(0).GridColumnStyles(i).Width
                End If

                .NombreCampo = DataGridFamilias.TableStyles(0).GridColumnStyles(i).MappingName
            End With

        Next

        GuardarCampos("Familias", vCamposGrid)

    End Sub

    ''' <summary>
    ''' Nothing is written when BuscarErrores returns text. A count of 1 means the code exists, so
    ''' the row is updated; otherwise it is inserted. The parameters are re-added in each
    ''' statement's own placeholder order because OleDb binds them by position.
    ''' </summary>
    Public Sub GuardarFamilia()

        Dim Errores As String

        Errores = BuscarErrores()

        If Errores <> "" Then
            MsgBox(Errores)
        Else

            Sql = "SELECT COUNT(codigofamilia) FROM Familias WHERE codigofamilia=?"
            Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
            ' BuscarErrores has already limited the code to 0–9999, which fits in a Short.
            Comando.Parameters.AddWithValue("@codigofamilia", CShort(TextCodigo.Text))

            If CInt(Comando.ExecuteScalar().ToString) = 1 Then
                Sql = "UPDATE Familias SET familia=? WHERE codigofamilia=?"
                Comando.Parameters.Clear()
                Comando.Parameters.AddWithValue("@familia", TextFamilia.Text)
                Comando.Parameters.AddWithValue("@codigofamilia", CShort(TextCodigo.Text))
            Else
                Sql = "INSERT INTO Familias (codigofamilia, familia) VALUES (?, ?)"
                Comando.Parameters.Clear()
                Comando.Parameters.AddWithValue("@codigofamilia", CShort(TextCodigo.Text))
                Comando.Parameters.AddWithValue("@familia", TextFamilia.Text)
            End If

            Comando.CommandText = Sql
            Comando.ExecuteNonQuery()

            Comando.Dispose()
            CargarFamilias()

        End If

    End Sub

    Public Sub EliminarFamilia()

        Sql = "DELETE FROM Familias WHERE codigofamilia=?"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        ' Val turns non-numeric text into 0 instead of throwing.
        Comando.Parameters.AddWithValue("@codigofamilia", CShort(Val(TextCodigo.Text)))
        Comando.ExecuteNonQuery()

        Comando.Dispose()
        CargarFamilias()

    End Sub

    Private Sub BotonEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonEliminar.Click

        Dim Respuesta As MsgBoxResult

        Respuesta = MsgBox("¿Desea dar de baja la familia de código '" & TextCodigo.Text & "'?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo)

        If Respuesta = MsgBoxResult.Yes Then
            ' The check uses Val, so "1" and "01" are both refused.
            If Val(TextCodigo.Text) = 1 Then
                MsgBox("No se puede borrar la familia 'OTROS'")
            Else
                EliminarFamilia()
                MsgBox("Familia dada de baja.")
                TextCodigo.Focus()
            End If
        End If

    End Sub

    Private Function BuscarErrores() As String

        BuscarErrores = ""

        If TextCodigo.Text = "" Or TextFamilia.Text = "" Then
            BuscarErrores = "El código y el nombre de la familia no pueden estar en blanco."
        ElseIf Not IsNumeric(TextCodigo.Text) OrElse CDbl(TextCodigo.Text) < 0 OrElse CDbl(TextCodigo.Text) > 9999 Then
            BuscarErrores = "El código de la familia debe ser un número de 0 a 9999."
        End If

    End Function

    ''' <summary>
    ''' Both this handler and Click call ClickGrid, so moving with the keyboard fills the boxes too.
    ''' </summary>
    Private Sub DataGridFamilias_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridFamilias.CurrentCellChanged
        ClickGrid()
    End Sub

    Private Sub TextCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextCodigo.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                TextFamilia.Focus()
        End Select
    End Sub

    Private Sub TextFamilia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextFamilia.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                BotonGrabar.Focus()
        End Select
    End Sub

    Private Sub Familias_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Clears only bit 256 of VentanasAbiertas and leaves the other bits as they are.
        VentanasAbiertas = VentanasAbiertas And Not 256L
    End Sub

    Private Sub DataGridFamilias_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridFamilias.Click
        ClickGrid()
    End Sub

    Private Sub ClickGrid()

        ' CurrentRowIndex is -1 when there is no current row. Columns 0 and 1 are code and name,
        ' in the order of the SELECT.
        If Not DataGridFamilias.CurrentRowIndex = -1 Then
            TextCodigo.Text = DataGridFamilias.Item(DataGridFamilias.CurrentRowIndex, 0).ToString
            TextFamilia.Text = DataGridFamilias.Item(DataGridFamilias.CurrentRowIndex, 1).ToString
        End If

    End Sub

End Class
