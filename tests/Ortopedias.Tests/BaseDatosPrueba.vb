' Test databases. Under the test host the program's folder (Application.StartupPath) is the host's
' own, shared by every test run on this machine, so a run takes it for itself before it writes
' there, and puts the data files and documents that ship beside the program there.
Imports System.IO
Imports System.Windows.Forms

Public Module BaseDatosPrueba

    Private ReadOnly Cerrojo As String = Path.Combine(Application.StartupPath, "ortopedias-pruebas.pid")
    Private CarpetaTomada As Boolean

    Public Sub PrepararCarpeta()
        Do Until CarpetaTomada
            Try
                Using Fichero As New StreamWriter(New FileStream(Cerrojo, FileMode.CreateNew))
                    Fichero.Write(Process.GetCurrentProcess.Id)
                End Using
                AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() File.Delete(Cerrojo)
                CarpetaTomada = True
            Catch ex As IOException
                ' Taken by another run: wait for it, or take it over once that run has ended.
                Dim Dueño As String = ""
                Try
                    Dueño = File.ReadAllText(Cerrojo)
                Catch
                End Try
                If Dueño <> "" AndAlso Not Process.GetProcesses().Any(Function(p) p.Id = CInt(Dueño)) Then
                    File.Delete(Cerrojo)
                Else
                    Threading.Thread.Sleep(500)
                End If
            End Try
        Loop
        For Each Fichero In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory).Where(Function(f) f.EndsWith(".accdb") Or f.EndsWith(".pdf"))
            File.Copy(Fichero, Path.Combine(Application.StartupPath, Path.GetFileName(Fichero)), True)
        Next
    End Sub

    ''' <summary>
    ''' A new program database as the first start makes it (DAO, then the tables, the seed rows and
    ''' the parameters; no Opciones.txt yet), with ConexionSql open on it.
    ''' </summary>
    Public Sub Nueva()
        PrepararCarpeta()
        If ConexionSql IsNot Nothing Then ConexionSql.Close()
        Dim Ruta As String = Application.StartupPath & "\Ortopedias.accdb"
        File.Delete(Path.Combine(Application.StartupPath, "Ortopedias.accdb"))
        File.Delete(Path.Combine(Application.StartupPath, "Opciones.txt"))
        Dim Motor As New Microsoft.Office.Interop.Access.Dao.DBEngine
        Motor.CreateDatabase(Ruta, ";LANGID=0x0409;CP=1252;COUNTRY=0", Microsoft.Office.Interop.Access.Dao.DatabaseTypeEnum.dbVersion120).Close()
        AbrirConexion()
        ActualizarEstructuraTablas(True)
        ComprobarDatosMinimos()
        CargarParametros()
    End Sub

    ''' <summary>ConexionSql opened on Ortopedias.accdb beside the program, with the program's connection string.</summary>
    Public Sub AbrirConexion()
        ' The field's own type, so the test names no OleDb type (the test project also sees System.Data's).
        ConexionSql = Activator.CreateInstance(GetType(Module1).GetField("ConexionSql").FieldType)
        ConexionSql.ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\Ortopedias.accdb;"
        ConexionSql.Open()
    End Sub

    Public Sub Ejecutar(ByVal Sql As String, ByVal ParamArray Valores() As Object)
        Using Comando = ComandoCon(Sql, Valores)
            Comando.ExecuteNonQuery()
        End Using
    End Sub

    Public Function Leer(ByVal Sql As String, ByVal ParamArray Valores() As Object) As Object
        Using Comando = ComandoCon(Sql, Valores)
            Return Comando.ExecuteScalar()
        End Using
    End Function

    ''' <summary>Every row a query gives, each as its values in column order.</summary>
    Public Function LeerFilas(ByVal Sql As String, ByVal ParamArray Valores() As Object) As List(Of Object())
        Dim Filas As New List(Of Object())
        Using Comando = ComandoCon(Sql, Valores)
            Using Lector = Comando.ExecuteReader()
                While Lector.Read()
                    Dim Fila(Lector.FieldCount - 1) As Object
                    Lector.GetValues(Fila)
                    Filas.Add(Fila)
                End While
            End Using
        End Using
        Return Filas
    End Function

    ''' <summary>A command on ConexionSql with its positional parameters.</summary>
    Private Function ComandoCon(ByVal Sql As String, ByVal Valores() As Object) As Object
        Dim Comando = ConexionSql.CreateCommand()
        Comando.CommandText = Sql
        For Each Valor As Object In Valores
            Dim Parametro = Comando.CreateParameter()
            Parametro.Value = Valor
            Comando.Parameters.Add(Parametro)
        Next
        Return Comando
    End Function

End Module
