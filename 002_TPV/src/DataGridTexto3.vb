''' <summary>
''' Edits a grid cell in a text box laid over it, with no alignment set and no TextoNumerico call.
''' Leave and Commit store the box's text as typed, after each change is formatted with
''' FormatoTextBox and 56. Edit saves the row and source, and Enter sets the edit flag. Whichever of
''' Leave or Commit runs first writes the value and clears the flag. TextoSinKeyUp3 drops key-up
''' messages as its base does.
''' </summary>
Public Class DataGridTexto3
    Inherits FormattableTextBoxColumn
    Public WithEvents ColumnTexto As New TextoSinKeyUp3
    Private WithEvents _Origen As CurrencyManager = Nothing
    Dim _RenglonNumero As Integer
    Dim _EsEdicion As Boolean = False

    Public Sub New()

        AddHandler ColumnTexto.Leave, AddressOf Me.DejarTexto
        AddHandler ColumnTexto.Enter, AddressOf Me.TextoComienzaEdicion
        AddHandler ColumnTexto.TextChanged, AddressOf Me.FormatoTexto
    End Sub
    Protected Overrides Sub Edit(ByVal source As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer, ByVal bounds As System.Drawing.Rectangle, ByVal readOnly1 As Boolean, ByVal instantText As String, ByVal cellIsVisible As Boolean)
        MyBase.Edit(source, rowNum, bounds, readOnly1, instantText, cellIsVisible)
        ' If a control is already disposed while the box is being placed, Edit returns quietly
        ' after the base call instead of throwing. Any steps done before the failure stay applied.
        Try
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
        Catch ex As ObjectDisposedException
            Return
        End Try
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
            ColumnTexto.Text = ColumnTexto.Text
            Me.SetColumnValueAtRow(_Origen, _RenglonNumero, ColumnTexto.Text)
            _EsEdicion = False
            Me.Invalidate()
        End If
        ' Hidden on every Leave, whether or not the flag was set.
        Me.ColumnTexto.Hide()
    End Sub
    Private Sub FormatoTexto(ByVal sender As Object, ByVal e As System.EventArgs)
        FormatoTextBox(sender, 56)
    End Sub
End Class

''' <summary>
''' Same text box as TextoSinKeyUp: WM_KEYUP never reaches it.
''' </summary>
Public Class TextoSinKeyUp3
    Inherits TextoSinKeyUp
End Class
