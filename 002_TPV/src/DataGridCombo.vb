''' <summary>
''' Replaces a grid cell's text box with a drop-down while editing. Edit saves the row and source,
''' selects the item whose text exactly matches the cell, and shows the combo over the cell. Only a
''' user's SelectionChangeCommitted sets the edit flag, so focusing or leaving the combo without
''' choosing writes nothing. Leave or Commit then stores the combo's text once, whichever runs first
''' clearing the flag. ComboSinKeyUp keeps key-up messages from the combo.
''' </summary>
Public Class DataGridCombo
    Inherits FormattableTextBoxColumn
    Public WithEvents ColumnComboBox As New ComboSinKeyUp
    Private WithEvents _Origen As CurrencyManager = Nothing
    Dim _RenglonNumero As Integer
    Dim _EsEdicion As Boolean = False

    Public Sub New()

        AddHandler ColumnComboBox.Leave, AddressOf Me.DejarComboBox
        AddHandler ColumnComboBox.SelectionChangeCommitted, AddressOf Me.ComboComienzaEdicion
    End Sub
    Protected Overrides Sub Edit(ByVal source As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer, ByVal bounds As System.Drawing.Rectangle, ByVal readOnly1 As Boolean, ByVal instantText As String, ByVal cellIsVisible As Boolean)
        MyBase.Edit(source, rowNum, bounds, readOnly1, instantText, cellIsVisible)
        _RenglonNumero = rowNum
        _Origen = source
        ColumnComboBox.Parent = Me.TextBox.Parent
        ColumnComboBox.Location = Me.TextBox.Location
        ' Only the width follows the cell; the combo keeps its own height.
        ColumnComboBox.Size = New Size(Me.TextBox.Size.Width, Me.ColumnComboBox.Size.Height)
        ' FindStringExact returns -1 when no item matches, which leaves no item selected.
        ColumnComboBox.SelectedIndex = ColumnComboBox.FindStringExact(Me.TextBox.Text)
        Me.TextBox.Visible = False
        Me.ColumnComboBox.Visible = True
        Me.ColumnComboBox.BringToFront()
        Me.ColumnComboBox.Focus()
    End Sub
    Protected Overrides Function Commit(ByVal dataSource As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer) As Boolean
        If _EsEdicion Then
            _EsEdicion = False
            Me.SetColumnValueAtRow(dataSource, rowNum, ColumnComboBox.Text)
        End If
        Return True
    End Function
    Private Sub ComboComienzaEdicion(ByVal sender As Object, ByVal e As System.EventArgs)
        _EsEdicion = True
        Me.ColumnStartedEditing(sender)
    End Sub
    ''' <summary>
    ''' A picked item is normally stored here; the combo is hidden whether or not anything was
    ''' chosen.
    ''' </summary>
    Private Sub DejarComboBox(ByVal sender As Object, ByVal e As System.EventArgs)
        If _EsEdicion Then
            Me.SetColumnValueAtRow(_Origen, _RenglonNumero, ColumnComboBox.Text)
            _EsEdicion = False
            Me.Invalidate()
        End If
        Me.ColumnComboBox.Hide()
    End Sub

End Class

''' <summary>
''' Swallows every WM_KEYUP message; all others reach the base combo box.
''' </summary>
Public Class ComboSinKeyUp
    Inherits ComboBox

    Private WM_KEYUP As Integer = &H101
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        If m.Msg = WM_KEYUP Then
            Return
        End If
        MyBase.WndProc(m)
    End Sub
End Class
