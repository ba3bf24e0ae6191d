''' <summary>
''' DataGridView column whose cells are edited with a date picker (CalendarEditingControl). An edit
''' stores a date, shown as a short date; dlgVencimientos and dlgVencimCompra show the picker's
''' check box and store DBNull when it is cleared.
''' </summary>
Public Class DataGridDatePickerColumna
    Inherits DataGridViewColumn

    Public Sub New()
        MyBase.New(New CeldaCalendario)
    End Sub
End Class

''' <summary>
''' Cell of DataGridDatePickerColumna. The picker opens on the cell's date, or on today when the
''' cell holds none.
''' </summary>
Public Class CeldaCalendario
    Inherits DataGridViewTextBoxCell

    Public Sub New()
        Me.ValueType = GetType(Date)
        Me.Style.Format = "d"
    End Sub

    Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal dataGridViewCellStyle As DataGridViewCellStyle)
        ' Mono's text box cell puts its own text box in the picker's place, so only .NET gets the base call.
        If Type.GetType("Mono.Runtime") Is Nothing Then MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)
        Dim Calendario As CalendarEditingControl = CType(Me.DataGridView.EditingControl, CalendarEditingControl)
        Dim Valor As Object = Me.GetValue(rowIndex)
        Calendario.Value = IIf(IsDate(Valor), Valor, Today)
    End Sub

    Public Overrides Function ParseFormattedValue(ByVal formattedValue As Object, ByVal cellStyle As DataGridViewCellStyle, ByVal formattedValueTypeConverter As System.ComponentModel.TypeConverter, ByVal valueTypeConverter As System.ComponentModel.TypeConverter) As Object
        ' The picker's text is always a date, even when the cell held the date as text before.
        Return CDate(formattedValue)
    End Function

    Public Overrides ReadOnly Property EditType() As Type
        Get
            Return GetType(CalendarEditingControl)
        End Get
    End Property
End Class

''' <summary>
''' Date picker hosted by the DataGridView while a CeldaCalendario is edited; any change of date
''' (or of its check box) marks the cell as changed.
''' </summary>
Public Class CalendarEditingControl
    Inherits DateTimePicker
    Implements IDataGridViewEditingControl

    Public Property EditingControlDataGridView As DataGridView Implements IDataGridViewEditingControl.EditingControlDataGridView
    Public Property EditingControlRowIndex As Integer Implements IDataGridViewEditingControl.EditingControlRowIndex
    Public Property EditingControlValueChanged As Boolean Implements IDataGridViewEditingControl.EditingControlValueChanged

    Public Sub New()
        Me.Format = DateTimePickerFormat.Short
    End Sub

    Public Property EditingControlFormattedValue() As Object Implements IDataGridViewEditingControl.EditingControlFormattedValue
        Get
            Return Me.Value.ToShortDateString()
        End Get
        Set(ByVal value As Object)
            If IsDate(value) Then Me.Value = CDate(value)
        End Set
    End Property

    Public Function GetEditingControlFormattedValue(ByVal context As DataGridViewDataErrorContexts) As Object Implements IDataGridViewEditingControl.GetEditingControlFormattedValue
        Return EditingControlFormattedValue
    End Function

    Public Sub ApplyCellStyleToEditingControl(ByVal dataGridViewCellStyle As DataGridViewCellStyle) Implements IDataGridViewEditingControl.ApplyCellStyleToEditingControl
        Me.Font = dataGridViewCellStyle.Font
    End Sub

    Public Function EditingControlWantsInputKey(ByVal keyData As Keys, ByVal dataGridViewWantsInputKey As Boolean) As Boolean Implements IDataGridViewEditingControl.EditingControlWantsInputKey
        ' The arrows and paging keys move through the date instead of through the grid.
        Select Case keyData And Keys.KeyCode
            Case Keys.Left, Keys.Up, Keys.Down, Keys.Right, Keys.Home, Keys.End, Keys.PageDown, Keys.PageUp
                Return True
            Case Else
                Return Not dataGridViewWantsInputKey
        End Select
    End Function

    Public Sub PrepareEditingControlForEdit(ByVal selectAll As Boolean) Implements IDataGridViewEditingControl.PrepareEditingControlForEdit
    End Sub

    Public ReadOnly Property RepositionEditingControlOnValueChange() As Boolean Implements IDataGridViewEditingControl.RepositionEditingControlOnValueChange
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property EditingPanelCursor() As Cursor Implements IDataGridViewEditingControl.EditingPanelCursor
        Get
            Return MyBase.Cursor
        End Get
    End Property

    Protected Overrides Sub OnValueChanged(ByVal eventargs As EventArgs)
        EditingControlValueChanged = True
        If EditingControlDataGridView IsNot Nothing Then EditingControlDataGridView.NotifyCurrentCellDirty(True)
        MyBase.OnValueChanged(eventargs)
    End Sub
End Class
