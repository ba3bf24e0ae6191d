' Sets up the form: the constructor builds its designer controls, and Dispose frees the components
' container before the base form cleans up.
Imports System.Management

Partial Public Class frmTPV
    Inherits System.Windows.Forms.Form

    Dim CantidadInd As Boolean = False
    ''' <summary>
    ''' VB array bounds are inclusive, so this holds 100 by 100 entries.
    ''' </summary>
    Dim Vendedor(99, 99) As Comun.ent
    Dim CodTicket(99) As String
    Dim Evento As Boolean = False
    Dim EventoBuscar As Boolean = False
    Dim IndicePubliVisor As Integer = 1
    Dim BloqProductos As Boolean = False
    Dim Ent2 As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit dispose, not during finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
