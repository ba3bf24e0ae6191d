''' <summary>
''' Stores the year picked in upAño when the form closes, first emptying the Ejercicio table and
''' then inserting that year, so only one row remains.
''' </summary>
Public Class frmEjercicio

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub frmEjercicio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CambiarEstilo(Me)
    End Sub

    Private Sub frmEjercicio_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim sSql As String

        'Borramos el ejercicio actual, de haberlo
        sSql = "DELETE FROM Ejercicio"
        EjecutaSQL(sSql, True)

        'Lo insertamos
        sSql = "INSERT INTO Ejercicio (Año) values('" & upAño.Value.ToString & "')"
        ' This runs on every close, so closing the form always saves the year currently shown.
        EjecutaSQL(sSql, True)
    End Sub

End Class
