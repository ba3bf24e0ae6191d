''' <summary>
''' Sorts a ListView by the column OrdenarListView sets in SortColumn, in the direction set in Order.
''' Two texts that both read as numbers compare as numbers, two that both read as dates compare as
''' dates, anything else compares as text without case. With Order None every pair is equal.
''' </summary>
Public Class ListViewColumnSorter
    Implements IComparer

    Public SortColumn As Integer = 0
    Public Order As SortOrder = SortOrder.None

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim TextoX As String = CType(x, ListViewItem).SubItems(SortColumn).Text
        Dim TextoY As String = CType(y, ListViewItem).SubItems(SortColumn).Text
        Dim Resultado As Integer

        If IsNumeric(TextoX) And IsNumeric(TextoY) Then
            Resultado = CDbl(TextoX).CompareTo(CDbl(TextoY))
        ElseIf IsDate(TextoX) And IsDate(TextoY) Then
            Resultado = CDate(TextoX).CompareTo(CDate(TextoY))
        Else
            Resultado = String.Compare(TextoX, TextoY, True)
        End If

        Select Case Order
            Case SortOrder.Ascending
                Return Resultado
            Case SortOrder.Descending
                Return -Resultado
            Case Else
                Return 0
        End Select
    End Function
End Class
