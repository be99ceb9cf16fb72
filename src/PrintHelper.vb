' Prints one text string on a named printer, choosing among four page layouts by a number. prt
' stores the text in TextToBePrinted and attaches the matching page handler to a new PrintDocument
' only while Print runs. The handler reads the stored text back when the page is drawn and
' disposes the fonts it creates.
Imports System.Drawing
Imports System.Drawing.Font
Imports System.Drawing.Printing

Public Class PrintHelper
    ''' <summary>
    ''' Set by prt just before printing and read by the page handlers, so each call replaces the
    ''' previous text.
    ''' </summary>
    Friend TextToBePrinted As String

    ''' <summary>
    ''' Letra 1 prints plain text at the page origin, 2 a bold centred heading, 3 centred lines in a
    ''' taller box and 4 text at the origin in another font; any other value matches no Case, and
    ''' nothing is printed.
    ''' </summary>
    Public Sub prt(ByVal text As String, ByVal printer As String, ByVal Letra As Byte)

        TextToBePrinted = text

        Dim Pd As PrintDocument = New PrintDocument()

        Using (Pd)

            Pd.PrinterSettings.PrinterName = printer

            Select Case Letra
                Case 1
                    AddHandler Pd.PrintPage, AddressOf Me.PrintPageHandler
                    Pd.Print()
                    RemoveHandler Pd.PrintPage, AddressOf Me.PrintPageHandler
                Case 2
                    AddHandler Pd.PrintPage, AddressOf Me.PrintPageHandlerEmpresa
                    Pd.Print()
                    RemoveHandler Pd.PrintPage, AddressOf Me.PrintPageHandlerEmpresa

                Case 3
                    AddHandler Pd.PrintPage, AddressOf Me.PrintPageHandlerDatosEmpresa
                    Pd.Print()
                    RemoveHandler Pd.PrintPage, AddressOf Me.PrintPageHandlerDatosEmpresa
                Case 4
                    AddHandler Pd.PrintPage, AddressOf Me.PrintPageHandlerCortar
                    Pd.Print()
                    RemoveHandler Pd.PrintPage, AddressOf Me.PrintPageHandlerCortar

            End Select

        End Using

    End Sub


    Private Sub PrintPageHandler(ByVal sender As Object, ByVal args As System.Drawing.Printing.PrintPageEventArgs)

        Dim CharFont As New System.Drawing.Font("Consolas", 9)
        Dim Letra As New System.Drawing.Font(CharFont, FontStyle.Regular)

        ' HasMorePages is left false, so the whole text goes on one page and anything past its
        ' edge is not printed.
        args.Graphics.DrawString(TextToBePrinted, Letra, Brushes.Black, 0, 0)
        Letra.Dispose()
        CharFont.Dispose()

    End Sub
    Private Sub PrintPageHandlerEmpresa(ByVal sender As Object, ByVal args As System.Drawing.Printing.PrintPageEventArgs)

        Dim CharFont As New System.Drawing.Font("Consolas", 10)

        ' Text starting at 10,10 is wrapped to the 280-wide box and centred on each line; whatever
        ' does not fit its 40-unit height is cut off.
        Dim rectF1 As New Rectangle(10, 10, 280, 40)
        Dim formatF1 As New StringFormat()

        formatF1.Alignment = StringAlignment.Center
        Dim Letra As New System.Drawing.Font(CharFont, FontStyle.Bold)

        args.Graphics.DrawString(TextToBePrinted, Letra, Brushes.Black, rectF1, formatF1)
        Letra.Dispose()
        formatF1.Dispose()
        CharFont.Dispose()

    End Sub
    Private Sub PrintPageHandlerDatosEmpresa(ByVal sender As Object, ByVal args As System.Drawing.Printing.PrintPageEventArgs)

        Dim CharFont As New System.Drawing.Font("Consolas", 9)

        ' Same layout as the heading, but 120 high to leave room for several centred lines in
        ' regular weight.
        Dim rectF1 As New Rectangle(10, 10, 280, 120)
        Dim formatF1 As New StringFormat()


        formatF1.Alignment = StringAlignment.Center
        Dim Letra As New System.Drawing.Font(CharFont, FontStyle.Regular)
        args.Graphics.DrawString(TextToBePrinted, Letra, Brushes.Black, rectF1, formatF1)
        Letra.Dispose()
        formatF1.Dispose()
        CharFont.Dispose()

    End Sub
    Private Sub PrintPageHandlerCortar(ByVal sender As Object, ByVal args As System.Drawing.Printing.PrintPageEventArgs)

        ' Drawn at the origin like layout 1, but with a different font family at size 9.5.
        Dim CharFont As New System.Drawing.Font("FontControl", 9.5)
        Dim Letra As New System.Drawing.Font(CharFont, FontStyle.Regular)

        args.Graphics.DrawString(TextToBePrinted, Letra, Brushes.Black, 0, 0)
        Letra.Dispose()
        CharFont.Dispose()

    End Sub
End Class
