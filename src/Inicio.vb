' A form whose button creates an empty Access database file beside the executable through DAO and
' then closes the form; it also has a helper that registers an ODBC data source by writing
' registry values under the local machine hive.
Imports Microsoft.Win32

Public Class Inicio
    Private Sub BotonCrearBaseDatos_Click(sender As Object, e As EventArgs) Handles BotonCrearBaseDatos.Click
        Try
            Dim Motor As New Microsoft.Office.Interop.Access.Dao.DBEngine
            ' The file is written to the startup folder in the Access 2007 format (dbVersion120);
            ' any exception from DAO is caught below.
            Dim db As Microsoft.Office.Interop.Access.Dao.Database = Motor.CreateDatabase(Application.StartupPath & "\Ortopedias.accdb", ";LANGID=0x0409;CP=1252;COUNTRY=0", Microsoft.Office.Interop.Access.Dao.DatabaseTypeEnum.dbVersion120)
            db.Close()
        Catch ex As Exception
            Console.Write(ex.Message)
            Console.ReadLine()
        End Try
        ' Runs after both the success and the failure path.
        Me.Close()
    End Sub

    Private Function CreateDSN(ByVal DB_Name As String, ByVal DSN As String, ByVal Description As String, ByVal Driver_Name As String,
                  ByVal userid As String, ByVal password As String, ByVal Server_Name As String, ByVal port As String,
                  ByVal stroption As String, ByVal stmt As String) As Boolean
        Dim reg As RegistryKey
        Dim regodbc As RegistryKey
        Dim KeyName As String
        Dim KeyValue As String

        regodbc = Registry.LocalMachine
        ' For example, a DSN of "Ortopedias" gives SOFTWARE\ODBC\ODBC.INI\Ortopedias.
        KeyName = "SOFTWARE\ODBC\ODBC.INI\" & DSN
        KeyValue = "SOFTWARE\ODBC\ODBC.INI\ODBC Data Sources"
        Try
            reg = regodbc.CreateSubKey(KeyName)
            reg.SetValue("Database", DB_Name)
            reg.SetValue("Description", Description)
            reg.SetValue("Driver", Driver_Name)
            reg.SetValue("Option", stroption)
            reg.SetValue("Password", password)
            reg.SetValue("Port", port)
            reg.SetValue("Server", Server_Name)
            reg.SetValue("Stmt", stmt)
            reg.SetValue("User", userid)
            reg.SetValue("LastUser", userid)
            reg.SetValue("Trusted_connection", "Yes")
            reg.Close()
            regodbc.Close()
            ' Adds the DSN name to the data source list, labelled "SQL SERVER".
            reg = regodbc.CreateSubKey(KeyValue)
            reg.SetValue(DSN, "SQL SERVER")
            reg.Close()
            regodbc.Close()
            Console.WriteLine("Successfully created the " & Description)
            Return True

        Catch ex As Exception

            ' This path has no Return, so the function yields the Boolean default, False.
            Console.WriteLine("Failed to create" & Description)

        End Try
    End Function

    Private Sub Inicio_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub
End Class
