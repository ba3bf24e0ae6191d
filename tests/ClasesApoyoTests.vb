' Clases de apoyo propias: el orden de las listas (ListViewColumnSorter), las columnas del DataGrid
' (FormattableTextBoxColumn, DataGridTextoF) y la columna de fechas del DataGridView (DataGridDatePickerColumna).
Public Class ClasesApoyoTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so Preparar runs before every one of them.
    ''' </summary>
    Public Sub New()
        Preparar()
    End Sub

    ''' <summary>
    ''' Joins the text of sub-item c of every item in the list's current order, with spaces between,
    ''' so one assertion checks a whole column; sub-item 0 is the item's own text, giving for
    ''' example "9 10 100,5".
    ''' </summary>
    Private Shared Function Columna(ByVal Lista As ListView, ByVal c As Integer) As String
        Dim Textos As New List(Of String)
        For Each Item As ListViewItem In Lista.Items
            Textos.Add(Item.SubItems(c).Text)
        Next
        Return String.Join(" ", Textos.ToArray())
    End Function

    <Fact>
    Public Sub OrdenaNumerosFechasYTextoEnLosDosSentidos()
        Dim Lista As New ListView
        Lista.CreateControl()
        Lista.Items.Add(New ListViewItem(New String() {"10", "02/01/2026", "Beta"}))
        Lista.Items.Add(New ListViewItem(New String() {"9", "15/12/2025", "alfa"}))
        Lista.Items.Add(New ListViewItem(New String() {"100,5", "03/01/2026", "gamma"}))
        Dim Orden As New TPV.ListViewColumnSorter
        Lista.ListViewItemSorter = Orden
        ' These orders only come out if the sorter compares column 0 as numbers (as text, "10" and
        ' "100,5" would both sort before "9"), column 1 as day/month/year dates (as text,
        ' "02/01/2026" would come before "15/12/2025") and column 2 without regard to case (a
        ' case-sensitive ordinal order would put "Beta" before "alfa").
        Dim Esperado() As String = {"9 10 100,5", "15/12/2025 02/01/2026 03/01/2026", "alfa Beta gamma"}
        For c As Integer = 0 To 2
            Orden.SortColumn = c
            Orden.Order = SortOrder.Ascending
            Lista.Sort()
            Assert.Equal(Esperado(c), Columna(Lista, c))
            Orden.Order = SortOrder.Descending
            Lista.Sort()
            ' All three values in each column are distinct, so descending order must be exactly
            ' the ascending one reversed.
            Dim Inverso() As String = Esperado(c).Split(" "c)
            Array.Reverse(Inverso)
            Assert.Equal(String.Join(" ", Inverso), Columna(Lista, c))
        Next
    End Sub

    <Fact>
    Public Sub LaColumnaDeTextoFormateaLoEscritoYLoGuardaEnLaFila()
        Dim Tabla As New DataTable("Lineas")
        Tabla.Columns.Add("Cantidad", GetType(String))
        Tabla.Rows.Add("1")
        Tabla.Rows.Add("2")
        ' Como la cantidad de dlgACocina (Formato 1, solo cifras) y el fondo de fila de dlgConfigEtiqueta.FormatGridRow.
        Dim Cantidad As New TPV.DataGridTextoF
        Cantidad.MappingName = "Cantidad"
        Cantidad.Formato = 1
        Dim Estilo As New DataGridTableStyle
        Estilo.MappingName = "Lineas"
        Estilo.GridColumnStyles.Add(Cantidad)
        Dim Rejilla As New DataGrid
        Rejilla.TableStyles.Add(Estilo)
        Rejilla.Dock = DockStyle.Fill
        Rejilla.DataSource = Tabla
        ' Only row index 1 gets a red background, which is the cell whose pixel is sampled below.
        AddHandler Cantidad.SetCellFormat, Sub(sender As Object, e As TPV.DataGridFormatCellEventArgs)
                                               If e.Row = 1 Then e.BackBrush = Brushes.Red
                                           End Sub
        Using Ventana As New Form
            Ventana.Controls.Add(Rejilla)
            Ventana.Show()
            ' The form is given a chance to show and the grid to bind before a cell is selected.
            Application.DoEvents()
            ' Row 1, column 0 puts the column's edit box on the second row's Cantidad, whose value
            ' is "2".
            Rejilla.CurrentCell = New DataGridCell(1, 0)
            Application.DoEvents()
            ' With Formato 1 the edit box drops anything that is not a digit as soon as the text
            ' is set, so "3x4" becomes "34".
            Cantidad.ColumnTexto.Text = "3x4"
            Assert.Equal("34", Cantidad.ColumnTexto.Text)
            ' Leaving the edited row commits the edit box's text into the bound DataTable row.
            Rejilla.CurrentCell = New DataGridCell(0, 0)
            Application.DoEvents()
            Assert.Equal("34", Tabla.Rows(1)("Cantidad"))
            Dim Imagen As New Bitmap(Rejilla.Width, Rejilla.Height)
            Rejilla.DrawToBitmap(Imagen, New Rectangle(0, 0, Rejilla.Width, Rejilla.Height))
            Dim Celda As Rectangle = Rejilla.GetCellBounds(1, 0)
            ' The point three pixels in from the cell's bottom right corner is clear of the grid
            ' lines on the cell's edges and of the text, so it shows only the background the
            ' handler chose.
            Assert.Equal(Color.Red.ToArgb(), Imagen.GetPixel(Celda.Right - 3, Celda.Bottom - 3).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub LaColumnaDeFechasEditaConCalendarioYGuardaLaFecha()
        Dim Rejilla As New DataGridView
        ' Como las fechas de dlgVencimientos: llegan como texto y se editan con el calendario.
        Rejilla.Columns.Add(New TPV.DataGridDatePickerColumna)
        ' Without the new-row placeholder, Rows.Add(2) leaves exactly two rows to work with.
        Rejilla.AllowUserToAddRows = False
        Rejilla.Rows.Add(2)
        ' The date goes in as text in day/month/year form, as the dialog's dates arrive, and the
        ' editing control must read it as 25 December 2026.
        Rejilla.Rows(0).Cells(0).Value = "25/12/2026"
        Using Ventana As New Form
            Ventana.Controls.Add(Rejilla)
            Ventana.Show()
            Rejilla.CurrentCell = Rejilla.Rows(0).Cells(0)
            Assert.True(Rejilla.BeginEdit(False))
            Dim Calendario As TPV.CalendarEditingControl = CType(Rejilla.EditingControl, TPV.CalendarEditingControl)
            Assert.Equal(#12/25/2026#, Calendario.Value.Date)
            ' VB date literals are month/day/year, so this is 3 January 2027, which the column
            ' must format back as "03/01/2027".
            Calendario.Value = #1/3/2027#
            Assert.True(Rejilla.EndEdit())
            ' After EndEdit the cell holds a Date value rather than the text it started with.
            Assert.Equal(#1/3/2027#, Rejilla.Rows(0).Cells(0).Value)
            Assert.Equal("03/01/2027", Rejilla.Rows(0).Cells(0).FormattedValue)
            Rejilla.CurrentCell = Rejilla.Rows(1).Cells(0)
            Rejilla.BeginEdit(False)
            ' The second row has no value, so the calendar has to open on today's date.
            Assert.Equal(Today, CType(Rejilla.EditingControl, TPV.CalendarEditingControl).Value.Date)
        End Using
    End Sub
End Class
