' Lets the user reorder the articles of the current section by moving the selected grid row up or
' down, storing the position in the orden column of Articulos. CargarArticulos fills the grid
' sorted by orden and then by name. Each button handler reads orden values, writes new ones for
' the selected row and its neighbour, reloads through CargarArticulos and reselects the moved row.
' The grid's columns follow the SELECT: 0 is codigoarticulo, 1 is articulo and 2 is orden.
Imports System.Data.OleDb
Imports System.Windows.Forms

Public Class Ordenar
    Dim Sql As String
    ''' <summary>
    ''' Shared by CargarArticulos and both buttons. A reload disposes and replaces it, so a handler
    ''' that reloads ends by disposing the reload's command rather than its own.
    ''' </summary>
    Dim Comando As OleDbCommand
    Dim DataAdapterArticulo As OleDbDataAdapter
    Dim DataTableArticulo As DataTable
    Dim ElementosMenu As Integer
    Dim PrimerRegistro As Boolean

    Private Sub Ordenar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CargarArticulos()

    End Sub
    ''' <summary>
    ''' Rebuilds the data set, adapter and command on every call, so the grid shows the stored order
    ''' after each change; callers set the selected row afterwards.
    ''' </summary>
    Private Sub CargarArticulos()

        Dim DataSet1 As New DataSet

        Me.Cursor = Cursors.WaitCursor


        ' Articles with equal orden are listed alphabetically by articulo.
        Sql = "SELECT codigoarticulo,articulo,orden FROM Articulos WHERE codigoseccion=" & SeccionActual & " ORDER BY orden ASC,articulo"
        ' The command of the click that reloads is released before it is replaced.
        If Comando IsNot Nothing Then Comando.Dispose()
        Comando = New OleDbCommand(Sql, ConexionSql)
        DataAdapterArticulo = New OleDbDataAdapter
        ' The mapping renames the adapter's default table so that the member name given to
        ' SetDataBinding finds it.
        DataAdapterArticulo.TableMappings.Add("Table", "TablaArticulos")
        DataAdapterArticulo.SelectCommand = Comando
        ' Fill opens and closes ConexionSql itself if it is closed, but the ExecuteScalar and
        ' ExecuteNonQuery calls in the button handlers need it already open.
        DataAdapterArticulo.Fill(DataSet1)
        DataGridArticulos.SetDataBinding(DataSet1, "TablaArticulos")

        DataSet1.Dispose()

        Me.Cursor = Cursors.Arrow

    End Sub

    ''' <summary>
    ''' Moves the selected article one place up: it takes the orden of the row above, and that row
    ''' gets one more. Example: the row above has 3 and the selected row has 5; the selected row
    ''' becomes 3 and the row above 4, so the ascending reload lists the selected article first.
    ''' </summary>
    Private Sub BotonUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonUp.Click
        If DataGridArticulos.CurrentRowIndex > 0 Then
            ' Reads the stored orden of the selected article, not the grid cell, to test whether
            ' it holds a number at all.
            Sql = "SELECT orden FROM Articulos WHERE codigoarticulo=? AND codigoseccion=" & SeccionActual
            Comando = New OleDbCommand(Sql, ConexionSql)
            Comando.Parameters.AddWithValue("codigoarticulo", DataGridArticulos.Item(DataGridArticulos.CurrentRowIndex, 0).ToString)
            ' An article without a numeric orden is only set to 1 and the list reloaded; no rows
            ' are swapped on this click.
            If Not IsNumeric(Comando.ExecuteScalar.ToString) Then
                Sql = "UPDATE Articulos SET orden=" & 1 & " WHERE codigoarticulo=?"
                Comando.CommandText = Sql
                Comando.Parameters.Clear()
                Comando.Parameters.AddWithValue("codigoarticulo", DataGridArticulos.Item(DataGridArticulos.CurrentRowIndex, 0).ToString)
                Comando.ExecuteNonQuery()
                CargarArticulos()
            Else
                ' Saved before the reload, because rebinding resets the current row; afterwards
                ' the selection is put one row higher to follow the article.
                Dim LugarActual As Integer = DataGridArticulos.CurrentRowIndex - 1
                If IsNumeric(DataGridArticulos.Item(DataGridArticulos.CurrentRowIndex - 1, 2).ToString) Then
                    Sql = "UPDATE Articulos SET orden=" & DataGridArticulos.Item(DataGridArticulos.CurrentRowIndex - 1, 2).ToString & " WHERE codigoarticulo=?"
                    Comando.CommandText = Sql
                    Comando.Parameters.Clear()
                    Comando.Parameters.AddWithValue("codigoarticulo", DataGridArticulos.Item(DataGridArticulos.CurrentRowIndex, 0).ToString)
                    Comando.ExecuteNonQuery()
                    ' The string + 1 is numeric addition under late conversion and binds tighter
                    ' than &, so a cell of 3 gives orden=4.
                    Sql = "UPDATE Articulos SET orden=" & DataGridArticulos.Item(DataGridArticulos.CurrentRowIndex - 1, 2).ToString + 1 & " WHERE codigoarticulo=?"
                    Comando.CommandText = Sql
                    Comando.Parameters.Clear()
                    Comando.Parameters.AddWithValue("codigoarticulo", DataGridArticulos.Item(DataGridArticulos.CurrentRowIndex - 1, 0).ToString)
                    Comando.ExecuteNonQuery()
                Else
                    ' When the row above has no numeric orden, the pair is renumbered 1 and 2,
                    ' placing the selected article first.
                    Sql = "UPDATE Articulos SET orden=1 WHERE codigoarticulo=?"
                    Comando.CommandText = Sql
                    Comando.Parameters.Clear()
                    Comando.Parameters.AddWithValue("codigoarticulo", DataGridArticulos.Item(DataGridArticulos.CurrentRowIndex, 0).ToString)
                    Comando.ExecuteNonQuery()
                    Sql = "UPDATE Articulos SET orden=2 WHERE codigoarticulo=?"
                    Comando.CommandText = Sql
                    Comando.Parameters.Clear()
                    Comando.Parameters.AddWithValue("codigoarticulo", DataGridArticulos.Item(DataGridArticulos.CurrentRowIndex - 1, 0).ToString)
                    Comando.ExecuteNonQuery()
                End If

                CargarArticulos()

                DataGridArticulos.CurrentRowIndex = LugarActual
            End If
        ElseIf DataGridArticulos.CurrentRowIndex = 0 Then
            ' The top row cannot move up; its orden is only pinned to 1. A section with no
            ' articles has no current row (-1), and nothing is done.
            Sql = "UPDATE Articulos SET orden=" & 1 & " WHERE codigoarticulo=?"
            ' A new command: the one left from an earlier click was disposed at its end.
            Comando = New OleDbCommand(Sql, ConexionSql)
            Comando.Parameters.Clear()
            Comando.Parameters.AddWithValue("codigoarticulo", DataGridArticulos.Item(DataGridArticulos.CurrentRowIndex, 0).ToString)
            Comando.ExecuteNonQuery()
            CargarArticulos()
            DataGridArticulos.CurrentRowIndex = 0
        End If
        Comando.Dispose()
    End Sub

    ''' <summary>
    ''' Moves the selected article one place down: it takes the orden of the row below, and that row
    ''' gets one less. Example: the row below has 6, so the selected row becomes 6 and the row below
    ''' 5.
    ''' </summary>
    Private Sub BotonDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonDown.Click
        ' Mirrors BotonUp_Click. The last row of the section cannot move down.
        If DataGridArticulos.CurrentRowIndex < DataGridArticulos.BindingContext(DataGridArticulos.DataSource, DataGridArticulos.DataMember).Count - 1 Then
            Sql = "SELECT orden FROM Articulos WHERE codigoarticulo=? AND codigoseccion=" & SeccionActual
            Comando = New OleDbCommand(Sql, ConexionSql)
            Comando.Parameters.AddWithValue("codigoarticulo", DataGridArticulos.Item(DataGridArticulos.CurrentRowIndex, 0).ToString)
            If Not IsNumeric(Comando.ExecuteScalar.ToString) Then
                Sql = "UPDATE Articulos SET orden=" & 1 & " WHERE codigoarticulo=?"
                Comando.CommandText = Sql
                Comando.Parameters.Clear()
                Comando.Parameters.AddWithValue("codigoarticulo", DataGridArticulos.Item(DataGridArticulos.CurrentRowIndex, 0).ToString)
                Comando.ExecuteNonQuery()
                CargarArticulos()
            Else
                Dim LugarActual As Integer = DataGridArticulos.CurrentRowIndex + 1
                If IsNumeric(DataGridArticulos.Item(DataGridArticulos.CurrentRowIndex + 1, 2).ToString) Then
                    Sql = "UPDATE Articulos SET orden=" & DataGridArticulos.Item(DataGridArticulos.CurrentRowIndex + 1, 2).ToString & " WHERE codigoarticulo=?"
                    Comando.CommandText = Sql
                    Comando.Parameters.Clear()
                    Comando.Parameters.AddWithValue("codigoarticulo", DataGridArticulos.Item(DataGridArticulos.CurrentRowIndex, 0).ToString)
                    Comando.ExecuteNonQuery()
                    ' String minus integer converts the cell numerically, so a cell of 6 gives
                    ' orden=5.
                    Sql = "UPDATE Articulos SET orden=" & DataGridArticulos.Item(DataGridArticulos.CurrentRowIndex + 1, 2).ToString - 1 & " WHERE codigoarticulo=?"
                    Comando.CommandText = Sql
                    Comando.Parameters.Clear()
                    Comando.Parameters.AddWithValue("codigoarticulo", DataGridArticulos.Item(DataGridArticulos.CurrentRowIndex + 1, 0).ToString)
                    Comando.ExecuteNonQuery()
                Else
                    ' Without a numeric orden below, the selected article gets 2 and the one below
                    ' gets 1, putting it second of the pair.
                    Sql = "UPDATE Articulos SET orden=2 WHERE codigoarticulo=?"
                    Comando.CommandText = Sql
                    Comando.Parameters.Clear()
                    Comando.Parameters.AddWithValue("codigoarticulo", DataGridArticulos.Item(DataGridArticulos.CurrentRowIndex, 0).ToString)
                    Comando.ExecuteNonQuery()
                    Sql = "UPDATE Articulos SET orden=1 WHERE codigoarticulo=?"
                    Comando.CommandText = Sql
                    Comando.Parameters.Clear()
                    Comando.Parameters.AddWithValue("codigoarticulo", DataGridArticulos.Item(DataGridArticulos.CurrentRowIndex + 1, 0).ToString)
                    Comando.ExecuteNonQuery()
                End If
                CargarArticulos()

                DataGridArticulos.CurrentRowIndex = LugarActual
            End If
        End If
        Comando.Dispose()
    End Sub
End Class
