' Turns the current ticket into a supplier entry delivery note, opens the cash drawer, and
' declares structures for closing and product data. The create handler checks the ticket list and
' asks for confirmation. It then gets a supplier from configuration or a search dialog, takes a
' new code from sacaNumEntrada, and writes a header row. Next it writes one line row per ticket
' item priced at cost, then calls RegularStock and clicks the cancel-sale button. The drawer
' handler records a movement before opening the drawer.
Option Strict Off
Option Explicit On

Partial Public Class frmTPVaEliminar
#Region "Declaraciones"
    Inherits System.Windows.Forms.Form
#End Region


    Private Sub btnProveedores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCrearAlb.Click
        If lstTicket.Items.Count = 0 Then
            MsgBox("No hay conceptos o artículos en el ticket actual." & vbCrLf & "Añada conceptos al ticket para crear un albarán de entrada del mismo.", MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim ds As New DataSet
        Dim NumeroEntrada As String
        Dim PrecioCoste As Double
        Dim Prov As String = ""
        If MsgBox("Desea generar un albarán de entrada con los conceptos del ticket actual?", MsgBoxStyle.YesNo) = vbYes Then
            ConsultaSQL("Select proveedordeftpv from configuracion", ds, 20)
            ' ExtraeCampo falls back to an empty string here, so a missing or empty configured
            ' supplier sends control into the search loop below.
            If ds.Tables(0).Rows.Count > 0 Then Prov = ExtraeCampo(ds.Tables(0).Rows(0).Item(0), "", "dd/MM/yy")
            ' The dialog reopens until NProveedor_ holds a value, so closing it without choosing a
            ' supplier does not abandon the delivery note.
            While Prov = ""
                Dim frmProve As New dlgBuscarProveedor
                frmProve.Owner = Me
                frmProve.ShowDialog()
                Prov = NProveedor_
            End While
            ' The code is obtained before the header insert, so every line row below shares it;
            ' the header date is the current moment.
            NumeroEntrada = sacaNumEntrada()
            EjecutaSQL("Insert into Albaranes (codAlbaran,codProveedor,fecha,albaranProveedor,observaciones,factura,albaranterm) values ('" & NumeroEntrada & "','" & Replace(Prov, "'", "''") & "','" & Now & "','','','','')")
            For Each Mi_L As ListViewItem In lstTicket.Items
                ' Subitem 4 holds the article code, and its CosteR becomes the line price; an
                ' article not found in Articulos is priced at 0.
                ConsultaSQL("Select CosteR from Articulos where CodArticulo='" & Replace(Mi_L.SubItems(4).Text, "'", "''") & "'", ds, 20)
                If ds.Tables(0).Rows.Count <> 0 Then
                    PrecioCoste = ExtraeCampo(ds.Tables(0).Rows(0).Item(0), "0", "dd/MM/yy")
                Else
                    PrecioCoste = 0
                End If
                ' Items without an article code write no line but still use up their list index,
                ' so cdlinea values can skip numbers; index 3 becomes "00000003".
                If Mi_L.SubItems(4).Text <> "" Then
                ' Quantity comes from subitem 0 and importe is quantity times cost, e.g. 2 × 1,5
                ' gives 3. Commas are replaced by dots so locale decimals reach SQL as dots.
                ' Subitem 5 supplies the warehouse and subitems 6 to 9 the size and colour groups.
                EjecutaSQL("Insert into albaraneslineas (codAlbaran,cdlinea,codarticulo,cantidad,codAlmacen,precio,importe,grupotallas,talla,grupocolores,color) values  ('" & NumeroEntrada & _
                "','" & Mi_L.Index.ToString("00000000") & _
                "','" & Replace(Mi_L.SubItems(4).Text, "'", "''") & _
                "','" & Str(CDbl(TextoNumerico(Mi_L.SubItems(0).Text, "0", -1))) & _
                "','" & Replace(Mi_L.SubItems(5).Text, "'", "''") & _
                "','" & Replace(PrecioCoste, ",", ".") & _
                "','" & Replace(CDbl(TextoNumerico(Mi_L.SubItems(0).Text, "0", -1)) * PrecioCoste, ",", ".") & _
                "',  '" & Replace(Mi_L.SubItems(6).Text, "'", "''") & _
                "','" & Replace(Mi_L.SubItems(7).Text, "'", "''") & _
                "','" & Replace(Mi_L.SubItems(8).Text, "'", "''") & _
                "','" & Replace(Mi_L.SubItems(9).Text, "'", "''") & _
                "')")
                End If
            Next
            ' Stock is adjusted only after all lines are inserted, then the cancel-sale button's
            ' handler runs before the confirmation message.
            RegularStock(True)
            btnCanVenta.PerformClick()
            MsgBox("El albaran de entrada ha sido generado correctamente con el codigo: " & NumeroEntrada, MsgBoxStyle.Information + MsgBoxStyle.OKOnly)
        End If
    End Sub
    Private Function sacaNumEntrada() As String
        Dim Resp As String
        Dim ds As New DataSet
        Dim Ano As String
        Dim Corr As String
        Ano = Format(Now, "yy")
        ConsultaSQL("select max(right(codalbaran,5)) from albaranes WHERE LEFT(CodAlbaran,2)='" & Ano & "'", ds, 20)
        ' The counter is the highest five-character suffix among codes starting with the current
        ' two-digit year, plus one. A maximum of "00041" gives "00042"; when no row exists, the
        ' "00000" default gives "00001".
        Corr = RellenaCar(CDbl(ExtraeCampo(ds.Tables(0).Rows(0).Item(0), "00000", "dd/MM/yy")) + 1, 5, "0")
        Resp = Ano & Corr
        sacaNumEntrada = Resp
    End Function

    Private Sub btnAbrirCajon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbrirCajon.Click
        ' Characters 18 and 19 of the seller button text are taken as the seller code, and empty
        ' means no seller is selected.
        If Mid(btnVendedor.Text, 18, 2) = "" Then
            MsgBox("SELECCIONE UN VENDEDOR PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' The movement of type "6" is logged before the drawer opens, attributed to that seller
        ' code.
        Movimientos(Now, "6", "", "ABRIR CAJON", Mid(btnVendedor.Text, 18, 2), 0, "C", 0, 0, 0, "")
        AbrirCajon()
        SetFocus2(txtBuscarCodigo)
    End Sub

    Private Sub Label17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label17.Click

    End Sub

    Private Sub btnListas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Navy switches to brown and any other colour switches to navy.
        Select Case btnListas.BackColor.Name
            Case Color.Navy.Name
                btnListas.BackColor = Color.Brown
            Case Else
                btnListas.BackColor = Color.Navy
        End Select
        SetFocus2(txtBuscarCodigo)
    End Sub

    ''' <summary>
    ''' Closing totals are kept as strings, with the tax breakdown held in a ListView.
    ''' </summary>
    Public Structure Cierre
        Public numCierre As String
        Public Ultimo As String
        Public SalUltimo As String
        Public CountTickets As String
        Public SumTickets As String
        Public SumTicketsEfectivo As String
        Public SumTicketsTarjeta As String
        Public SumTicketsPend As String
        Public CountDevoluciones As String
        Public SumDevoluciones As String
        Public SumDevolucionesEfectivo As String
        Public SumDevolucionesTarjeta As String
        Public Entradas As String
        Public Salidas As String
        Public SalActual As String
        Public TotalRecaudado As String
        Public TotalBase As String
        Public TablaIva As System.Windows.Forms.ListView
        Public ImporteEfectivoB As String
        Public porcentaje As String
    End Structure

    Public Structure Impues
        Public Impuestos As String
        Public BaseImp As String
        Public CuotaIVA As String
        Public Total As String
    End Structure

    Public Structure Prod
        Public CodBarras As String
        Public RefFab As String
        Public Descripcion As String
        Public PedirCantidad As Boolean
        Public PedirPrecio As Boolean
        Public PedirDescipcion As Boolean
        Public UsarTallas As Boolean
        Public GrupoTallas As String
        Public GrupoColores As String
        Public Observaciones As String
    End Structure

End Class
