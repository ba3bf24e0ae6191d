' Maintains, through a dialog, the list of supplier-invoice series letters held in the
' SeriesFacProveedor table. Loading the form, adding a series, deleting one and pressing
' Ctrl+Alt+N each end by calling GeneraTabla. GeneraTabla rebuilds the Tabla list from the
' database, so the list is reloaded rather than edited in place. The shared SeriesOcultas flag
' decides whether series with IsVis=0 are left out of that list. Double-clicking a row toggles
' IsVis, but only while the flag is off.
#Region " Imports "

Imports System.Data.SqlClient

#End Region

Public Class dlgSeriesFacProveedores

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

#Region " Form Load "

    ''' <summary>
    ''' Styles the form first, then fills the list once; later refreshes come from the button and
    ''' key handlers.
    ''' </summary>
    Private Sub dlgSeriesFacturacion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'cambio de Color
        CambiarEstilo(Me)
        '********************************

        Call GeneraTabla()

    End Sub

#End Region

#Region " Generar Tabla "

    Private Sub GeneraTabla()

        Dim ds As DataSet
        Dim dtr As DataRow

        ' Coger los datos
        ds = New DataSet()
        ' With SeriesOcultas on, series whose IsVis is 0 are skipped, and a NULL IsVis counts as
        ' 1, so a series never flagged stays listed. The other branch has no ORDER BY, so rows
        ' come in whatever order the database returns them.
        If SeriesOcultas Then
            ConsultaSQL("SELECT Serie FROM SeriesFacProveedor WHERE IsNull(IsVis,1)=1 ORDER BY Serie", ds)
        Else
            ConsultaSQL("SELECT Serie FROM SeriesFacProveedor", ds)
        End If

        ' Borrar Items
        Tabla.Items.Clear()

        ' Rellenar con los datos
        If ds.Tables(0).Rows.Count > 0 Then
            For Each dtr In ds.Tables(0).Rows
                ' Only the first column is read, and each value passes through ExtraeCampo before
                ' becoming a list item.
                Tabla.Items.Add(ExtraeCampo(dtr(0)))
            Next
        End If
    End Sub

#End Region

#Region " Añadir Botón "

    Private Sub btnAñadir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAñadir.Click
        Dim ds As DataSet
        Dim NumSerie As Integer

        ' No se ha seleccionado ninguna serie
        If cmbSerie.SelectedIndex < 0 Or Not Len(cmbSerie.Text) = 1 Then
            MsgBox("No se ha podido añadir, debe elegir una letra válida del desplegable, No se ha seleccionado ninguna")
            SetFocus2(cmbSerie)
            Exit Sub
        End If

        ' Miramos si existe
        ds = New DataSet()
        ' Checks for the letter before inserting it; quotes are doubled so the text stays a single
        ' SQL string literal.
        ConsultaSQL("SELECT Serie FROM SeriesFacProveedor WHERE Serie='" & Replace(cmbSerie.Text, "'", "''") & "'", ds)

        ' Esta serie ya existe
        If ds.Tables(0).Rows.Count > 0 Then
            MsgBox("No se ha podido añadir, la letra '" & cmbSerie.Text & "', ya existe en la base de datos", MsgBoxStyle.Information)
            SetFocus2(cmbSerie)
            Exit Sub
        End If

        ' Código nuevo
        GuardaDatos("SeriesFacProveedor", "Serie", "'" & Replace(cmbSerie.Text, "'", "''") & "'")
        ' Reloads the list so the new series appears, subject to the current SeriesOcultas filter.
        Call GeneraTabla()
    End Sub

#End Region

#Region " Eliminar Boton "

    Private Sub btnEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminar.Click
        ' no hay series seleccionadas
        If Tabla.SelectedItems.Count <= 0 Then Exit Sub

        ' Pregunta
        If MsgBox("Ha decidido eliminar la serie de facturacion '" & Tabla.SelectedItems(0).Text & "', Desea continuar", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim ds As DataSet

            ' Miramos si existen facturas con esta serie
            ds = New DataSet()
            ' Any FacturasPro row using this series blocks the delete; only the first selected
            ' item is checked and removed.
            ConsultaSQL("SELECT Serie FROM FacturasPro WHERE Serie='" & Replace(Tabla.SelectedItems(0).Text, "'", "''") & "'", ds)

            ' Existe alguna factura con esa serie
            If ds.Tables(0).Rows.Count > 0 Then
                MsgBox("No se puede eliminar, la letra '" & Tabla.SelectedItems(0).Text & "', Existen facturas de proveedor creadas con esta serie", MsgBoxStyle.Information)
                Exit Sub
            End If

            ' borrar los datos
            EjecutaSQL("DELETE SeriesFacProveedor WHERE Serie='" & Replace(Tabla.SelectedItems(0).Text, "'", "''") & "'")

            ' Regeneramos la tabla
            Call GeneraTabla()
        End If
    End Sub

#End Region

#Region " KeyDown del Form "
    Private Sub dlgSeriesFacturacion_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                ' Cerrar el formulario
                Me.Close()
            Case Keys.F2
                ' Function keys act only when the button is visible and enabled, so a disabled
                ' action cannot be reached from the keyboard.
                If btnAñadir.Visible = True And btnAñadir.Enabled = True Then
                    btnAñadir.PerformClick()
                End If
            Case Keys.F3
                If btnEliminar.Visible = True And btnEliminar.Enabled = True Then
                    btnEliminar.PerformClick()
                End If
        End Select

        ' Checked after the Select, separately from it: Ctrl+Alt+N flips SeriesOcultas and reloads
        ' the list with the other filter.
        If e.Alt And e.Control Then
            If e.KeyCode = Keys.N Then
                If SeriesOcultas Then
                    SeriesOcultas = False
                Else
                    SeriesOcultas = True
                End If

                Call GeneraTabla()
            End If
        End If
    End Sub
#End Region

#Region " Doble Click de Tabla "
    Private Sub Tabla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.DoubleClick
        ' Toggling is offered only when hidden series are also listed, which is what lets a hidden
        ' series be shown again.
        If Tabla.SelectedItems.Count > 0 AndAlso Not SeriesOcultas Then
            Dim ds As DataSet
            ds = New DataSet()
            ConsultaSQL("SELECT ISNULL(IsVis,1) FROM SeriesFacProveedor WHERE Serie='" & Replace(Tabla.SelectedItems(0).Text, "'", "''") & "'", ds)

            If ds.Tables(0).Rows.Count > 0 Then
                ' The query maps NULL to 1, so the value is 1 for visible series (offering to
                ' hide) and 0 for hidden ones (offering to show).
                If ExtraeCampo(ds.Tables(0).Rows(0).Item(0), True) Then
                    If MsgBox("¿Desea Ocultar la serie seleccionada?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        EjecutaSQL("UPDATE SeriesFacProveedor SET IsVis=0 WHERE Serie='" & Replace(Tabla.SelectedItems(0).Text, "'", "''") & "'")
                    End If
                Else
                    If MsgBox("¿Desea Mostrar la serie seleccionada?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        EjecutaSQL("UPDATE SeriesFacProveedor SET IsVis=1 WHERE Serie='" & Replace(Tabla.SelectedItems(0).Text, "'", "''") & "'")
                    End If
                End If
            End If
        End If
    End Sub
#End Region

End Class
