' Stand-in for the Access database engine over SQLite, for Mono: the Access SQL dialect and the
' Access data types. Trocear splits a statement into tokens; TraducirSql turns the tokens of Access
' SQL into SQLite SQL; TraducirDdl turns those of Access DDL into SQLite DDL with the column types
' that TipoDeColumna reads back; Convertir converts values as Access does under the current
' culture; Registrar adds the functions and collations that the translated SQL and the tables'
' triggers use to every new SQLite connection.
Imports System.Collections.Concurrent
Imports System.Collections.Generic
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions
Imports Microsoft.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend Module MotorAccess

        Friend Const FormatoFecha As String = "yyyy-MM-dd HH:mm:ss"

        ' ---------------------------------------------------------------- tokens

        Friend Enum Clase
            Palabra
            Cadena
            Numero
            Fecha
            Parametro
            Simbolo
        End Enum

        Friend Class Ficha
            Public Texto As String
            Public Tipo As Clase
            Public Sub New(ByVal t As String, ByVal c As Clase)
                Texto = t
                Tipo = c
            End Sub
            Public Function Es(ByVal t As String) As Boolean
                Return (Tipo = Clase.Palabra OrElse Tipo = Clase.Simbolo) AndAlso String.Equals(Texto, t, StringComparison.OrdinalIgnoreCase)
            End Function
        End Class

        Private Function EsLetra(ByVal c As Char) As Boolean
            Return Char.IsLetterOrDigit(c) OrElse c = "_"c
        End Function

        Friend Function Trocear(ByVal sql As String) As List(Of Ficha)
            Dim fichas As New List(Of Ficha)
            Dim i As Integer = 0
            While i < sql.Length
                Dim c As Char = sql(i)
                If Char.IsWhiteSpace(c) Then
                    i += 1
                ElseIf c = "'"c OrElse c = """"c Then
                    ' Access reads both quotes as text; the output always uses single quotes.
                    Dim sb As New StringBuilder
                    Dim j As Integer = i + 1
                    ' An unclosed quote is not an error here: the loop runs to the end of the
                    ' statement and keeps the rest as the text. Access instead rejects such a
                    ' statement with a syntax error in string.
                    Do While j < sql.Length
                        If sql(j) = c Then
                            If j + 1 < sql.Length AndAlso sql(j + 1) = c Then
                                sb.Append(c)
                                j += 2
                                Continue Do
                            End If
                            Exit Do
                        End If
                        sb.Append(sql(j))
                        j += 1
                    Loop
                    fichas.Add(New Ficha(Cadena(sb.ToString), Clase.Cadena))
                    i = j + 1
                ElseIf c = "#"c Then
                    Dim j As Integer = sql.IndexOf("#"c, i + 1)
                    If j < 0 Then Throw New OleDbException("Syntax error in date in query expression '" & sql.Substring(i) & "'.", "3075")
                    fichas.Add(New Ficha(sql.Substring(i + 1, j - i - 1), Clase.Fecha))
                    i = j + 1
                ElseIf c = "["c Then
                    Dim j As Integer = sql.IndexOf("]"c, i)
                    If j < 0 Then j = sql.Length - 1
                    fichas.Add(New Ficha(sql.Substring(i, j - i + 1), Clase.Palabra))
                    i = j + 1
                ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < sql.Length AndAlso Char.IsDigit(sql(i + 1))) Then
                    Dim j As Integer = i
                    While j < sql.Length AndAlso (Char.IsDigit(sql(j)) OrElse sql(j) = "."c)
                        j += 1
                    End While
                    fichas.Add(New Ficha(sql.Substring(i, j - i), Clase.Numero))
                    i = j
                ElseIf EsLetra(c) Then
                    Dim j As Integer = i
                    While j < sql.Length AndAlso EsLetra(sql(j))
                        j += 1
                    End While
                    fichas.Add(New Ficha(sql.Substring(i, j - i), Clase.Palabra))
                    i = j
                ElseIf c = "?"c OrElse c = "@"c Then
                    Dim j As Integer = i + 1
                    If c = "@"c Then
                        While j < sql.Length AndAlso EsLetra(sql(j))
                            j += 1
                        End While
                    End If
                    fichas.Add(New Ficha("?", Clase.Parametro))
                    i = j
                Else
                    Dim dos As String = If(i + 1 < sql.Length, sql.Substring(i, 2), "")
                    If dos = "<>" OrElse dos = "<=" OrElse dos = ">=" OrElse dos = "!=" OrElse dos = "||" Then
                        fichas.Add(New Ficha(dos, Clase.Simbolo))
                        i += 2
                    Else
                        fichas.Add(New Ficha(c.ToString, Clase.Simbolo))
                        i += 1
                    End If
                End If
            End While
            Return fichas
        End Function

        Friend Function Cadena(ByVal s As String) As String
            Return "'" & s.Replace("'", "''") & "'"
        End Function

        Friend Function Unir(ByVal fichas As List(Of Ficha)) As String
            Dim sb As New StringBuilder
            For k As Integer = 0 To fichas.Count - 1
                If k > 0 AndAlso fichas(k).Texto <> "." AndAlso fichas(k - 1).Texto <> "." Then sb.Append(" "c)
                sb.Append(fichas(k).Texto)
            Next
            Return sb.ToString
        End Function

        ' ---------------------------------------------------------------- Access SQL -> SQLite SQL

        Private ReadOnly NoSonFunciones As String() = {"AND", "OR", "NOT", "IN", "LIKE", "BETWEEN", "SELECT", "WHERE", "ON", "VALUES", "SET", "WHEN", "THEN", "ELSE", "IS", "FROM", "HAVING", "EXISTS"}
        Private ReadOnly Comparaciones As String() = {"=", "<>", "<", ">", "<=", ">=", "!="}

        ''' <summary>
        ''' Translates one Access statement from its tokens (Trocear), which it changes. Each
        ''' parameter marker (?, @name) becomes @p1, @p2... in order of appearance; NumParametros
        ''' tells how many.
        ''' </summary>
        Friend Function TraducirSql(ByVal f As List(Of Ficha), ByRef NumParametros As Integer) As String
            Dim limite As String = Nothing
            NumParametros = 0
            Dim k As Integer = 0
            While k < f.Count
                Dim t As Ficha = f(k)
                Dim anterior As String = If(k > 0, f(k - 1).Texto, "")
                Dim siguiente As Ficha = If(k + 1 < f.Count, f(k + 1), Nothing)
                Select Case t.Tipo
                    Case Clase.Parametro
                        NumParametros += 1
                        t.Texto = "@p" & NumParametros
                    Case Clase.Fecha
                        t.Texto = CadenaFecha(t.Texto)
                        t.Tipo = Clase.Cadena
                    Case Clase.Palabra
                        Dim llamada As Boolean = siguiente IsNot Nothing AndAlso siguiente.Texto = "("
                        If anterior <> "." AndAlso Not llamada AndAlso (t.Es("True") OrElse t.Es("False")) Then
                            t.Texto = If(t.Es("True"), "-1", "0")
                            t.Tipo = Clase.Numero
                        ElseIf llamada AndAlso t.Es("isnull") Then
                            t.Texto = "acc_esnulo"
                        ElseIf t.Es("DELETE") AndAlso siguiente IsNot Nothing AndAlso siguiente.Texto = "*" Then
                            f.RemoveAt(k + 1)
                        ElseIf t.Es("TOP") AndAlso siguiente IsNot Nothing AndAlso siguiente.Tipo = Clase.Numero AndAlso (f(k - 1).Es("SELECT") OrElse f(k - 1).Es("DISTINCT")) Then
                            ' In Access, TOP n with an ORDER BY also returns every row tied with
                            ' the n-th row on the sort keys. The LIMIT that replaces it here stops
                            ' at exactly n rows and drops those ties.
                            limite = siguiente.Texto
                            f.RemoveRange(k, 2)
                            Continue While
                        End If
                End Select
                k += 1
            End While
            f = Concatenaciones(f)
            OrdenarComoAccess(f)
            Dim resultado As String = Unir(f)
            If limite IsNot Nothing Then resultado = resultado.TrimEnd(";"c, " "c) & " LIMIT " & limite
            Return resultado
        End Function

        Private Function Pareja(ByVal f As List(Of Ficha), ByVal k As Integer, ByVal paso As Integer) As Integer
            ' From a parenthesis at k, the index of its partner (paso 1 forward, -1 back).
            Dim nivel As Integer = 0
            Do
                If f(k).Tipo = Clase.Simbolo Then
                    If f(k).Texto = "(" Then nivel += 1
                    If f(k).Texto = ")" Then nivel -= 1
                End If
                If nivel = 0 Then Return k
                k += paso
            Loop While k >= 0 AndAlso k < f.Count
            Throw New OleDbException("Syntax error (missing operator) in query expression.", "3075")
        End Function

        Private Function EsFuncion(ByVal t As Ficha) As Boolean
            If t.Tipo <> Clase.Palabra Then Return False
            For Each p As String In NoSonFunciones
                If t.Es(p) Then Return False
            Next
            Return True
        End Function

        Private Function InicioOperando(ByVal f As List(Of Ficha), ByVal k As Integer) As Integer
            If f(k).Texto = ")" AndAlso f(k).Tipo = Clase.Simbolo Then
                k = Pareja(f, k, -1)
                If k > 0 AndAlso EsFuncion(f(k - 1)) Then k -= 1
            End If
            While k >= 2 AndAlso f(k - 1).Texto = "." AndAlso f(k - 2).Tipo = Clase.Palabra
                k -= 2
            End While
            Return k
        End Function

        Private Function FinOperando(ByVal f As List(Of Ficha), ByVal k As Integer) As Integer
            If EsFuncion(f(k)) AndAlso k + 1 < f.Count AndAlso f(k + 1).Texto = "(" Then k += 1
            If f(k).Texto = "(" AndAlso f(k).Tipo = Clase.Simbolo Then Return Pareja(f, k, 1)
            While k + 2 < f.Count AndAlso f(k + 1).Texto = "." AndAlso f(k + 2).Tipo = Clase.Palabra
                k += 2
            End While
            Return k
        End Function

        ''' <summary>a &amp; b &amp; c becomes (ifnull(a,'') || ifnull(b,'') || ifnull(c,'')): NULL joins as ''.</summary>
        Private Function Concatenaciones(ByVal f As List(Of Ficha)) As List(Of Ficha)
            ' Only & is rewritten here. In Access, + also joins two texts, and a Null on either
            ' side gives Null. Here + is left as it stands, so SQLite treats it as numeric
            ' addition and 'a' + 'b' gives 0 rather than 'ab'.
            Dim k As Integer = f.FindIndex(Function(x) x.Tipo = Clase.Simbolo AndAlso x.Texto = "&")
            While k > 0
                Dim inicio As Integer = InicioOperando(f, k - 1)
                Dim operandos As New List(Of List(Of Ficha)) From {f.GetRange(inicio, k - inicio)}
                Dim fin As Integer = k
                While fin < f.Count AndAlso f(fin).Tipo = Clase.Simbolo AndAlso f(fin).Texto = "&"
                    Dim ultimo As Integer = FinOperando(f, fin + 1)
                    operandos.Add(f.GetRange(fin + 1, ultimo - fin))
                    fin = ultimo + 1
                End While
                Dim nuevo As New List(Of Ficha) From {New Ficha("(", Clase.Simbolo)}
                For n As Integer = 0 To operandos.Count - 1
                    If n > 0 Then nuevo.Add(New Ficha("||", Clase.Simbolo))
                    nuevo.Add(New Ficha("ifnull", Clase.Palabra))
                    nuevo.Add(New Ficha("(", Clase.Simbolo))
                    nuevo.AddRange(operandos(n))
                    nuevo.Add(New Ficha(",", Clase.Simbolo))
                    nuevo.Add(New Ficha("''", Clase.Cadena))
                    nuevo.Add(New Ficha(")", Clase.Simbolo))
                Next
                nuevo.Add(New Ficha(")", Clase.Simbolo))
                f.RemoveRange(inicio, fin - inicio)
                f.InsertRange(inicio, nuevo)
                k = f.FindIndex(Function(x) x.Tipo = Clase.Simbolo AndAlso x.Texto = "&")
            End While
            Return f
        End Function

        ''' <summary>In ORDER BY a comparison is True = -1 in Access: ORDER BY a&lt;&gt;0 becomes ORDER BY -(a&lt;&gt;0).</summary>
        Private Sub OrdenarComoAccess(ByVal f As List(Of Ficha))
            For k As Integer = 0 To f.Count - 2
                If Not (f(k).Es("ORDER") AndAlso f(k + 1).Es("BY")) Then Continue For
                Dim inicio As Integer = k + 2
                Dim nivel As Integer = 0
                Dim comparacion As Boolean = False
                Dim j As Integer = inicio
                While j <= f.Count
                    Dim t As Ficha = If(j < f.Count, f(j), Nothing)
                    If t IsNot Nothing AndAlso t.Tipo = Clase.Simbolo AndAlso t.Texto = "(" Then nivel += 1
                    If t IsNot Nothing AndAlso t.Tipo = Clase.Simbolo AndAlso t.Texto = ")" Then nivel -= 1
                    Dim finElemento As Boolean = t Is Nothing OrElse nivel < 0 OrElse (nivel = 0 AndAlso t.Texto = ",")
                    If finElemento Then
                        If comparacion Then
                            Dim fin As Integer = j
                            If f(fin - 1).Es("ASC") OrElse f(fin - 1).Es("DESC") Then fin -= 1
                            f.Insert(fin, New Ficha(")", Clase.Simbolo))
                            f.Insert(inicio, New Ficha("(", Clase.Simbolo))
                            f.Insert(inicio, New Ficha("-", Clase.Simbolo))
                            j += 3
                        End If
                        If t Is Nothing OrElse nivel < 0 Then Exit While
                        inicio = j + 1
                        comparacion = False
                    ElseIf nivel = 0 AndAlso t.Tipo = Clase.Simbolo AndAlso Array.IndexOf(Comparaciones, t.Texto) >= 0 Then
                        comparacion = True
                    End If
                    j += 1
                End While
            Next
        End Sub

        ''' <summary>
        ''' A #...# literal as Access reads it: yyyy/MM/dd year first; a/b/yyyy month first when that
        ''' is a valid date, else day first; an optional time after a space.
        ''' </summary>
        Friend Function LiteralFecha(ByVal texto As String) As DateTime
            Dim m As Match = Regex.Match(texto.Trim, "^(\d+)[/\-.](\d+)[/\-.](\d+)(?:\s+(.+))?$")
            If m.Success Then
                Dim a As Integer = CInt(m.Groups(1).Value), b As Integer = CInt(m.Groups(2).Value), c As Integer = CInt(m.Groups(3).Value)
                Dim fecha As DateTime
                If m.Groups(1).Value.Length = 4 Then
                    If Not FechaValida(a, b, c, fecha) Then fecha = Nothing
                Else
                    If c < 100 Then c += If(c < 30, 2000, 1900)
                    If Not FechaValida(c, a, b, fecha) AndAlso Not FechaValida(c, b, a, fecha) Then fecha = Nothing
                End If
                If fecha <> Nothing Then
                    If Not m.Groups(4).Success Then Return fecha
                    Dim hora As DateTime
                    If DateTime.TryParse(m.Groups(4).Value, CultureInfo.InvariantCulture, DateTimeStyles.NoCurrentDateDefault, hora) Then Return fecha.Add(hora.TimeOfDay)
                End If
            End If
            Throw New OleDbException("Syntax error in date in query expression '#" & texto & "#'.", "3075")
        End Function

        ''' <summary>A #...# literal as a SQLite text literal in the stored date form.</summary>
        Private Function CadenaFecha(ByVal texto As String) As String
            Return Cadena(LiteralFecha(texto).ToString(FormatoFecha, CultureInfo.InvariantCulture))
        End Function

        Private Function FechaValida(ByVal anio As Integer, ByVal mes As Integer, ByVal dia As Integer, ByRef fecha As DateTime) As Boolean
            ' Any year from 1 up is accepted here. Access Date/Time values only reach back to year
            ' 100, so a literal such as #0050/01/01# gets through here but not in Access.
            If anio < 1 OrElse anio > 9999 OrElse mes < 1 OrElse mes > 12 OrElse dia < 1 OrElse dia > DateTime.DaysInMonth(anio, mes) Then Return False
            fecha = New DateTime(anio, mes, dia)
            Return True
        End Function

        ' ---------------------------------------------------------------- DDL

        ''' <summary>
        ''' CREATE TABLE and ALTER TABLE ... ADD [COLUMN] in Access form into SQLite's, with the column
        ''' types stored as LONG, SMALLINT, TINYINT, DOUBLE, CURRENCY, VARCHAR(n), LONGTEXT, YESNO and
        ''' DATETIME (AutoNumber: INTEGER PRIMARY KEY). Other statements: Nothing. It takes the
        ''' statement's tokens (Trocear) and leaves them unchanged, for TraducirSql when it is no DDL.
        ''' </summary>
        Friend Function TraducirDdl(ByVal f As List(Of Ficha), ByRef Tabla As String) As String
            If f.Count < 4 OrElse Not f(1).Es("TABLE") OrElse Not (f(0).Es("CREATE") OrElse f(0).Es("ALTER")) Then Return Nothing
            Tabla = f(2).Texto.Trim("["c, "]"c)
            If f(0).Es("ALTER") Then
                If Not f(3).Es("ADD") OrElse (f.Count > 4 AndAlso (f(4).Es("CONSTRAINT") OrElse f(4).Es("PRIMARY"))) Then Return Unir(f)
                Dim desde As Integer = If(f(4).Es("COLUMN"), 5, 4)
                Return "ALTER TABLE " & f(2).Texto & " ADD COLUMN " & Columna(f.GetRange(desde, f.Count - desde), False)
            End If
            ' CREATE TABLE name ( def, def, ... )
            Dim partes As New List(Of List(Of Ficha))
            Dim actual As New List(Of Ficha)
            Dim nivel As Integer = 0
            For k As Integer = 4 To f.Count - 1
                Dim t As Ficha = f(k)
                If t.Texto = "(" Then nivel += 1
                If t.Texto = ")" Then nivel -= 1
                If nivel < 0 OrElse (nivel = 0 AndAlso t.Texto = ",") Then
                    partes.Add(actual)
                    actual = New List(Of Ficha)
                    If nivel < 0 Then Exit For
                Else
                    actual.Add(t)
                End If
            Next
            Dim contador As Boolean = partes.Exists(Function(p) p.Count > 1 AndAlso (p(1).Es("COUNTER") OrElse p(1).Es("AUTOINCREMENT") OrElse p(1).Es("IDENTITY")))
            Dim salida As New List(Of String)
            For Each p As List(Of Ficha) In partes
                If p.Count = 0 Then Continue For
                If p(0).Es("PRIMARY") OrElse p(0).Es("CONSTRAINT") OrElse p(0).Es("UNIQUE") Then
                    ' With an AutoNumber column, which must be SQLite's primary key, another primary key becomes UNIQUE.
                    Dim texto As String = Unir(p)
                    If contador Then texto = Regex.Replace(texto, "PRIMARY\s+KEY", "UNIQUE", RegexOptions.IgnoreCase)
                    salida.Add(texto)
                Else
                    salida.Add(Columna(p, contador))
                End If
            Next
            Return "CREATE TABLE " & f(2).Texto & " (" & String.Join(", ", salida) & ")"
        End Function

        Private Function Columna(ByVal p As List(Of Ficha), ByVal hayContador As Boolean) As String
            Dim nombre As String = p(0).Texto
            Dim tipo As String = If(p.Count > 1, p(1).Texto.ToUpperInvariant, "TEXT")
            Dim k As Integer = 2
            Dim tamano As String = Nothing
            If k < p.Count AndAlso p(k).Texto = "(" Then
                Dim fin As Integer = Pareja(p, k, 1)
                tamano = Unir(p.GetRange(k + 1, fin - k - 1)).Replace(" ", "")
                k = fin + 1
            End If
            Dim resto As New List(Of String)
            Dim tieneDefecto As Boolean = False
            While k < p.Count
                Dim t As Ficha = p(k)
                If t.Es("DEFAULT") AndAlso k + 1 < p.Count Then
                    tieneDefecto = True
                    Dim v As Ficha = p(k + 1)
                    Dim texto As String = v.Texto
                    If v.Es("True") Then texto = "-1"
                    If v.Es("False") Then texto = "0"
                    If v.Tipo = Clase.Fecha Then texto = CadenaFecha(v.Texto)
                    If v.Texto = "-" AndAlso k + 2 < p.Count Then
                        texto = "-" & p(k + 2).Texto
                        k += 1
                    End If
                    If v.Texto = "(" Then
                        Dim fin As Integer = Pareja(p, k + 1, 1)
                        texto = Unir(p.GetRange(k + 1, fin - k))
                        k = fin - 1
                    End If
                    resto.Add("DEFAULT " & texto)
                    k += 2
                    Continue While
                End If
                If (tipo = "COUNTER" OrElse tipo = "AUTOINCREMENT") AndAlso (t.Es("PRIMARY") OrElse t.Es("KEY")) Then
                    k += 1
                    Continue While
                End If
                If t.Es("WITH") AndAlso k + 1 < p.Count Then
                    k += 2 ' WITH COMPRESSION / WITH COMP
                    Continue While
                End If
                resto.Add(t.Texto)
                k += 1
            End While
            Dim tipoSqlite As String
            Select Case tipo
                Case "COUNTER", "AUTOINCREMENT", "IDENTITY"
                    tipoSqlite = If(hayContador, "INTEGER PRIMARY KEY", "LONG")
                Case "LONG", "INTEGER", "INT", "INTEGER4", "INT4"
                    tipoSqlite = "LONG"
                Case "SHORT", "SMALLINT", "INTEGER2", "INT2"
                    tipoSqlite = "SMALLINT"
                Case "BYTE", "TINYINT", "INTEGER1"
                    tipoSqlite = "TINYINT"
                Case "DOUBLE", "FLOAT", "FLOAT8", "NUMBER", "REAL", "SINGLE", "FLOAT4"
                    tipoSqlite = "DOUBLE"
                Case "CURRENCY", "MONEY", "DECIMAL", "NUMERIC"
                    tipoSqlite = "CURRENCY"
                Case "TEXT", "VARCHAR", "CHAR", "CHARACTER", "STRING", "NVARCHAR", "NCHAR", "ALPHANUMERIC"
                    ' SQLite keeps VARCHAR(n) only as the declared type and never checks the
                    ' length. Text longer than n is stored in full. Access refuses a value longer
                    ' than the field size with a "field is too small" error.
                    tipoSqlite = If(tamano Is Nothing, "VARCHAR(255)", "VARCHAR(" & tamano & ")") & " COLLATE ACCESO"
                Case "MEMO", "LONGTEXT", "LONGCHAR", "NOTE", "NTEXT"
                    tipoSqlite = "LONGTEXT COLLATE ACCESO"
                Case "YESNO", "BIT", "LOGICAL", "LOGICAL1", "BOOLEAN"
                    tipoSqlite = "YESNO"
                    If Not tieneDefecto Then resto.Add("DEFAULT 0")
                Case "DATETIME", "DATE", "TIME", "TIMESTAMP"
                    tipoSqlite = "DATETIME COLLATE FECHA"
                Case Else
                    Throw New OleDbException("Syntax error in field definition.", "3292")
            End Select
            Return nombre & " " & tipoSqlite & If(resto.Count > 0, " " & String.Join(" ", resto), "")
        End Function

        ''' <summary>
        ''' Triggers that convert, after every INSERT and UPDATE of the table, each value written
        ''' into a number, Yes/No or date column as Access does (e.g. '12,5' into a DOUBLE).
        ''' </summary>
        Friend Sub RehacerDisparadores(ByVal cnx As SqliteConnection, ByVal tabla As String)
            Dim columnas As New List(Of String)
            Using cmd As SqliteCommand = cnx.CreateCommand()
                cmd.CommandText = "PRAGMA table_info(" & Cadena(tabla) & ")"
                Using r As SqliteDataReader = cmd.ExecuteReader()
                    While r.Read()
                        Dim tipo As Type = TipoDeColumna(r.GetString(2))
                        If tipo IsNot Nothing AndAlso tipo IsNot GetType(String) Then
                            Dim col As String = """" & r.GetString(1).Replace("""", """""") & """"
                            columnas.Add(col & "=acc_valor(" & col & "," & Cadena(r.GetString(2)) & ")")
                        End If
                    End While
                End Using
                Dim t As String = """" & tabla.Replace("""", """""") & """"
                Dim sql As String = QuitarDisparadores(tabla)
                If columnas.Count > 0 Then
                    Dim cuerpo As String = " BEGIN UPDATE " & t & " SET " & String.Join(", ", columnas) & " WHERE rowid=NEW.rowid; END;"
                    sql &= " CREATE TRIGGER ""acc_ins_" & tabla & """ AFTER INSERT ON " & t & cuerpo &
                           " CREATE TRIGGER ""acc_upd_" & tabla & """ AFTER UPDATE ON " & t & cuerpo
                End If
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        ''' <summary>The SQL that drops the table's two triggers (see RehacerDisparadores).</summary>
        Friend Function QuitarDisparadores(ByVal tabla As String) As String
            Return "DROP TRIGGER IF EXISTS ""acc_ins_" & tabla & """; DROP TRIGGER IF EXISTS ""acc_upd_" & tabla & """;"
        End Function

        ' ---------------------------------------------------------------- types and values

        ''' <summary>The .NET type of a declared SQLite column type; Nothing when there is none to go by.</summary>
        Friend Function TipoDeColumna(ByVal declarado As String) As Type
            If String.IsNullOrEmpty(declarado) Then Return Nothing
            Dim d As String = declarado.ToUpperInvariant
            Dim p As Integer = d.IndexOfAny(New Char() {"("c, " "c})
            If p > 0 Then d = d.Substring(0, p)
            Select Case d
                Case "LONG", "COUNTER" : Return GetType(Integer)
                Case "SMALLINT", "SHORT" : Return GetType(Short)
                Case "TINYINT", "BYTE" : Return GetType(Byte)
                Case "DOUBLE", "FLOAT" : Return GetType(Double)
                Case "CURRENCY", "MONEY" : Return GetType(Decimal)
                Case "YESNO", "BIT" : Return GetType(Boolean)
                Case "DATETIME", "DATE" : Return GetType(DateTime)
                Case "VARCHAR", "CHAR", "LONGTEXT", "MEMO" : Return GetType(String)
            End Select
            Return Nothing ' INTEGER, TEXT, REAL, BLOB: an expression, or the AutoNumber key: go by the values
        End Function

        Private Function Desajuste() As Exception
            Return New InvalidCastException("Data type mismatch in criteria expression.")
        End Function

        ''' <summary>
        ''' A value as the Access type's .NET type (Integer, Short, Byte, Double, Decimal, Boolean,
        ''' DateTime or String), text read with the current culture (es-ES: '12,5' is 12.5,
        ''' '31/12/2026' a date). Empty text is NULL; NULL in a Yes/No column is False.
        ''' </summary>
        Friend Function Convertir(ByVal valor As Object, ByVal tipo As Type) As Object
            If valor Is Nothing OrElse valor Is DBNull.Value Then Return If(tipo Is GetType(Boolean), CObj(False), DBNull.Value)
            If tipo Is Nothing OrElse valor.GetType Is tipo OrElse TypeOf valor Is Byte() Then Return valor
            Dim cultura As CultureInfo = CultureInfo.CurrentCulture
            If tipo Is GetType(String) Then
                If TypeOf valor Is DateTime Then Return CDate(valor).ToString(cultura)
                Return Convert.ToString(valor, cultura)
            End If
            Dim s As String = TryCast(valor, String)
            If s IsNot Nothing Then
                s = s.Trim
                If s = "" Then Return If(tipo Is GetType(Boolean), CObj(False), DBNull.Value)
                If tipo Is GetType(DateTime) Then
                    Dim fecha As DateTime
                    If DateTime.TryParseExact(s, FormatoFecha, CultureInfo.InvariantCulture, DateTimeStyles.None, fecha) OrElse
                       DateTime.TryParse(s, cultura, DateTimeStyles.None, fecha) Then Return fecha
                    Throw Desajuste()
                End If
                Dim b As Boolean
                If tipo Is GetType(Boolean) AndAlso Boolean.TryParse(s, b) Then Return b
                Dim d As Double
                If Not Double.TryParse(s, NumberStyles.Any, cultura, d) Then Throw Desajuste()
                valor = d
            End If
            If TypeOf valor Is Boolean Then valor = If(CBool(valor), -1, 0)
            If TypeOf valor Is DateTime Then valor = CDate(valor).ToOADate
            Dim n As Double = Convert.ToDouble(valor, CultureInfo.InvariantCulture)
            Try
                Select Case tipo
                    Case GetType(Boolean) : Return n <> 0
                    Case GetType(DateTime) : Return DateTime.FromOADate(n)
                    Case GetType(Double) : Return n
                    Case GetType(Decimal) : Return Math.Round(CDec(n), 4)
                    Case GetType(Integer) : Return CInt(Math.Round(n))
                    Case GetType(Short) : Return CShort(Math.Round(n))
                    Case GetType(Byte) : Return CByte(Math.Round(n))
                End Select
            Catch ex As OverflowException
                Throw New InvalidCastException("Overflow.")
            End Try
            Return valor
        End Function

        ''' <summary>How a value is kept in SQLite: numbers as numbers, Yes/No as -1/0, dates as yyyy-MM-dd HH:mm:ss text.</summary>
        Friend Function Guardado(ByVal valor As Object) As Object
            If TypeOf valor Is Boolean Then Return If(CBool(valor), -1L, 0L)
            If TypeOf valor Is DateTime Then Return CDate(valor).ToString(FormatoFecha, CultureInfo.InvariantCulture)
            ' Access keeps Currency as a scaled 64-bit integer that is exact to four decimals.
            ' Here a Decimal is stored as a SQLite double and only rounded back to four places
            ' when Convertir reads it. Large amounts, or long running sums done in SQL, can
            ' therefore drift by binary rounding where Access would stay exact.
            If TypeOf valor Is Decimal OrElse TypeOf valor Is Single Then Return Convert.ToDouble(valor)
            If TypeOf valor Is Char Then Return valor.ToString
            If TypeOf valor Is [Enum] Then Return Convert.ToInt64(valor)
            If valor Is Nothing Then Return DBNull.Value
            Return valor
        End Function

        ' ---------------------------------------------------------------- functions and collations

        ''' <summary>Text as Access compares it: upper case, accents dropped, Ñ kept.</summary>
        Friend Function Plegar(ByVal s As String) As String
            Dim d As String = s.ToUpperInvariant.Normalize(NormalizationForm.FormD)
            Dim sb As New StringBuilder(d.Length)
            For k As Integer = 0 To d.Length - 1
                Dim c As Char = d(k)
                If CharUnicodeInfo.GetUnicodeCategory(c) = UnicodeCategory.NonSpacingMark Then
                    If c = ChrW(&H303) AndAlso sb.Length > 0 AndAlso sb(sb.Length - 1) = "N"c Then sb(sb.Length - 1) = "Ñ"c
                Else
                    sb.Append(c)
                End If
            Next
            Return sb.ToString
        End Function

        Private ReadOnly Espanol As CompareInfo = CultureInfo.GetCultureInfo("es-ES").CompareInfo

        Friend Function CompararTexto(ByVal a As String, ByVal b As String) As Integer
            Dim pa As String = Plegar(a), pb As String = Plegar(b)
            If String.Equals(pa, pb, StringComparison.Ordinal) Then Return 0
            Dim r As Integer = Espanol.Compare(pa, pb, CompareOptions.None)
            Return If(r <> 0, r, String.CompareOrdinal(pa, pb))
        End Function

        Private Function TextoFecha(ByVal s As String) As String
            If s.Length = 19 AndAlso s(4) = "-"c AndAlso s(10) = " "c Then Return s
            Try
                Dim v As Object = Convertir(s, GetType(DateTime))
                If TypeOf v Is DateTime Then Return CDate(v).ToString(FormatoFecha, CultureInfo.InvariantCulture)
            Catch ex As InvalidCastException
            End Try
            Return s
        End Function

        ''' <summary>The regex of each LIKE pattern met, built once.</summary>
        Private ReadOnly PatronesComo As New ConcurrentDictionary(Of String, Regex)

        Friend Function Como(ByVal patron As String, ByVal texto As String) As Boolean
            Return PatronesComo.GetOrAdd(patron, AddressOf RegexComo).IsMatch(Plegar(texto))
        End Function

        Private Function RegexComo(ByVal patron As String) As Regex
            Dim p As String = Plegar(patron)
            Dim re As New StringBuilder("^")
            Dim k As Integer = 0
            While k < p.Length
                Dim c As Char = p(k)
                If c = "%"c Then
                    re.Append(".*")
                ElseIf c = "_"c Then
                    re.Append("."c)
                ElseIf c = "["c AndAlso p.IndexOf("]"c, k + 1) > k + 1 Then
                    Dim fin As Integer = p.IndexOf("]"c, k + 1)
                    Dim clase As String = p.Substring(k + 1, fin - k - 1)
                    If clase.StartsWith("!") Then clase = "^" & clase.Substring(1)
                    re.Append("[" & clase.Replace("\", "\\") & "]")
                    k = fin
                Else
                    re.Append(Regex.Escape(c.ToString))
                End If
                k += 1
            End While
            Return New Regex(re.Append("$").ToString, RegexOptions.Singleline)
        End Function

        Private Function Fecha(ByVal v As Object) As Object
            If v Is Nothing OrElse v Is DBNull.Value Then Return Nothing
            Return Convertir(v, GetType(DateTime))
        End Function

        ''' <summary>A part of a value read once as a date (YEAR, MONTH); NULL gives NULL.</summary>
        Private Function ParteFecha(ByVal v As Object, ByVal parte As Func(Of DateTime, Integer)) As Object
            Dim d As Object = Fecha(v)
            If d Is Nothing Then Return Nothing
            Return parte(CDate(d))
        End Function

        Friend Sub Registrar(ByVal cnx As SqliteConnection)
            cnx.CreateCollation("ACCESO", AddressOf CompararTexto)
            cnx.CreateCollation("FECHA", Function(a, b) String.CompareOrdinal(TextoFecha(a), TextoFecha(b)))
            cnx.CreateFunction(Of Object, String, Object)("acc_valor",
                Function(v, tipo) Guardado(Convertir(v, TipoDeColumna(tipo))), True)
            cnx.CreateFunction(Of String, String, Object)("like",
                Function(p, t) If(p Is Nothing OrElse t Is Nothing, Nothing, CObj(If(Como(p, t), 1L, 0L))), True)
            cnx.CreateFunction(Of Object, Long)("acc_esnulo", Function(v) If(v Is Nothing OrElse v Is DBNull.Value, -1L, 0L), True)
            cnx.CreateFunction(Of Object, Object)("year", Function(v) ParteFecha(v, Function(d) d.Year), True)
            cnx.CreateFunction(Of Object, Object)("month", Function(v) ParteFecha(v, Function(d) d.Month), True)
            Using cmd As SqliteCommand = cnx.CreateCommand()
                cmd.CommandText = "PRAGMA busy_timeout=30000"
                cmd.ExecuteNonQuery()
            End Using
        End Sub

    End Module

End Namespace
