Imports System.Data.OleDb


Partial Public Class Albaranes
    Inherits System.Windows.Forms.Form

    Dim BXLAPI As New clsBXLAPI

    Dim MantenerFila As Boolean = False

    Public Sub New()
        ' The base form has to be constructed before InitializeComponent creates child controls
        ' and attaches them to it.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only when Dispose is called explicitly; on the finalizer path
        ' they may already have been collected.
        If disposing Then
            ' components stays Nothing when the designer created nothing that needs disposing, so
            ' it is checked before use.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base class is always called, whatever the value of disposing, so the form's own
        ' handle and controls are released either way.
        MyBase.Dispose(disposing)
    End Sub

End Class
