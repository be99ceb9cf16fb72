' Stand-in for the Access database engine (System.Data.OleDb, providers Microsoft.ACE.OLEDB.12.0
' and Microsoft.Jet.OLEDB.4.0) over SQLite, for Mono, where OleDb is not implemented. It is
' compiled into the program's own assembly, so it wins over System.Data's OleDb. It has only the
' members the program calls. An .accdb/.mdb file keeps its name and place; its content is a
' SQLite database (Microsoft.Data.Sqlite). Access SQL is translated in AccessSql.vb.
'
' How the schema routine works with it (plain OleDb, nothing SQLite-specific):
' - Send Access DDL through OleDbCommand.ExecuteNonQuery:
'     CREATE TABLE t (id COUNTER PRIMARY KEY, nombre TEXT(50) NOT NULL DEFAULT '', n LONG,
'                     s SHORT, b BYTE, d DOUBLE, p CURRENCY, m MEMO, f DATETIME, y YESNO DEFAULT True,
'                     [PRIMARY KEY (a, b)])
'     ALTER TABLE t ADD COLUMN c type [DEFAULT x]   (existing rows take the DEFAULT)
'     DROP TABLE t
'   Type names: COUNTER/AUTOINCREMENT (AutoNumber), LONG/INTEGER/INT, SHORT/SMALLINT, BYTE,
'   DOUBLE/FLOAT, CURRENCY/MONEY, TEXT(n)/VARCHAR(n)/CHAR(n), MEMO/LONGTEXT, YESNO/BIT,
'   DATETIME/DATE. A Yes/No column without DEFAULT defaults to False.
' - Whether a table exists and which columns it has: run "SELECT * FROM t WHERE 1=0" with
'   ExecuteReader; a missing table throws OleDbException; otherwise FieldCount and GetName(i)
'   list the columns in order (GetFieldType(i) gives the .NET type of the Access type).
Imports System.Collections
Imports System.Collections.Generic
Imports System.Data.Common
Imports System.Linq
Imports System.Globalization
Imports Microsoft.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Inherits DbConnection

        Private _cadena As String = ""
        Private _sqlite As SqliteConnection

        Public Sub New()
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return _cadena
            End Get
            Set(ByVal value As String)
                _cadena = If(value, "")
            End Set
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return ""
            End Get
        End Property

        ''' <summary>The file on this machine that the Data Source names.</summary>
        Public Overrides ReadOnly Property DataSource As String
            Get
                ' OleDbConnection gives back the Data Source text as written and requires a
                ' Provider key, while this stub returns a full local path and ignores every key
                ' but Data Source.
                For Each parte As String In _cadena.Split(";"c)
                    Dim igual As Integer = parte.IndexOf("="c)
                    If igual > 0 AndAlso parte.Substring(0, igual).Trim.Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                        Return RutaLocal(parte.Substring(igual + 1).Trim.Trim(""""c))
                    End If
                Next
                Return ""
            End Get
        End Property

        ''' <summary>A Windows path (backslashes, drive letter) or a relative one as a path on this machine; relative to the program's folder.</summary>
        Friend Shared Function RutaLocal(ByVal ruta As String) As String
            ruta = ruta.Replace("\"c, "/"c)
            ' With the drive letter dropped, C:\datos\x.accdb becomes the rooted /datos/x.accdb,
            ' which Path.Combine keeps as it is. A relative datos\x.accdb lands under the
            ' program's folder instead.
            If ruta.Length >= 2 AndAlso ruta(1) = ":"c Then ruta = ruta.Substring(2)
            Return IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, ruta))
        End Function

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                ' This is a fixed value, returned even while the connection is closed.
                ' OleDbConnection reports the provider's own version and throws when the
                ' connection is not open.
                Return "12.0"
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return If(_sqlite Is Nothing, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        Friend ReadOnly Property Sqlite As SqliteConnection
            Get
                If _sqlite Is Nothing Then Throw New InvalidOperationException("ExecuteReader requires an open and available Connection. The connection's current state is closed.")
                Return _sqlite
            End Get
        End Property

        ''' <summary>Opens the file; a file that does not exist throws OleDbException and nothing is created.</summary>
        Public Overrides Sub Open()
            If _sqlite IsNot Nothing Then Throw New InvalidOperationException("The connection was not closed. The connection's current state is open.")
            Dim ruta As String = DataSource
            If ruta = "" OrElse Not IO.File.Exists(ruta) Then
                Throw New OleDbException("Could not find file '" & ruta & "'.", "3024")
            End If
            Dim cnx As New SqliteConnection(New SqliteConnectionStringBuilder With {
                .DataSource = ruta, .Mode = SqliteOpenMode.ReadWrite, .Pooling = False}.ToString)
            Try
                cnx.Open()
                MotorAccess.Registrar(cnx)
            Catch ex As SqliteException
                cnx.Dispose()
                Throw New OleDbException(ex)
            End Try
            _sqlite = cnx
        End Sub

        Public Overrides Sub Close()
            If _sqlite IsNot Nothing Then
                _sqlite.Dispose()
                _sqlite = Nothing
            End If
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
            Throw New NotSupportedException()
        End Sub

        Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As DbTransaction
            ' OleDbConnection supports transactions on an Access file, but in this stub any
            ' BeginTransaction throws.
            Throw New NotSupportedException()
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New OleDbCommand(Nothing, Me)
        End Function
    End Class

    Public Class OleDbCommand
        Inherits DbCommand

        Private _conexion As OleDbConnection
        Private ReadOnly _parametros As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            _conexion = connection
        End Sub

        Public Overrides Property CommandText As String
        Public Overrides Property CommandTimeout As Integer = 30
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource

        Public Shadows Property Connection As OleDbConnection
            Get
                Return _conexion
            End Get
            Set(ByVal value As OleDbConnection)
                _conexion = value
            End Set
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return _conexion
            End Get
            Set(ByVal value As DbConnection)
                _conexion = CType(value, OleDbConnection)
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return _parametros
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return _parametros
            End Get
        End Property

        Protected Overrides Property DbTransaction As DbTransaction

        Public Overrides Sub Cancel()
        End Sub

        Public Overrides Sub Prepare()
        End Sub

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New OleDbParameter()
        End Function

        ''' <summary>
        ''' Runs the statement on SQLite: tokenized once, DDL through TraducirDdl, anything else
        ''' through TraducirSql, with the parameters bound by position whatever their names.
        ''' </summary>
        Private Function Ejecutar(Of T)(ByVal accion As Func(Of SqliteCommand, T)) As T
            Dim cnx As SqliteConnection = If(_conexion, New OleDbConnection).Sqlite
            Try
                Using cmd As SqliteCommand = cnx.CreateCommand()
                    cmd.CommandTimeout = CommandTimeout
                    Dim fichas As List(Of MotorAccess.Ficha) = MotorAccess.Trocear(If(CommandText, ""))
                    Dim tabla As String = Nothing
                    Dim ddl As String = MotorAccess.TraducirDdl(fichas, tabla)
                    If ddl IsNot Nothing Then
                        ' An ALTER TABLE must not meet the table's own triggers; they are remade after.
                        If ddl.StartsWith("ALTER", StringComparison.OrdinalIgnoreCase) Then
                            cmd.CommandText = MotorAccess.QuitarDisparadores(tabla)
                            cmd.ExecuteNonQuery()
                        End If
                        cmd.CommandText = ddl
                        Dim resultado As T = accion(cmd)
                        MotorAccess.RehacerDisparadores(cnx, tabla)
                        Return resultado
                    End If
                    Dim n As Integer
                    cmd.CommandText = MotorAccess.TraducirSql(fichas, n)
                    If n > _parametros.Count Then Throw New OleDbException("No value given for one or more required parameters.", "3061")
                    For k As Integer = 0 To n - 1
                        cmd.Parameters.AddWithValue("@p" & (k + 1), MotorAccess.Guardado(_parametros(k).Value))
                    Next
                    Return accion(cmd)
                End Using
            Catch ex As SqliteException
                Throw New OleDbException(ex)
            Catch ex As InvalidCastException
                Throw New OleDbException(ex.Message, "3464")
            End Try
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Return Ejecutar(Function(cmd) cmd.ExecuteNonQuery())
        End Function

        ''' <summary>First column of the first row; Nothing when there is no row, DBNull for NULL.</summary>
        Public Overrides Function ExecuteScalar() As Object
            Dim lector As OleDbDataReader = ExecuteReader()
            If Not lector.Read() OrElse lector.FieldCount = 0 Then Return Nothing
            Return lector.GetValue(0)
        End Function

        Public Shadows Function ExecuteReader() As OleDbDataReader
            Return ExecuteReader(CommandBehavior.Default)
        End Function

        ''' <summary>The rows are read at once, so the file is not held while the reader stays open.</summary>
        Public Shadows Function ExecuteReader(ByVal behavior As CommandBehavior) As OleDbDataReader
            Return Ejecutar(Function(cmd)
                                Using r As SqliteDataReader = cmd.ExecuteReader()
                                    Return New OleDbDataReader(r)
                                End Using
                            End Function)
        End Function

        Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
            Return ExecuteReader(behavior)
        End Function
    End Class

    Public Class OleDbParameter
        Inherits DbParameter

        Public Overrides Property DbType As DbType = DbType.Object
        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property ParameterName As String = ""
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String = ""
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Overrides Property Value As Object

        Public Overrides Sub ResetDbType()
            DbType = DbType.Object
        End Sub
    End Class

    ''' <summary>Parameters are bound by position; their names are only kept.</summary>
    Public Class OleDbParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly _lista As New List(Of OleDbParameter)

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Dim p As New OleDbParameter With {.ParameterName = parameterName, .Value = value}
            _lista.Add(p)
            Return p
        End Function

        Default Public Shadows ReadOnly Property Item(ByVal index As Integer) As OleDbParameter
            Get
                Return _lista(index)
            End Get
        End Property

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return _lista.Count
            End Get
        End Property

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return _lista
            End Get
        End Property

        Public Overrides Function Add(ByVal value As Object) As Integer
            _lista.Add(CType(value, OleDbParameter))
            Return _lista.Count - 1
        End Function

        Public Overrides Sub AddRange(ByVal values As Array)
            For Each v As Object In values
                Add(v)
            Next
        End Sub

        Public Overrides Sub Clear()
            _lista.Clear()
        End Sub

        Public Overrides Function Contains(ByVal value As Object) As Boolean
            Return _lista.Contains(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function Contains(ByVal value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(ByVal array As Array, ByVal index As Integer)
            CType(_lista, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides Function GetEnumerator() As IEnumerator
            Return _lista.GetEnumerator()
        End Function

        Protected Overrides Function GetParameter(ByVal index As Integer) As DbParameter
            Return _lista(index)
        End Function

        Protected Overrides Function GetParameter(ByVal parameterName As String) As DbParameter
            Return _lista(IndexOf(parameterName))
        End Function

        Public Overrides Function IndexOf(ByVal value As Object) As Integer
            Return _lista.IndexOf(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function IndexOf(ByVal parameterName As String) As Integer
            Return _lista.FindIndex(Function(p) String.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Overrides Sub Insert(ByVal index As Integer, ByVal value As Object)
            _lista.Insert(index, CType(value, OleDbParameter))
        End Sub

        Public Overrides Sub Remove(ByVal value As Object)
            _lista.Remove(TryCast(value, OleDbParameter))
        End Sub

        Public Overrides Sub RemoveAt(ByVal index As Integer)
            _lista.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(ByVal parameterName As String)
            _lista.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overrides Sub SetParameter(ByVal index As Integer, ByVal value As DbParameter)
            _lista(index) = CType(value, OleDbParameter)
        End Sub

        Protected Overrides Sub SetParameter(ByVal parameterName As String, ByVal value As DbParameter)
            _lista(IndexOf(parameterName)) = CType(value, OleDbParameter)
        End Sub
    End Class

    ''' <summary>
    ''' A finished result: every row read at open, each value as the .NET type of its column's
    ''' Access type. A column name that two tables of SELECT * share is Table.column.
    ''' </summary>
    Public Class OleDbDataReader
        Inherits DbDataReader

        Private ReadOnly _nombres As String()
        Private ReadOnly _tipos As Type()
        Private ReadOnly _filas As New List(Of Object())
        Private ReadOnly _afectadas As Integer
        Private _posicion As Integer = -1
        Private _cerrado As Boolean

        Friend Sub New(ByVal r As SqliteDataReader)
            Dim n As Integer = r.FieldCount
            ReDim _nombres(n - 1)
            ReDim _tipos(n - 1)
            For k As Integer = 0 To n - 1
                _nombres(k) = r.GetName(k)
                _tipos(k) = MotorAccess.TipoDeColumna(r.GetDataTypeName(k))
            Next
            Dim repetidos As String() = _nombres.GroupBy(Function(x) x, StringComparer.OrdinalIgnoreCase).Where(Function(g) g.Count > 1).Select(Function(g) g.Key).ToArray
            If repetidos.Length > 0 Then
                Dim esquema As DataTable = r.GetSchemaTable()
                For k As Integer = 0 To n - 1
                    Dim tabla As String = esquema.Rows(k)("BaseTableName").ToString
                    If tabla <> "" AndAlso repetidos.Contains(_nombres(k), StringComparer.OrdinalIgnoreCase) Then _nombres(k) = tabla & "." & _nombres(k)
                Next
            End If
            While r.Read()
                Dim fila(n - 1) As Object
                r.GetValues(fila)
                _filas.Add(fila)
            End While
            _afectadas = r.RecordsAffected
            For k As Integer = 0 To n - 1
                If _tipos(k) Is Nothing Then _tipos(k) = TipoPorValores(k, r.GetDataTypeName(k))
                For Each fila As Object() In _filas
                    fila(k) = MotorAccess.Convertir(fila(k), _tipos(k))
                Next
            Next
        End Sub

        ''' <summary>An expression column's type: Integer, Double, DateTime (text in the stored date form) or String.</summary>
        Private Function TipoPorValores(ByVal k As Integer, ByVal sqlite As String) As Type
            Dim tipo As Type = Nothing
            For Each fila As Object() In _filas
                Dim v As Object = fila(k)
                Dim este As Type
                If v Is DBNull.Value Then
                    Continue For
                ElseIf TypeOf v Is Long Then
                    este = If(CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue, GetType(Integer), GetType(Long))
                ElseIf TypeOf v Is Double Then
                    este = GetType(Double)
                ElseIf TypeOf v Is String Then
                    Dim fecha As DateTime
                    este = If(DateTime.TryParseExact(CStr(v), MotorAccess.FormatoFecha, CultureInfo.InvariantCulture, DateTimeStyles.None, fecha), GetType(DateTime), GetType(String))
                Else
                    este = v.GetType
                End If
                If tipo Is Nothing OrElse tipo Is este Then
                    tipo = este
                ElseIf (tipo Is GetType(Integer) OrElse tipo Is GetType(Long) OrElse tipo Is GetType(Double)) AndAlso
                       (este Is GetType(Integer) OrElse este Is GetType(Long) OrElse este Is GetType(Double)) Then
                    tipo = If(tipo Is GetType(Double) OrElse este Is GetType(Double), GetType(Double), GetType(Long))
                Else
                    tipo = GetType(String)
                End If
            Next
            If tipo Is Nothing AndAlso sqlite = "INTEGER" Then Return GetType(Integer)
            If tipo Is Nothing AndAlso sqlite = "REAL" Then Return GetType(Double)
            Return If(tipo, GetType(String))
        End Function

        Public Overrides Function Read() As Boolean
            If _cerrado OrElse _posicion >= _filas.Count - 1 Then
                _posicion = _filas.Count
                Return False
            End If
            _posicion += 1
            Return True
        End Function

        Public Overrides Sub Close()
            ' Once closed, Read returns False, but GetValue and the typed getters still serve the
            ' current row. OleDbDataReader instead throws on any read after Close.
            _cerrado = True
        End Sub

        Public Overrides Function NextResult() As Boolean
            Return False
        End Function

        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return 0
            End Get
        End Property

        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return _nombres.Length
            End Get
        End Property

        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return _filas.Count > 0
            End Get
        End Property

        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return _cerrado
            End Get
        End Property

        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return _afectadas
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return GetValue(ordinal)
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return GetValue(GetOrdinal(name))
            End Get
        End Property

        Public Overrides Function GetName(ByVal ordinal As Integer) As String
            Return _nombres(ordinal)
        End Function

        Public Overrides Function GetOrdinal(ByVal name As String) As Integer
            Dim k As Integer = Array.FindIndex(_nombres, Function(x) String.Equals(x, name, StringComparison.OrdinalIgnoreCase))
            If k < 0 Then Throw New IndexOutOfRangeException(name)
            Return k
        End Function

        Public Overrides Function GetFieldType(ByVal ordinal As Integer) As Type
            Return _tipos(ordinal)
        End Function

        Public Overrides Function GetDataTypeName(ByVal ordinal As Integer) As String
            Return _tipos(ordinal).Name
        End Function

        Public Overrides Function GetValue(ByVal ordinal As Integer) As Object
            If _posicion < 0 OrElse _posicion >= _filas.Count Then Throw New InvalidOperationException("No data exists for the row/column.")
            Return _filas(_posicion)(ordinal)
        End Function

        Public Overrides Function GetValues(ByVal values As Object()) As Integer
            Dim n As Integer = Math.Min(values.Length, FieldCount)
            For k As Integer = 0 To n - 1
                values(k) = GetValue(k)
            Next
            Return n
        End Function

        Public Overrides Function IsDBNull(ByVal ordinal As Integer) As Boolean
            Return GetValue(ordinal) Is DBNull.Value
        End Function

        Public Overrides Function GetChars(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer As Char(), ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Dim texto As String = CStr(GetValue(ordinal))
            If buffer Is Nothing Then Return texto.Length
            Dim n As Integer = CInt(Math.Max(0, Math.Min(length, texto.Length - dataOffset)))
            texto.CopyTo(CInt(dataOffset), buffer, bufferOffset, n)
            Return n
        End Function

        Public Overrides Function GetBytes(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer As Byte(), ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Dim datos As Byte() = CType(GetValue(ordinal), Byte())
            If buffer Is Nothing Then Return datos.Length
            Dim n As Integer = CInt(Math.Max(0, Math.Min(length, datos.Length - dataOffset)))
            Array.Copy(datos, dataOffset, buffer, bufferOffset, n)
            Return n
        End Function

        Public Overrides Function GetBoolean(ByVal ordinal As Integer) As Boolean
            Return CBool(GetValue(ordinal))
        End Function

        Public Overrides Function GetByte(ByVal ordinal As Integer) As Byte
            Return CByte(GetValue(ordinal))
        End Function

        Public Overrides Function GetChar(ByVal ordinal As Integer) As Char
            Return CChar(GetValue(ordinal))
        End Function

        Public Overrides Function GetDateTime(ByVal ordinal As Integer) As DateTime
            Return CDate(GetValue(ordinal))
        End Function

        Public Overrides Function GetDecimal(ByVal ordinal As Integer) As Decimal
            Return CDec(GetValue(ordinal))
        End Function

        Public Overrides Function GetDouble(ByVal ordinal As Integer) As Double
            Return CDbl(GetValue(ordinal))
        End Function

        Public Overrides Function GetFloat(ByVal ordinal As Integer) As Single
            Return CSng(GetValue(ordinal))
        End Function

        Public Overrides Function GetGuid(ByVal ordinal As Integer) As Guid
            Return CType(GetValue(ordinal), Guid)
        End Function

        Public Overrides Function GetInt16(ByVal ordinal As Integer) As Short
            Return CShort(GetValue(ordinal))
        End Function

        Public Overrides Function GetInt32(ByVal ordinal As Integer) As Integer
            Return CInt(GetValue(ordinal))
        End Function

        Public Overrides Function GetInt64(ByVal ordinal As Integer) As Long
            Return CLng(GetValue(ordinal))
        End Function

        Public Overrides Function GetString(ByVal ordinal As Integer) As String
            Return CStr(GetValue(ordinal))
        End Function

        Public Overrides Function GetEnumerator() As IEnumerator
            Return New DbEnumerator(Me)
        End Function

        Public Overrides Function GetSchemaTable() As DataTable
            ' OleDbDataReader returns a table that describes each column, while this stub always
            ' gives Nothing.
            Return Nothing
        End Function
    End Class

    Public Class OleDbDataAdapter
        Inherits DbDataAdapter

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub
    End Class

    Public NotInheritable Class OleDbError
        Public ReadOnly Property Message As String
        Public ReadOnly Property Source As String = "Microsoft Access Database Engine"
        Public ReadOnly Property SQLState As String

        Friend Sub New(ByVal mensaje As String, ByVal estado As String)
            Message = mensaje
            SQLState = estado
        End Sub

        Public Overrides Function ToString() As String
            Return Message
        End Function
    End Class

    Public NotInheritable Class OleDbErrorCollection
        Private ReadOnly _errores As New List(Of OleDbError)

        Friend Sub New(ByVal e As OleDbError)
            _errores.Add(e)
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _errores.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As OleDbError
            Get
                Return _errores(index)
            End Get
        End Property
    End Class

    Public NotInheritable Class OleDbException
        Inherits Runtime.InteropServices.ExternalException

        Public ReadOnly Property Errors As OleDbErrorCollection

        Friend Sub New(ByVal mensaje As String, ByVal estado As String)
            MyBase.New(mensaje)
            Errors = New OleDbErrorCollection(New OleDbError(mensaje, estado))
            MyBase.Source = Errors(0).Source
        End Sub

        ''' <summary>A SQLite error under Access's words where the program may show it.</summary>
        Friend Sub New(ByVal ex As SqliteException)
            Me.New(MensajeAccess(ex.Message), "3000")
        End Sub

        Private Shared Function MensajeAccess(ByVal mensaje As String) As String
            Dim m As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(mensaje, "^SQLite Error \d+: '(.*)'\.$", Text.RegularExpressions.RegexOptions.Singleline)
            If m.Success Then mensaje = m.Groups(1).Value
            m = Text.RegularExpressions.Regex.Match(mensaje, "no such table: (\S+)")
            If m.Success Then Return "The Microsoft Access database engine cannot find the input table or query '" & m.Groups(1).Value.TrimEnd("'"c, "."c) & "'."
            Return mensaje
        End Function
    End Class

End Namespace
