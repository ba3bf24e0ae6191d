''' <summary>
''' Text column like DataGridTexto3 whose FormatoTextBox code is set by the form in Formato (1,
''' 55, ...). The text is written as typed, and the form sets the box's alignment and length.
''' </summary>
Public Class DataGridTextoF
    Inherits FormattableTextBoxColumn
    Public WithEvents ColumnTexto As New TextoSinKeyUp
    Public Formato As Integer
    Private _Origen As CurrencyManager = Nothing
    Dim _RenglonNumero As Integer
    Dim _EsEdicion As Boolean = False

    Public Sub New()

        AddHandler ColumnTexto.Leave, AddressOf Me.DejarTexto
        AddHandler ColumnTexto.Enter, AddressOf Me.TextoComienzaEdicion
        AddHandler ColumnTexto.TextChanged, AddressOf Me.FormatoTexto
    End Sub
    Protected Overrides Sub Edit(ByVal source As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer, ByVal bounds As System.Drawing.Rectangle, ByVal readOnly1 As Boolean, ByVal instantText As String, ByVal cellIsVisible As Boolean)
        MyBase.Edit(source, rowNum, bounds, readOnly1, instantText, cellIsVisible)
        _RenglonNumero = rowNum
        _Origen = source
        ColumnTexto.Parent = Me.TextBox.Parent
        ColumnTexto.Location = Me.TextBox.Location
        ColumnTexto.Size = New Size(Me.TextBox.Size.Width, Me.ColumnTexto.Size.Height)
        ColumnTexto.Text = Me.TextBox.Text
        Me.TextBox.Visible = False
        Me.ColumnTexto.Visible = True
        Me.ColumnTexto.BringToFront()
        Me.ColumnTexto.Focus()
    End Sub
    Protected Overrides Function Commit(ByVal dataSource As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer) As Boolean
        If _EsEdicion Then
            _EsEdicion = False
            Me.SetColumnValueAtRow(dataSource, rowNum, ColumnTexto.Text)
        End If
        Return True
    End Function
    Private Sub TextoComienzaEdicion(ByVal sender As Object, ByVal e As System.EventArgs)
        _EsEdicion = True
        Me.ColumnStartedEditing(sender)
    End Sub
    Private Sub DejarTexto(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Writes to the row saved in Edit; clearing the flag keeps Commit from writing it again.
        If _EsEdicion Then
            Me.SetColumnValueAtRow(_Origen, _RenglonNumero, ColumnTexto.Text)
            _EsEdicion = False
            Me.Invalidate()
        End If
        Me.ColumnTexto.Hide()
    End Sub
    Private Sub FormatoTexto(ByVal sender As Object, ByVal e As System.EventArgs)
        FormatoTextBox(ColumnTexto, Formato)
    End Sub
End Class
