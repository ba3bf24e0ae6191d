''' <summary>
''' Lets a grid cell hold a font written as "Name; Size" and change it with a small ".." button that
''' opens a font dialog. Edit saves the row and source, parses the cell into Fuente, hides the
''' grid's text box and focuses the button. The button's Enter sets the edit flag, and Click writes
''' the chosen font at once. Leave or Commit writes Texto back only while the flag is set, and
''' clears it so one edit is stored once. BotonSinKeyUp keeps key-up messages from the button.
''' </summary>
Public Class DataGridBotonFuente
    Inherits FormattableTextBoxColumn
    Public WithEvents ColumnBoton As New BotonSinKeyUp
    ''' <summary>
    ''' Edit saves these because the Leave and Click handlers get no row of their own and must write
    ''' to the row that opened the editor.
    ''' </summary>
    Private WithEvents _Origen As CurrencyManager = Nothing
    Dim _RenglonNumero As Integer
    Dim _EsEdicion As Boolean = False
    Public Fuente As System.Drawing.Font
    Public Texto As String

    Public Sub New()

        AddHandler ColumnBoton.Leave, AddressOf Me.DejarBoton
        AddHandler ColumnBoton.Enter, AddressOf Me.BotonComienzaEdicion
        AddHandler ColumnBoton.Click, AddressOf Me.DeterminarFuente
    End Sub
    Protected Overrides Sub Edit(ByVal source As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer, ByVal bounds As System.Drawing.Rectangle, ByVal readOnly1 As Boolean, ByVal instantText As String, ByVal cellIsVisible As Boolean)
        MyBase.Edit(source, rowNum, bounds, readOnly1, instantText, cellIsVisible)
        _RenglonNumero = rowNum
        _Origen = source
        ColumnBoton.Parent = Me.TextBox.Parent
        ' The button is 20 pixels wide, as tall as the cell's text box, and sits flush with its
        ' right edge.
        ColumnBoton.Location = New Point(Me.TextBox.Location.X + Me.TextBox.Size.Width - 20, Me.TextBox.Location.Y)
        ColumnBoton.Size = New Size(20, Me.TextBox.Size.Height)
        ColumnBoton.Text = ".."
        Texto = Me.TextBox.Text
        Fuente = LeerFuente(Texto)
        ColumnBoton.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.TextBox.Visible = False
        Me.ColumnBoton.Visible = True
        Me.ColumnBoton.BringToFront()
        Me.ColumnBoton.Focus()
    End Sub
    Protected Overrides Function Commit(ByVal dataSource As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer) As Boolean
        If _EsEdicion Then
            _EsEdicion = False
            Me.SetColumnValueAtRow(dataSource, rowNum, Texto)
        End If
        Return True
    End Function
    Private Sub BotonComienzaEdicion(ByVal sender As Object, ByVal e As System.EventArgs)
        _EsEdicion = True
        Me.ColumnStartedEditing(sender)
    End Sub
    Private Sub DejarBoton(ByVal sender As Object, ByVal e As System.EventArgs)
        If _EsEdicion Then
            Me.SetColumnValueAtRow(_Origen, _RenglonNumero, Texto)
            _EsEdicion = False
            Me.Invalidate()
        End If
        Me.ColumnBoton.Hide()
    End Sub
    Private Sub DeterminarFuente(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim M_Fuente As New System.Windows.Forms.FontDialog
        If Me.Fuente IsNot Nothing Then M_Fuente.Font = Me.Fuente
        If M_Fuente.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.Fuente = M_Fuente.Font
            ' Builds the same form that LeerFuente parses: Arial at 12 points gives "Arial; 12".
            Texto = Fuente.Name & "; " & Fuente.Size
            Me.SetColumnValueAtRow(_Origen, _RenglonNumero, Texto)
        End If
    End Sub
    ''' <summary>
    ''' Splits at the first semicolon: for "Arial; 12" InStr gives 6, so the name is "Arial" and the
    ''' numeric " 12" gives 12 points. A non-numeric size falls back to 10. Text with no semicolon
    ''' gives Mid a length of -1, which throws and yields Nothing.
    ''' </summary>
    Private Function LeerFuente(ByVal Texto As String) As System.Drawing.Font
        Try
            Dim M_comas As Integer = InStr(Texto, ";")
            Dim m_Fuente As New System.Drawing.Font(Mid(Texto, 1, M_comas - 1), CDbl(IIf(IsNumeric(Mid(Texto, M_comas + 1)), Mid(Texto, M_comas + 1), "10")))
            Return m_Fuente
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
End Class

''' <summary>
''' Swallows every WM_KEYUP message; all others reach the base button.
''' </summary>
Public Class BotonSinKeyUp
    Inherits Button

    Private WM_KEYUP As Integer = &H101
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        If m.Msg = WM_KEYUP Then
            Return
        End If
        MyBase.WndProc(m)
    End Sub
End Class
