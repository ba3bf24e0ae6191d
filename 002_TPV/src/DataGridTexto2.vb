''' <summary>
''' Edits a grid cell in a right-aligned text box laid over it, writing back to the row saved by
''' Edit, as DataGridTexto does. Here both Commit and Leave pass the text through TextoNumerico
''' before storing it, every change is formatted with FormatoTextBox and 7, and Escape hides the
''' box. Enter sets the edit flag, and whichever of Leave or Commit runs first stores the value and
''' clears the flag. TextoSinKeyUp2 drops key-up messages just as its base does.
''' </summary>
Public Class DataGridTexto2
    Inherits FormattableTextBoxColumn
    Public WithEvents ColumnTexto As New TextoSinKeyUp2
    Private WithEvents _Origen As CurrencyManager = Nothing
    ''' <summary>
    ''' Edit saves these for DejarTexto, whose Leave event carries no row.
    ''' </summary>
    Dim _RenglonNumero As Integer
    Dim _EsEdicion As Boolean = False

    Public Sub New()

        AddHandler ColumnTexto.Leave, AddressOf Me.DejarTexto
        AddHandler ColumnTexto.Enter, AddressOf Me.TextoComienzaEdicion
        AddHandler ColumnTexto.KeyDown, AddressOf Me.Ocultar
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
            ' The text is run through TextoNumerico before storing, so a commit started by the
            ' grid saves the same form as leaving the box.
            ColumnTexto.Text = TextoNumerico(ColumnTexto.Text, "0", -1)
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
            ColumnTexto.Text = TextoNumerico(ColumnTexto.Text, "0", -1)
            Me.SetColumnValueAtRow(_Origen, _RenglonNumero, ColumnTexto.Text)
            _EsEdicion = False
            Me.Invalidate()
        End If
        Me.ColumnTexto.Hide()
    End Sub
    Private Sub FormatoTexto(ByVal sender As Object, ByVal e As System.EventArgs)
        FormatoTextBox(sender, 7)
    End Sub

    ''' <summary>
    ''' KeyDown still arrives because only WM_KEYUP is swallowed. Escape just hides the box and
    ''' leaves the edit flag as it is.
    ''' </summary>
    Private Sub Ocultar(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            Me.ColumnTexto.Hide()
        End If
    End Sub
End Class

''' <summary>
''' Same text box as TextoSinKeyUp: WM_KEYUP never reaches it.
''' </summary>
Public Class TextoSinKeyUp2
    Inherits TextoSinKeyUp
End Class
