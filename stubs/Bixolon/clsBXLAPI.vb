' Stand-in for the BIXOLON ticket printer SDK, the software of a device that cannot be had here
' (see README). It never throws and connects to any printer name. Each text that PrintDeviceFont
' receives is written, in order, one line each, to TicketBixolon.txt in the program's folder;
' Start_Doc begins the file anew, so it holds the last ticket printed.

Public Enum FontEnumStyle
    FONT_NORMAL = 0
End Enum

Public Class clsBXLAPI

    Public Delegate Sub BXLCallBackDelegate(ByVal nStatus As Int32)

    Private ReadOnly Fichero As String = IO.Path.Combine(Application.StartupPath, "TicketBixolon.txt")

    Public Function ConnectPrinter(ByVal szPrinterName As String) As Boolean
        Return True
    End Function

    Public Sub DisconnectPrinter()
    End Sub

    Public Function BidiCloseMonPrinter() As Boolean
        Return True
    End Function

    Public Function Start_Doc(ByVal szDocName As String) As Boolean
        IO.File.WriteAllText(Fichero, "")
        Return True
    End Function

    Public Sub End_Doc()
    End Sub

    Public Function Start_Page() As Boolean
        Return True
    End Function

    Public Sub End_Page()
    End Sub

    ''' <summary>
    ''' Returns the height of the printed line, which the caller adds to the next line's position.
    ''' </summary>
    Public Function PrintDeviceFont(ByVal nPositionX As Int32, ByVal nPositionY As Int32, ByVal szFontName As String, ByVal nFontSize As Int32, ByVal szData As String) As Int32
        IO.File.AppendAllText(Fichero, szData & Environment.NewLine)
        Return 24
    End Function

End Class
