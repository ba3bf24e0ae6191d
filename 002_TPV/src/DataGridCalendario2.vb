''' <summary>
''' Works like DataGridCalendario, but the picker shows a check box so a cell can hold no date. An
''' unchecked picker stores DBNull and a checked one stores the picked date. Edit seeds the value
''' and the check state from the cell text. Enter sets the editing flag. Commit or Leave stores the
''' value once and clears the flag.
''' </summary>
Public Class DataGridCalendario2
	Inherits FormattableTextBoxColumn
	Public WithEvents ColumnCalendario As CalendarioSinKeyUp2

	Private WithEvents _Origen As CurrencyManager = Nothing
	Private _RenglonNumero As Integer
	Private _EsEdicion As Boolean = False


	Public Sub New()
		ColumnCalendario = New CalendarioSinKeyUp2
		' The check box is what lets the user clear the date and store DBNull.
		ColumnCalendario.ShowCheckBox = True
		AddHandler ColumnCalendario.Leave, AddressOf DejarCalendario
		AddHandler ColumnCalendario.Enter, AddressOf CalendarioComienzaEdicion

	End Sub

	Protected Overrides Sub Edit(ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal bounds As Rectangle, ByVal readOnly1 As Boolean, ByVal instantText As String, ByVal cellIsVisible As Boolean)
		MyBase.Edit(source, rowNum, bounds, readOnly1, instantText, cellIsVisible)
		_RenglonNumero = rowNum
		_Origen = source

		ColumnCalendario.Parent = TextBox.Parent
		ColumnCalendario.Location = TextBox.Location
		ColumnCalendario.Size = New Size(TextBox.Size.Width, ColumnCalendario.Size.Height)

		' Text that IsDate accepts, such as "05/03/24", seeds the picker. Otherwise, for example
		' with empty text or NullText, the picker starts at the current time.
		ColumnCalendario.Value = IIf(IsDate(TextBox.Text), TextBox.Text, Now())
		' Checked is cycled false, true, false before the final assignment, and only that last
		' line decides the state shown.
		ColumnCalendario.Checked = False
		ColumnCalendario.Checked = True
		ColumnCalendario.Checked = False
		' The picker starts checked only when the cell held a date, so a blank cell stays blank
		' unless the user ticks the box.
		ColumnCalendario.Checked = IIf(IsDate(TextBox.Text), True, False)
		ColumnCalendario.Refresh()
		ColumnCalendario.Format = DateTimePickerFormat.Custom
		ColumnCalendario.CustomFormat = "dd/MM/yy"

		TextBox.Visible = False
		ColumnCalendario.Visible = True
		ColumnCalendario.BringToFront()
		ColumnCalendario.Focus()


	End Sub


	Protected Overrides Function Commit(ByVal dataSource As CurrencyManager, ByVal rowNum As Integer) As Boolean
		If _EsEdicion Then
			_EsEdicion = False
			' The flag is cleared before storing, so a later Leave does not write the row a second
			' time.
			SetColumnValueAtRow(dataSource, rowNum, IIf(ColumnCalendario.Checked, ColumnCalendario.Value, System.DBNull.Value))
		End If

		Return True
	End Function



	Private Sub CalendarioComienzaEdicion(ByVal sender As Object, ByVal e As EventArgs)
		_EsEdicion = True
		MyBase.ColumnStartedEditing(sender)
	End Sub

	Private Sub DejarCalendario(ByVal sender As Object, ByVal e As EventArgs)
		If _EsEdicion Then
			' This uses the same null rule as Commit, writing DBNull whenever the box is
			' unchecked.
			SetColumnValueAtRow(_Origen, _RenglonNumero, IIf(ColumnCalendario.Checked, ColumnCalendario.Value, System.DBNull.Value))
			_EsEdicion = False
			Me.Invalidate()
		End If
		ColumnCalendario.Hide()
	End Sub


End Class

Public Class CalendarioSinKeyUp2
	Inherits DateTimePicker

	Private WM_KEYUP As Integer = &H101
	Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
		' Key-up messages are dropped before they reach the base DateTimePicker.
		If m.Msg = WM_KEYUP Then
			Return
		End If
		'otros casos 
		MyBase.WndProc(m)
	End Sub

	Public Sub New()

	End Sub

End Class
