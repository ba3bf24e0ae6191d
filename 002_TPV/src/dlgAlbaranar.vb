' A dialog that picks a supplier and turns the ticket lines into an entry delivery note. On load
' it puts the default supplier from Configuracion in txtProveedor and copies listaAux into
' lstTicket. While the supplier box is edited, the name label follows the code typed in it.
' Albaranar writes one Albaranes header row, under a code from sacaNumEntrada, and then one
' albaraneslineas row per ticket item.
Imports VB = Microsoft.VisualBasic
Imports System.Data
Imports System.Data.Odbc

Public Class dlgAlbaranar
    ''' <summary>
    ''' Filled by the caller; rellenalista reads it when the form loads, so items added after Load
    ''' never reach lstTicket.
    ''' </summary>
    Public listaAux As New ListView
    Private Sub btnBuscaProveedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscaProveedor.Click
        Dim frm As New dlgBuscarProveedor
        frm.Owner = Me
        frm.ShowDialog()
        frm.Dispose()
        ' When the search leaves NProveedor_ empty, the box and label keep what they had.
        If NProveedor_ = "" Then Exit Sub
        txtProveedor.Text = NProveedor_
        lblProveedor.Text = NombreProveedor
        SetFocus2(txtProveedor)
    End Sub

    Private Sub txtProveedor_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProveedor.TextChanged
        FormatoTextBox(sender, 1)
        ' The name is looked up only when the code is exactly five characters; any other length
        ' clears the label. If several rows match, the loop leaves the last one's name.
        If Len(sender.Text) = 5 Then
            Dim RegistroE As New DataSet
            ConsultaSQL("SELECT Nombre FROM Proveedores WHERE NProveedor='" & Replace(txtProveedor.Text, "'", "''") & "' ORDER BY Nombre", RegistroE, 20)
            If RegistroE.Tables(0).Rows.Count > 0 Then
                Dim rowE As DataRow
                For Each rowE In RegistroE.Tables(0).Rows
                    lblProveedor.Text = ExtraeCampo(rowE(0), "", "dd/MM/yy")
                Next rowE
            Else
                lblProveedor.Text = ""
            End If
        Else
            lblProveedor.Text = ""
        End If
    End Sub


    Private Sub txtProveedor_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProveedor.LostFocus
        ' Same lookup as in TextChanged, run again when the box loses focus.
        FormatoTextBox(sender, 1)
        If Len(sender.Text) = 5 Then
            Dim RegistroE As New DataSet
            ConsultaSQL("SELECT Nombre FROM Proveedores WHERE NProveedor='" & Replace(txtProveedor.Text, "'", "''") & "' ORDER BY Nombre", RegistroE, 20)
            If RegistroE.Tables(0).Rows.Count > 0 Then
                Dim rowE As DataRow
                For Each rowE In RegistroE.Tables(0).Rows
                    lblProveedor.Text = ExtraeCampo(rowE(0), "", "dd/MM/yy")
                Next rowE
            Else
                lblProveedor.Text = ""
            End If
        Else
            lblProveedor.Text = ""
        End If

    End Sub
    Private Sub txtProveedor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtProveedor.KeyDown
        ' Right arrow jumps to the search button, and Enter is handed to SendEnter.
        If e.KeyCode = Keys.Right Then
            btnBuscaProveedor.Focus()
        End If
        If e.KeyCode = Keys.Return Then
            SendEnter(Me)
        End If
    End Sub

    Private Sub dlgAlbaranar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Registro1 As New DataSet
        ConsultaSQL("SELECT * FROM Configuracion", Registro1, 20)
        If Registro1.Tables(0).Rows.Count > 0 Then
            txtProveedor.Text = ExtraeCampo(Registro1.Tables(0).Rows(0).Item("ProveedordefTPV"), "", "dd/MM/yy")
        End If
        ' Runs after the default supplier is set, so the ticket lines appear with the supplier box
        ' already filled.
        rellenalista()

    End Sub

    Private Sub Albaranar()
        Dim Registro2 As New DataSet
        ' The note goes to the supplier in txtProveedor, which Load fills with the one in
        ' Configuracion; with the box empty it goes to that default.
        ConsultaSQL("Select ProveedorDefTPV from configuracion", Registro2, 20)
        Dim codAlbaran As String 'codigo de albaran
        Dim precioCoste As Double
        Dim nProv As String = "" 'numero de proveedor del dialogo, o el por defecto de configuracion
        If Registro2.Tables(0).Rows.Count > 0 Then nProv = ExtraeCampo(Registro2.Tables(0).Rows(0).Item(0), "", "dd/MM/yy")
        If txtProveedor.Text <> "" Then nProv = txtProveedor.Text
        ' With neither a typed nor a configured supplier, the configuration form opens and no note
        ' is written; the user must run this again.
        If nProv = "" Then
            MsgBox("Selecciones un proveedor por defecto para la aplicacion", MsgBoxStyle.Information)
            Dim frm As New frmConfiguracion
            frm.Owner = Me
            frm.ShowDialog()
            Exit Sub
        End If

        If MsgBox("Desea generar un albarán de entrada con el ticket actual?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            codAlbaran = sacaNumEntrada() 'Generamos Num de albaran con fecha actual
            ' albaranProveedor, observaciones, factura and albaranterm start as empty strings, and
            ' fecha is Now turned into text.
            EjecutaSQL("Insert into Albaranes (codAlbaran,codProveedor,fecha,albaranProveedor,observaciones,factura,albaranterm) values ('" & codAlbaran & "','" & Replace(nProv, "'", "''") & "','" & Now & "','','','','')")
            Dim f As ListViewItem
            For Each f In lstTicket.Items
                'buscamos precio de coste
                precioCoste = 0
                ConsultaSQL("Select CosteR from Articulos where CodArticulo='" & Replace(f.SubItems(4).Text, "'", "''") & "'", Registro2, 20)
                If Registro2.Tables(0).Rows.Count <> 0 Then precioCoste = CDbl(ExtraeCampo(Registro2.Tables(0).Rows(0).Item(0), "0", "dd/MM/yy"))
                ' Sub-items map as follows: 4 is the article code, 0 the quantity, 5 the
                ' warehouse, and 6 to 9 the size group, size, colour group and colour. cdlinea is
                ' the item index padded to eight digits, so index 3 gives 00000003. Commas become
                ' dots in the numbers, so with quantity 2 and cost 1,5 the importe is written as
                ' 3.
                EjecutaSQL("Insert into albaraneslineas (codAlbaran,cdlinea,codarticulo,cantidad,codAlmacen,precio,importe,grupotallas,talla,grupocolores,color) values  ('" & codAlbaran & "','" & f.Index.ToString("00000000") & "','" & Replace(f.SubItems(4).Text, "'", "''") & "','" & Replace(f.SubItems(0).Text, "'", "''") & "','" & Replace(f.SubItems(5).Text, "'", "''") & "','" & Replace(precioCoste, ",", ".") & "','" & Replace(CDbl(f.SubItems(0).Text) * precioCoste, ",", ".") & "',  '" & Replace(f.SubItems(6).Text, "'", "''") & "','" & Replace(f.SubItems(7).Text, "'", "''") & "','" & Replace(f.SubItems(8).Text, "'", "''") & "','" & Replace(f.SubItems(9).Text, "'", "''") & "')")
            Next
            MsgBox("El albaran de entrada ha sido generado correctamente con el codigo: " & codAlbaran, MsgBoxStyle.Information)
        End If


    End Sub

    Private Function sacaNumEntrada() As String 'Devuelve codigo de entrada a partir de albaranes
        Dim Registro As New DataSet
        Dim Ano, Cantidad, Cu As String
        ' Codes are the two-digit year followed by a five-digit counter that starts over each
        ' year.
        Ano = Format(Now, "yy")
        ConsultaSQL("select max(right(codalbaran,5)) from albaranes WHERE LEFT(CodAlbaran,2)='" & Ano & "'", Registro, 20)
        ' The highest five-digit suffix for this year plus one, left-padded with zeros, so 00041
        ' becomes 00042. A field read as "00000" gives 00001.
        Cantidad = RellenaCar(CStr(CDbl(ExtraeCampo(Registro.Tables(0).Rows(0).Item(0), "00000", "dd/MM/yy")) + 1), 5, "0")
        Cu = Ano & Cantidad
        Return Cu
    End Function
    Private Sub rellenalista()
        Dim f As ListViewItem, fi As ListViewItem
        For Each f In listaAux.Items
            ' Clones are added because a ListViewItem can belong to only one ListView at a time.
            fi = f.Clone()
            lstTicket.Items.Add(fi)
        Next
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

End Class
