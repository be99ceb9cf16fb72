''' <summary>
''' Exposes native entry points from two DLLs as shared Declare members. The BXLPStatusBack.dll
''' group takes a printer name and a clsBXLAPI.BXLCallBackDelegate callback, while the BXLPDC.dll
''' group takes document, page and drawing calls. String arguments are marshaled as ANSI, since no
''' Unicode or Auto modifier is given.
''' </summary>
Public Class clsBXLAPI_x86

    ''''''''''''''''''''' GENERAL ''''''''''''''''''''''''''''''''''''
    Public Declare Function BidiOpenMonPrinter Lib "BXLPStatusBack.dll" ( _
             ByVal szPrinterName As String) As Boolean

    Public Declare Function BidiCloseMonPrinter Lib "BXLPStatusBack.dll" ( _
            ) As Boolean

    ''' <summary>
    ''' If the native side keeps this pointer for later calls, callers must hold a reference to the
    ''' delegate so the garbage collector does not reclaim it.
    ''' </summary>
    Public Declare Function BidiSetStatusBackFunction Lib "BXLPStatusBack.dll" ( _
             ByVal callbackFunc As clsBXLAPI.BXLCallBackDelegate) As Boolean

    Public Declare Function BidiCancelStatusBack Lib "BXLPStatusBack.dll" ( _
             ) As Boolean

    ''' <summary>
    ''' Returns the raw Int32 with no decoding in this class.
    ''' </summary>
    Public Declare Function BidiGetStatus Lib "BXLPStatusBack.dll" ( _
             ) As Int32
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''


   
    ''''''''''''''' WINDOWS DRIVER '''''''''''''''''''''''''''''''''''

    Public Declare Function ConnectPrinter Lib "BXLPDC.dll" ( _
               ByVal szPrinterName As String) As Boolean

    ''' <summary>
    ''' Declared as Sub, so no success or failure value reaches the caller.
    ''' </summary>
    Public Declare Sub DisconnectPrinter Lib "BXLPDC.dll" ( _
               )

    Public Declare Function Start_Doc Lib "BXLPDC.dll" ( _
              ByVal szDocName As String) As Boolean

    Public Declare Sub End_Doc Lib "BXLPDC.dll" ( _
              )

    Public Declare Function Start_Page Lib "BXLPDC.dll" ( _
            ) As Boolean

    Public Declare Sub End_Page Lib "BXLPDC.dll" ( _
            )

    Public Declare Function PrintDeviceFont Lib "BXLPDC.dll" ( _
             ByVal nPositionX As Int32, _
             ByVal nPositionY As Int32, _
             ByVal szFontName As String, _
             ByVal nFontSize As Int32, _
             ByVal szData As String) As Int32

    ''' <summary>
    ''' The VB compiler fills in the Optional defaults at each call site, so the native function
    ''' still receives all nine arguments.
    ''' </summary>
    Public Declare Function PrintTrueFont Lib "BXLPDC.dll" ( _
             ByVal nPositionX As Int32, _
             ByVal nPositionY As Int32, _
             ByVal szFontName As String, _
             ByVal nFontSize As Int32, _
             ByVal szData As String, _
             Optional ByVal bBold As Boolean = False, _
             Optional ByVal nRotation As Int32 = 0, _
             Optional ByVal bItalic As Boolean = False, _
             Optional ByVal bUnderline As Boolean = False) As Int32

    Public Declare Function PrintBitmap Lib "BXLPDC.dll" ( _
                          ByVal nPositionX As Int32, _
                          ByVal nPositionY As Int32, _
                           ByVal bitmapFile As String) As Int32

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''


End Class
