''' <summary>
''' DataGrid text column that raises SetCellFormat before painting each cell, so the form can choose
''' the row's background (dlgConfigEtiqueta.FormatGridRow). Base of the DataGridTexto*, DataGridCombo,
''' DataGridCalendario* and DataGridBotonFuente columns. Its delegate, FormatCellEventHandler, is
''' declared after the class in frmTPVTactil.Teclado.vb.
''' </summary>
Public Class FormattableTextBoxColumn
    Inherits DataGridTextBoxColumn

    Public Event SetCellFormat As FormatCellEventHandler

    Protected Overloads Overrides Sub Paint(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal backBrush As Brush, ByVal foreBrush As Brush, ByVal alignToRight As Boolean)
        ' The handler may replace BackBrush; without a handler the grid's own brush is kept.
        Dim e As New DataGridFormatCellEventArgs(rowNum, backBrush)
        RaiseEvent SetCellFormat(Me, e)
        MyBase.Paint(g, bounds, source, rowNum, e.BackBrush, foreBrush, alignToRight)
    End Sub
End Class

''' <summary>
''' The row being painted and the brush its background will be painted with.
''' </summary>
Public Class DataGridFormatCellEventArgs
    Inherits EventArgs

    Public Row As Integer
    Public BackBrush As Brush

    Public Sub New(ByVal Row As Integer, ByVal BackBrush As Brush)
        Me.Row = Row
        Me.BackBrush = BackBrush
    End Sub
End Class
