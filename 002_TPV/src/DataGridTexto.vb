''' <summary>
''' Edits a grid cell in a right-aligned text box laid over it. Edit saves the row and source,
''' copies the cell text in and focuses the box, and the box's Enter sets the edit flag. Every text
''' change goes through FormatoTextBox with 6. On Leave the text passes through TextoNumerico before
''' it is written to the saved row, while Commit writes the text as it stands. Whichever of the two
''' runs first clears the flag, so the value is stored once. TextoSinKeyUp keeps key-up messages
''' from the box.
''' </summary>
Public Class DataGridTexto
    Inherits FormattableTextBoxColumn
    Public WithEvents ColumnTexto As New TextoSinKeyUp
    Private WithEvents _Origen As CurrencyManager = Nothing
    ''' <summary>
    ''' Edit saves these for DejarTexto, whose Leave event carries no row.
    ''' </summary>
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
        ColumnTexto.TextAlign = HorizontalAlignment.Right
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
        If _EsEdicion Then
            ' The result replaces the box's text first, so the box and the stored cell hold the
            ' same value. The assignment can also raise TextChanged and so FormatoTexto.
            ColumnTexto.Text = TextoNumerico(ColumnTexto.Text, "0", -1)
            Me.SetColumnValueAtRow(_Origen, _RenglonNumero, ColumnTexto.Text)
            _EsEdicion = False
            Me.Invalidate()
        End If
        Me.ColumnTexto.Hide()
    End Sub
    Private Sub FormatoTexto(ByVal sender As Object, ByVal e As System.EventArgs)
        FormatoTextBox(sender, 6)
    End Sub
End Class

''' <summary>
''' Swallows every WM_KEYUP message; all others reach the base text box.
''' </summary>
Public Class TextoSinKeyUp
    Inherits TextBox

    Private WM_KEYUP As Integer = &H101
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        If m.Msg = WM_KEYUP Then
            Return
        End If
        MyBase.WndProc(m)
    End Sub
End Class
