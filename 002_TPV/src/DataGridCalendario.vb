''' <summary>
''' Overlays a date picker on a grid cell while it is being edited and writes the picked date back
''' to the bound row. Edit saves the row and currency manager, then places, formats and focuses the
''' picker. The picker's Enter sets the editing flag. Commit or the picker's Leave then stores the
''' value, and each path clears the flag so the other does not store it again. The nested picker
''' class discards key-up messages.
''' </summary>
Public Class DataGridCalendario
	Inherits FormattableTextBoxColumn
	Public WithEvents ColumnCalendario As CalendarioSinKeyUp

	Private WithEvents _Origen As CurrencyManager = Nothing
	Private _RenglonNumero As Integer

	Private _EsEdicion As Boolean = False

	Public Sub New()
		ColumnCalendario = New CalendarioSinKeyUp
		AddHandler ColumnCalendario.Leave, AddressOf DejarCalendario
		AddHandler ColumnCalendario.Enter, AddressOf CalendarioComienzaEdicion

	End Sub

	Protected Overrides Sub Edit(ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal bounds As Rectangle, ByVal readOnly1 As Boolean, ByVal instantText As String, ByVal cellIsVisible As Boolean)
		MyBase.Edit(source, rowNum, bounds, readOnly1, instantText, cellIsVisible)
		_RenglonNumero = rowNum
		_Origen = source

		' The picker is moved onto the text box's container at the same position and width, but
		' keeps its own height.
		ColumnCalendario.Parent = TextBox.Parent
		ColumnCalendario.Location = TextBox.Location
		ColumnCalendario.Size = New Size(TextBox.Size.Width, ColumnCalendario.Size.Height)

		' When the cell shows NullText, the picker keeps the date it last held.
		If TextBox.Text <> Me.NullText Then
			ColumnCalendario.Text = TextBox.Text
		End If
		ColumnCalendario.Format = DateTimePickerFormat.Custom
		ColumnCalendario.CustomFormat = "dd/MM/yy"

		' Hiding the text box and focusing the picker raises Enter, which marks the edit as
		' started.
		TextBox.Visible = False
		ColumnCalendario.Visible = True
		ColumnCalendario.BringToFront()
		ColumnCalendario.Focus()

	End Sub

	Protected Overrides Function Commit(ByVal dataSource As CurrencyManager, ByVal rowNum As Integer) As Boolean
		' Stores a value only after Enter flagged an edit, and always returns True so the grid
		' accepts the commit.
		If _EsEdicion Then
			_EsEdicion = False
			SetColumnValueAtRow(dataSource, rowNum, ColumnCalendario.Value)
		End If

		Return True
	End Function

	Private Sub CalendarioComienzaEdicion(ByVal sender As Object, ByVal e As EventArgs)
		_EsEdicion = True
		MyBase.ColumnStartedEditing(sender)
	End Sub

	Private Sub DejarCalendario(ByVal sender As Object, ByVal e As EventArgs)
		If _EsEdicion Then
			' Leave carries no row, so the row and source saved in Edit are used.
			SetColumnValueAtRow(_Origen, _RenglonNumero, ColumnCalendario.Value)
			_EsEdicion = False
			Me.Invalidate()
		End If
		ColumnCalendario.Hide()
	End Sub


End Class

Public Class CalendarioSinKeyUp
	Inherits DateTimePicker

	Private WM_KEYUP As Integer = &H101
	Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
		' Key-up messages stop here, and every other message reaches the base picker.
		If m.Msg = WM_KEYUP Then
			Return
		End If
		'otros casos 
		MyBase.WndProc(m)
	End Sub

	Public Sub New()

	End Sub

End Class
