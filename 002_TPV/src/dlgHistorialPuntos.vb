' Lists the tickets of the customer the caller put in nCliente before the form loads, showing
' date, total and points for each ticket with nonzero points, plus their sum.
Option Explicit On

Partial Public Class dlgHistorialPuntos
    Inherits System.Windows.Forms.Form
    Public Aceptar As Boolean = False
    Public nCliente As String

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Me.Close()
    End Sub

    Private Sub dlgHistorialPuntos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim tSql As DataSet
        Dim dr As DataRow
        Dim Total As Double

        ' With an empty nCliente the list and total label are left as they were.
        If nCliente <> "" Then
            tSql = New DataSet

            'carga de datos
            tabla.Items.Clear()
            ' Doubling single quotes keeps the customer value inside the SQL literal, and isnull
            ' makes tickets with null points count as zero, so they are excluded.
            ConsultaSQL("Select * from cabticket where cliente='" + Replace(nCliente, "'", "''") + "' and isnull(puntos,0)<>0 ", tSql)
            For Each dr In tSql.Tables(0).Rows
                With tabla.Items.Add(ExtraeCampo(dr("nticket"), "", "dd/MM/yy"))
                    .subitems.add(dr("total"))
                    .subitems.add(dr("puntos"))
                End With
                ' Total starts at zero, so points of 5 and -2 show 3.
                Total = Total + dr("puntos")
            Next
            Me.lbTotal.Text = CStr(Total)
        End If
    End Sub
End Class
