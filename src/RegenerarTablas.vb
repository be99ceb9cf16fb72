Imports System.Data.OleDb

Public Class RegenerarTablas

    Public Sub New()
        InitializeComponent()
        CargarTablas()
    End Sub

    ''' <summary>
    ''' Llena la lista con las tablas definidas en el módulo Tablas.
    ''' </summary>
    Public Sub CargarTablas()
        CheckTablas.Items.Clear()
        For Each Tabla As ListaTablas In DefinicionTablas()
            CheckTablas.Items.Add(Tabla.NombreTabla)
        Next
    End Sub

    ''' <summary>
    ''' Cada tabla marcada se rehace desde su definición conservando sus filas, y después sus filas
    ''' de Grids. Un error en una tabla se anota y se sigue con la siguiente.
    ''' </summary>
    Private Sub BotonComenzar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonComenzar.Click
        Dim Errores As String = ""
        Dim Hechas As Integer = 0

        Me.Cursor = Windows.Forms.Cursors.WaitCursor

        For Each NombreTabla As String In CheckTablas.CheckedItems
            Try
                RegenerarTabla(NombreTabla)
                Hechas = Hechas + 1
            Catch ex As OleDbException
                Errores = Errores & NombreTabla & ": "
                For i As Integer = 0 To ex.Errors.Count - 1
                    Errores = Errores & ex.Errors(i).Message & " "
                Next i
                Errores = Errores & vbCrLf
            End Try
        Next

        Me.Cursor = Windows.Forms.Cursors.Arrow
        LabelEstado.Text = "Tablas regeneradas: " & Hechas

        If Errores <> "" Then
            MsgBox(Errores)
        End If
    End Sub

End Class
