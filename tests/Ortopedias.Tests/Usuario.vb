' The user at the screen while a test runs: the program's modal windows, the keyboard and mouse, the report windows.
Imports System.Windows.Forms
Imports CrystalDecisions.Windows.Forms

''' <summary>
''' The user at the screen while a test runs: answers each message box with Respuesta and keeps
''' its text in Mensajes, and works each modal form given to AlAbrirse, then closes it. What
''' fails inside is kept and thrown by Dispose, outside the form's message loop.
''' </summary>
Public Class Usuario
    Implements IDisposable

    Public ReadOnly Mensajes As New List(Of String)
    Public Respuesta As DialogResult = DialogResult.Yes
    Private ReadOnly Acciones As New Dictionary(Of Type, Action(Of Form))
    Private ReadOnly AccionesPorPrueba As New List(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
    Private WithEvents Reloj As New Timer With {.Interval = 50}
    Private Fallo As Exception

    Public Sub New()
        Reloj.Start()
    End Sub

    Public Sub AlAbrirse(Of T As Form)(ByVal Accion As Action(Of T))
        Acciones(GetType(T)) = Sub(f As Form) Accion(DirectCast(f, T))
    End Sub

    ''' <summary>
    ''' The next InputBox answered with Texto and OK (its AcceptButton, as Enter would): under Mono
    ''' it is the next plain Form to open with a text box of its own (a report window left open is
    ''' a plain Form too).
    ''' </summary>
    Public Sub ResponderInputBox(ByVal Texto As String)
        AlAbrirse(Function(Caja) Caja.GetType Is GetType(Form) AndAlso Caja.Controls.OfType(Of TextBox).Any,
                  Sub(Caja)
                      Caja.Controls.OfType(Of TextBox).Single.Text = Texto
                      Caja.AcceptButton.PerformClick()
                  End Sub)
    End Sub

    ''' <summary>
    ''' The next window that Cumple is worked with Accion, which closes it with the window's own
    ''' buttons: for the windows a type does not tell apart (Mono's file, folder and printer
    ''' dialogs are all its internal DialogForm).
    ''' </summary>
    Public Sub AlAbrirse(ByVal Cumple As Func(Of Form, Boolean), ByVal Accion As Action(Of Form))
        AccionesPorPrueba.Add(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(Cumple, Accion))
    End Sub

    Private Sub Reloj_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Reloj.Tick
        For Each Ventana As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not Ventana.Visible Then Continue For
            If Ventana.GetType.Name = "MessageBoxForm" Then
                Mensajes.Add(TextoDe(Ventana))
                Ventana.DialogResult = Respuesta
            ElseIf Acciones.ContainsKey(Ventana.GetType) Then
                Dim Accion As Action(Of Form) = Acciones(Ventana.GetType)
                Acciones.Remove(Ventana.GetType)
                Try
                    Accion(Ventana)
                Catch ex As Exception
                    Fallo = ex
                End Try
                Ventana.Close()
            Else
                Dim Par = AccionesPorPrueba.FirstOrDefault(Function(p) p.Key.Invoke(Ventana))
                If Par.Value Is Nothing Then Continue For
                AccionesPorPrueba.Remove(Par)
                Try
                    Par.Value.Invoke(Ventana)
                Catch ex As Exception
                    Fallo = ex
                    Ventana.DialogResult = DialogResult.Cancel
                End Try
            End If
        Next
    End Sub

    ''' <summary>The message of a message box: its text fields, joined.</summary>
    Private Shared Function TextoDe(ByVal Ventana As Form) As String
        Dim Textos As New List(Of String)
        For Each Campo In Ventana.GetType.GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            If Campo.FieldType Is GetType(String) Then Textos.Add(CStr(Campo.GetValue(Ventana)))
        Next
        Return String.Join(" | ", Textos)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Reloj.Stop()
        Reloj.Dispose()
        If Fallo IsNot Nothing Then Throw New Exception("Fallo en una ventana", Fallo)
    End Sub
End Class

Public Module Teclado
    ''' <summary>A key typed into a control, as the keyboard hands it to the KeyPress handlers.</summary>
    Public Sub Teclear(ByVal Control As Control, ByVal Tecla As Char)
        Lanzar(Control, "OnKeyPress", New KeyPressEventArgs(Tecla))
    End Sub

    ''' <summary>
    ''' An event raised on a control through its protected On method (OnClick, OnKeyUp, OnLostFocus...),
    ''' as the mouse, the keyboard or the focus raises it: for what has no PerformClick.
    ''' </summary>
    Public Sub Lanzar(ByVal Control As Control, ByVal Evento As String, Optional ByVal Argumentos As EventArgs = Nothing)
        GetType(Control).GetMethod(Evento, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Control, {If(Argumentos, EventArgs.Empty)})
    End Sub
End Module

''' <summary>The report windows the program opens: each a form holding a viewer named "CR".</summary>
Public Module VentanasDeInforme
    ''' <summary>The viewers of the report windows open now, in the order they were opened.</summary>
    Public Function Visores() As List(Of CrystalReportViewer)
        Return Application.OpenForms.Cast(Of Form) _
            .Where(Function(Ventana) Ventana.Controls.ContainsKey("CR")) _
            .Select(Function(Ventana) CType(Ventana.Controls("CR"), CrystalReportViewer)).ToList
    End Function
End Module
