''' <summary>
''' Mantenimiento de la tabla Medicos (menú Tablas - Médicos, y Nuevo en la búsqueda de médicos).
''' Albaranes lee el código con tres cifras, así que los códigos van de 0 a 999; el médico 0 'N/D'
''' no se borra.
''' </summary>
Public Class Medicos

    ''' <summary>
    ''' Sql and Comando are shared by the form's methods. Each method assigns them before use, and
    ''' GuardarMedico reuses one command for both of its queries.
    ''' </summary>
    Dim Sql As String
    Dim Comando As OleDb.OleDbCommand

    Dim DataAdapterMedicos As OleDb.OleDbDataAdapter

    ''' <summary>
    ''' Upper bound of the column list read by ConfigurarGrid or MenuAnchoPorDefecto. MenuGuardar
    ''' relies on it, so one of them must have run first.
    ''' </summary>
    Dim ElementosMenu As Integer


    Private Sub BotonNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonNuevo.Click
        NuevoMedico()
    End Sub

    Private Sub Medicos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' NuevoMedico runs a MAX query, so ConexionSql must already be open when the form loads.
        ' ConfigurarGrid runs last and sets ElementosMenu.
        NuevoMedico()
        CargarMedicos()
        ConfigurarGrid()
        Me.Tag = ""
    End Sub

    Private Sub CargarMedicos()

        Dim DataSetMedicos As New DataSet

        Me.Cursor = Cursors.WaitCursor

        ' The column order here (codigomedico, medico, centro, ncolegiado) is the order ClickGrid
        ' reads by index.
        Sql = "SELECT codigomedico, medico, centro, ncolegiado FROM Medicos ORDER BY codigomedico"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)

        DataAdapterMedicos = New OleDb.OleDbDataAdapter
        ' Without this mapping, Fill names the result "Table". The mapping renames it to
        ' "TablaMedicos", the name SetDataBinding binds to.
        DataAdapterMedicos.TableMappings.Add("Table", "TablaMedicos")
        DataAdapterMedicos.SelectCommand = Comando

        DataAdapterMedicos.Fill(DataSetMedicos)
        DataGridMedicos.SetDataBinding(DataSetMedicos, "TablaMedicos")

        DataSetMedicos.Dispose()

        Me.Cursor = Cursors.Arrow

    End Sub

    Private Sub NuevoMedico()
        ' UltimoMedico puts the next free code in TextCodigo and the other boxes are emptied, so
        ' Nuevo followed by Grabar normally inserts a new doctor.
        UltimoMedico()
        TextMedico.Text = ""
        TextCentro.Text = ""
        TextColegiado.Text = ""
        TextCodigo.Focus()
    End Sub

    Private Sub UltimoMedico()
        Dim Max As Long
        Sql = "SELECT MAX(codigomedico) FROM Medicos"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        ' On an empty table MAX gives a null whose text is "". IsNumeric fails and Max stays 0, so
        ' the code offered is 1. With a highest code of 57 the offer is 58.
        Dim Resultado As String = Comando.ExecuteScalar.ToString
        If IsNumeric(Resultado) Then Max = CLng(Resultado)
        Comando.Dispose()
        ' The Long sum is converted implicitly to text for the box.
        TextCodigo.Text = Max + 1
    End Sub

    Private Sub BotonGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonGrabar.Click
        Me.Cursor = Cursors.WaitCursor
        GuardarMedico()
        TextCodigo.Focus()
        Me.Cursor = Cursors.Arrow
    End Sub

    Public Sub ConfigurarGrid()

        Dim vCamposGrid() As ColumnaGrid

        ' LeerCampos fills vCamposGrid for "Medicos". Each NombreCampo must match a column style
        ' name in TableStyles(0).
        LeerCampos("Medicos", vCamposGrid)

        ElementosMenu = UBound(vCamposGrid)

        ' Stored widths are applied to visible columns and 0 to hidden ones, which MenuGuardar
        ' reads back as hidden because 0 is under 10.
        For i = 0 To ElementosMenu
            If vCamposGrid(i).CampoVisible.Equals(True) Then
                DataGridMedicos.TableStyles(0).GridColumnStyles(vCamposGrid(i).NombreCampo.ToString).Width = vCamposGrid(i).AnchoCampo
            Else
                DataGridMedicos.TableStyles(0).GridColumnStyles(vCamposGrid(i).NombreCampo.ToString).Width = 0
            End If
        Next

    End Sub

    Private Sub MenuAnchoPorDefecto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuAnchoPorDefecto.Click

        Dim vCamposGrid() As ColumnaGrid

        LeerCampos("Medicos", vCamposGrid)

        ElementosMenu = UBound(vCamposGrid)

        For i = 0 To ElementosMenu
            ' All listed columns become 75 wide on screen, hidden ones too. They are only stored
            ' if MenuGuardar runs afterwards.
            DataGridMedicos.TableStyles(0).GridColumnStyles(vCamposGrid(i).NombreCampo.ToString).Width = 75
        Next

    End Sub

    Private Sub MenuGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuGuardar.Click

        Dim vCamposGrid() As ColumnaGrid

        Dim i As Integer = 0

        ' Columns are read by position up to ElementosMenu. ReDim Preserve adds one slot per pass
        ' and keeps the entries already filled.
        For i = 0 To ElementosMenu

            ReDim Preserve vCamposGrid(i)
            With vCamposGrid(i)
                ' A width under 10 is saved as hidden with width 0. A column at 140 is saved
                ' visible at 140.
                If DataGridMedicos.TableStyles(0).GridColumnStyles(i).Width < 10 Then
                    .CampoVisible = False
                    .AnchoCampo = 0
                Else
                    .CampoVisible = True
                    .AnchoCampo = DataGridMedicos.TableStyles(0).GridColumnStyles(i).Width
                End If

                ' MappingName is saved as the key ConfigurarGrid uses to find the column next
                ' time.
                .NombreCampo = DataGridMedicos.TableStyles(0).GridColumnStyles(i).MappingName
            End With

        Next

        GuardarCampos("Medicos", vCamposGrid)

    End Sub

    Public Sub GuardarMedico()

        Dim Errores As String

        Errores = BuscarErrores()

        If Errores <> "" Then
            MsgBox(Errores)
        Else

            Sql = "SELECT COUNT(codigomedico) FROM Medicos WHERE codigomedico=?"
            Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
            ' CInt rounds to even, so "12.5" becomes 12 and "13.5" becomes 14. Both pass
            ' BuscarErrores, and that rounded code is the one looked up and saved.
            Comando.Parameters.AddWithValue("@codigomedico", CInt(TextCodigo.Text))

            ' A count of 1 updates the existing doctor. Any other count inserts a new one with the
            ' typed code.
            If CInt(Comando.ExecuteScalar().ToString) = 1 Then
                Sql = "UPDATE Medicos SET medico=?, centro=?, ncolegiado=? WHERE codigomedico=?"
                ' OleDb matches parameters by position, not by name, so these four follow the ?
                ' order: the three text fields, then the code in the WHERE.
                Comando.Parameters.Clear()
                Comando.Parameters.AddWithValue("@medico", TextMedico.Text)
                Comando.Parameters.AddWithValue("@centro", TextCentro.Text)
                Comando.Parameters.AddWithValue("@ncolegiado", TextColegiado.Text)
                Comando.Parameters.AddWithValue("@codigomedico", CInt(TextCodigo.Text))
            Else
                Sql = "INSERT INTO Medicos (codigomedico, medico, centro, ncolegiado) VALUES (?, ?, ?, ?)"
                Comando.Parameters.Clear()
                Comando.Parameters.AddWithValue("@codigomedico", CInt(TextCodigo.Text))
                Comando.Parameters.AddWithValue("@medico", TextMedico.Text)
                Comando.Parameters.AddWithValue("@centro", TextCentro.Text)
                Comando.Parameters.AddWithValue("@ncolegiado", TextColegiado.Text)
            End If

            Comando.CommandText = Sql
            Comando.ExecuteNonQuery()

            Comando.Dispose()
            ' Reloading rebinds the grid so the saved row shows in code order. TextCodigo keeps
            ' the code just saved.
            CargarMedicos()

        End If

    End Sub

    Public Sub EliminarMedico()

        Sql = "DELETE FROM Medicos WHERE codigomedico=?"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        ' Val takes the leading number of the text, e.g. Val("12 ") gives 12, and CInt turns it
        ' into the integer key.
        Comando.Parameters.AddWithValue("@codigomedico", CInt(Val(TextCodigo.Text)))
        Comando.ExecuteNonQuery()

        Comando.Dispose()
        CargarMedicos()

    End Sub

    Private Sub BotonEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonEliminar.Click

        Dim Respuesta As MsgBoxResult

        ' DefaultButton2 makes No the default button, so Enter in the dialog does not delete.
        Respuesta = MsgBox("¿Desea dar de baja el médico de código '" & TextCodigo.Text & "'?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo)

        If Respuesta = MsgBoxResult.Yes Then
            ' El médico 0 es el '000 -  N/D' que Albaranes pone por defecto.
            If Val(TextCodigo.Text) = 0 Then
                MsgBox("No se puede borrar el médico 'N/D'")
            Else
                ' After deletion the grid is reloaded, but the boxes still hold the deleted
                ' doctor's data.
                EliminarMedico()
                MsgBox("Médico dado de baja.")
                TextCodigo.Focus()
            End If
        End If

    End Sub

    Private Function BuscarErrores() As String

        BuscarErrores = ""

        ' Only the code and the name are required; centro and ncolegiado may be blank. OrElse
        ' skips CDbl for non-numeric text, and "1000" or "-5" fail the range.
        If TextCodigo.Text = "" Or TextMedico.Text = "" Then
            BuscarErrores = "El código y el nombre del médico no pueden estar en blanco."
        ElseIf Not IsNumeric(TextCodigo.Text) OrElse CDbl(TextCodigo.Text) < 0 OrElse CDbl(TextCodigo.Text) > 999 Then
            BuscarErrores = "El código del médico debe ser un número de 0 a 999."
        End If

    End Function

    Private Sub DataGridMedicos_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridMedicos.CurrentCellChanged
        ' Both CurrentCellChanged and Click call ClickGrid, so keyboard and mouse moves in the
        ' grid fill the boxes alike.
        ClickGrid()
    End Sub

    Private Sub TextCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextCodigo.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                ' Enter moves through code, name, centre and licence number, then to Grabar, so a
                ' doctor can be entered without the mouse.
                TextMedico.Focus()
        End Select
    End Sub

    Private Sub TextMedico_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextMedico.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                TextCentro.Focus()
        End Select
    End Sub

    Private Sub TextCentro_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextCentro.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                TextColegiado.Focus()
        End Select
    End Sub

    Private Sub TextColegiado_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextColegiado.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                BotonGrabar.Focus()
        End Select
    End Sub

    Private Sub Medicos_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' And Not 8192L clears only that bit of VentanasAbiertas and leaves any other bits set.
        VentanasAbiertas = VentanasAbiertas And Not 8192L
    End Sub

    Private Sub DataGridMedicos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridMedicos.Click
        ClickGrid()
    End Sub

    Private Sub ClickGrid()

        ' CurrentRowIndex is -1 when there is no current row, e.g. an empty grid. The boxes then
        ' stay as they are.
        If Not DataGridMedicos.CurrentRowIndex = -1 Then
            ' Indexes 0 to 3 follow the SELECT in CargarMedicos. Adding or reordering columns
            ' there means updating these indexes.
            TextCodigo.Text = DataGridMedicos.Item(DataGridMedicos.CurrentRowIndex, 0).ToString
            TextMedico.Text = DataGridMedicos.Item(DataGridMedicos.CurrentRowIndex, 1).ToString
            TextCentro.Text = DataGridMedicos.Item(DataGridMedicos.CurrentRowIndex, 2).ToString
            TextColegiado.Text = DataGridMedicos.Item(DataGridMedicos.CurrentRowIndex, 3).ToString
        End If

    End Sub

End Class
