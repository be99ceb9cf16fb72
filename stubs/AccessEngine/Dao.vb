' Stand-in for DAO (Microsoft.Office.Interop.Access.Dao) over SQLite, for Mono: only what Inicio
' uses to create the program's database. CreateDatabase makes an empty database in the format of
' the Access engine stand-in (a SQLite file, see OleDb.vb) and, as DAO does, throws when the file
' already exists.
Imports Microsoft.Data.Sqlite

Namespace Global.Microsoft.Office.Interop.Access.Dao

    Public Enum DatabaseTypeEnum
        dbVersion10 = 1
        dbVersion11 = 8
        dbVersion20 = 16
        dbVersion30 = 32
        dbVersion40 = 64
        dbVersion120 = 128
    End Enum

    Public Interface _DBEngine
        Function CreateDatabase(ByVal Name As String, ByVal Locale As String, Optional ByVal [Option] As Object = Nothing) As Database
    End Interface

    Public Class DBEngine
        Implements _DBEngine

        Public Function CreateDatabase(ByVal Name As String, ByVal Locale As String, Optional ByVal [Option] As Object = Nothing) As Database Implements _DBEngine.CreateDatabase
            Dim ruta As String = Global.System.Data.OleDb.OleDbConnection.RutaLocal(Name)
            If Global.System.IO.File.Exists(ruta) Then
                Throw New Global.System.Runtime.InteropServices.COMException("Database already exists.", &H800A0D3E)
            End If
            ' user_version is written in the file's header, so the new file is a whole empty database.
            Using cnx As New SqliteConnection(New SqliteConnectionStringBuilder With {
                    .DataSource = ruta, .Mode = SqliteOpenMode.ReadWriteCreate, .Pooling = False}.ToString)
                cnx.Open()
                Using cmd As SqliteCommand = cnx.CreateCommand()
                    cmd.CommandText = "PRAGMA user_version=120"
                    cmd.ExecuteNonQuery()
                End Using
            End Using
            Return New Database()
        End Function
    End Class

    Public Class Database
        Public Sub Close()
        End Sub
    End Class

End Namespace
