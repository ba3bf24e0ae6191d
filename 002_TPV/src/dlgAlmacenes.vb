' Maintains the list of warehouses. On load it fills the two-column list Tabla with each code and
' name from Almacenes, and toolbar buttons or function keys open the add dialog or delete the
' selected entry. Adding asks dlgAñadirAlmacen for a name, computes the next numeric code and
' inserts a row. Deleting first checks five document tables for references, and removes the
' warehouse and its Stock rows only when none are found. Both paths end in GeneraTabla, which
' reloads the list and enables the delete button only when the list holds rows.
Imports System.Data.SqlClient

Public Class dlgAlmacenes

    Private Sub BarraTipo_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraTipo.ButtonClick
        ' Buttons are matched by their position in the toolbar, so reordering the buttons changes
        ' which action runs.
        Select Case BarraTipo.Buttons.IndexOf(e.Button)
            Case 1 ' Cerrar
                Me.Close()
            Case 3 'Añadir
                Añadir()
            Case 4
                Eliminar()
        End Select
    End Sub


    ''' <summary>
    ''' Works on the first selected item, whose Text is the warehouse code and whose second subitem
    ''' is its name.
    ''' </summary>
    Private Sub Eliminar()
        If Tabla.SelectedItems.Count > 0 Then
            Dim mensaje = MsgBox("¿Desea eliminar el Almacén Seleccionado '" & Tabla.SelectedItems(0).SubItems(1).Text & "'?" & vbCrLf & "Si elimina este almacén se eliminará todo el stock asociado al mismo", MsgBoxStyle.YesNo)
            If mensaje = MsgBoxResult.Yes Then
                Dim Datos As DataSet
                ' The checks stop at the first table with a line for this code, so later tables
                ' are queried only when the earlier ones are clear. Single quotes in the code are
                ' doubled to keep the SQL literal intact.
                Call ConsultaSQL("SELECT * FROM Tickets WHERE CodAlmacen='" & Replace(Tabla.SelectedItems(0).Text, "'", "''") & "'", Datos)
                If Datos.Tables(0).Rows.Count > 0 Then
                    MsgBox("No se puede eliminar este almacén ya que hay tickets hechos con el mismo", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                Call ConsultaSQL("SELECT * FROM AlbaranesLineas WHERE CodAlmacen='" & Replace(Tabla.SelectedItems(0).Text, "'", "''") & "'", Datos)
                If Datos.Tables(0).Rows.Count > 0 Then
                    MsgBox("No se puede eliminar este almacén ya que hay Albaranes de Entrada hechos con el mismo", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                Call ConsultaSQL("SELECT * FROM AlbaranesLineasS WHERE CodAlmacen='" & Replace(Tabla.SelectedItems(0).Text, "'", "''") & "'", Datos)
                If Datos.Tables(0).Rows.Count > 0 Then
                    MsgBox("No se puede eliminar este almacén ya que hay Albaranes hechos con el mismo", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                Call ConsultaSQL("SELECT * FROM DetalleFacturasPro WHERE CodAlmacen='" & Replace(Tabla.SelectedItems(0).Text, "'", "''") & "'", Datos)
                If Datos.Tables(0).Rows.Count > 0 Then
                    MsgBox("No se puede eliminar este almacen ya que hay Facturas de proveedor hechas con el mismo", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                Call ConsultaSQL("SELECT * FROM DetalleFacturas WHERE CodAlmacen='" & Replace(Tabla.SelectedItems(0).Text, "'", "''") & "'", Datos)
                If Datos.Tables(0).Rows.Count > 0 Then
                    MsgBox("No se puede eliminar este almacén ya que hay Facturas hechas con el mismo", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If


                ' The warehouse row is deleted before its Stock rows, and the list is then rebuilt
                ' so the removed entry disappears.
                Call EjecutaSQL("DELETE Almacenes WHERE Codigo='" & Replace(Tabla.SelectedItems(0).Text, "'", "''") & "'", True)
                Call EjecutaSQL("DELETE Stock WHERE CodAlmacen='" & Replace(Tabla.SelectedItems(0).Text, "'", "''") & "'", True)
                Call GeneraTabla()
            End If
        End If
    End Sub

    Private Sub GeneraTabla()
        Dim Datos As New DataSet
        Dim cn As SqlDataAdapter
        cn = New SqlDataAdapter("SELECT Codigo,Nombre FROM Almacenes ORDER BY Codigo", Conexion)
        cn.Fill(Datos)
        Dim Fila As DataRow
        Dim i As Integer = 0
        Tabla.Items.Clear()
        If Datos.Tables(0).Rows.Count > 0 Then
            ' i holds the index of the item just added, so each name subitem lands on the row that
            ' holds its code.
            For Each Fila In Datos.Tables(0).Rows
                Tabla.Items.Add(ExtraeCampo(Fila(0)))
                Tabla.Items(i).SubItems.Add(ExtraeCampo(Fila(1)))
                i = i + 1
            Next
            ' The F3 shortcut checks this flag, so an empty list cannot start a delete.
            btnEliminar.Enabled = True
        Else
            btnEliminar.Enabled = False
        End If
        Call SetFocus2(Tabla)
    End Sub

    Private Sub Añadir()
        Dim Dialogo As New dlgAñadirAlmacen
        Dialogo.Owner = Me
        Dialogo.ShowDialog()
        ' A cancelled dialog or an empty name adds nothing. The reserved label <SIN ALMACEN> is
        ' refused regardless of case or surrounding spaces.
        If Dialogo.Aceptar = True Then
            If Dialogo.txtTexto.Text = "" Then Exit Sub
            If UCase(Trim(Dialogo.txtTexto.Text)) = "<SIN ALMACEN>" Then
                MsgBox("No puedes utilizar este nombre de almacén.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            Dim Datos As New DataSet
            Dim Consulta As String
            Dim cn As SqlDataAdapter
            ' The next code is one above the highest existing code read as an integer. For
            ' example, a highest code of 07 gives 8.
            cn = New SqlDataAdapter("SELECT MAX(cast(Codigo as int))+1 FROM Almacenes", Conexion)
            cn.Fill(Datos)
            Dim Fila As DataRow
            Dim i As Integer = 0
            Dim Codigo As Integer
            Tabla.Items.Clear()
            If Datos.Tables(0).Rows.Count > 0 Then
                For Each Fila In Datos.Tables(0).Rows
                    Codigo = ExtraeCampo(Fila(0), 0)
                Next
                ' A highest code of 99 yields 100, which is refused, so stored codes stop at 99. A
                ' result of zero or below becomes 1.
                If Codigo > 99 Then
                    MsgBox("NO SE PUEDEN CREAR MAS DE 100 ALMACENES", MsgBoxStyle.Exclamation)
                    Call GeneraTabla()
                    Exit Sub
                End If
                If Codigo <= 0 Then Codigo = 1
                ' The code is stored as text after passing through Rellena with 2, and single
                ' quotes in the name are doubled.
                Consulta = "INSERT INTO Almacenes (Codigo,Nombre) values('" & Rellena(CStr(Codigo), 2) & "','" & Replace(Dialogo.txtTexto.Text, "'", "''") & "')"
                Call EjecutaSQL(Consulta, True)
                Call GeneraTabla()
            End If
        End If
    End Sub

    Private Sub dlgTiposVehiculos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call GeneraTabla()
    End Sub

    ''' <summary>
    ''' Escape closes the form and F2 adds. F3 deletes only while the delete button is enabled.
    ''' </summary>
    Private Sub dlgTiposVehiculos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
            Case Keys.F2
                Call Añadir()
            Case Keys.F3
                If btnEliminar.Enabled = True Then Call Eliminar()
        End Select
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub Tabla_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tabla.SelectedIndexChanged

    End Sub
End Class
