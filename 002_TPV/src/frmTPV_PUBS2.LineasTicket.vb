' Keeps a sale's lines in the lstTicket ListView and keeps the database in step with them. Each
' row holds quantity, concept, unit price, line total, article code, warehouse, size group, size,
' container and a Si/No flag. AñadirLinTicket appends a row and saves the ticket through
' GuardarTicket. btnQuitar_Click removes rows and, in one transaction on Conexion, rewrites the
' temporary ticket header and lines. Calcular sums the chargeable line totals into the btnVenta
' caption. RegularStock takes each coded line's quantity off the stock table, splitting composite
' articles into their component articles.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.sqlclient
Imports Microsoft.VisualBasic.ControlChars
Imports System.Drawing.Color
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Math

Partial Public Class frmTPV_PUBS2
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"

#End Region

    ''' <summary>
    ''' Walks every row of the given ticket ListView and takes its quantity (column 0) off the stock
    ''' row that matches article, warehouse (5), size group (6), size (7) and container (8). Rows
    ''' whose trimmed article code is not 5 or 6 characters are skipped, so free-text lines never
    ''' touch stock.
    ''' </summary>
    Public Sub RegularStock(ByVal TablaTicket As ListView)

        Dim rs As DataSet
        Dim rsStock As DataSet
        Dim aCompuesto() As String
        Dim linea As String
        Dim vComp As Boolean
        Dim CodArticulo As String
        Dim Mult As String
        Dim Cantidad As Double


        rs = New DataSet
        rsStock = New DataSet
        For NumFila = 0 To TablaTicket.Items.Count - 1
            ' The Trim lets 5-character codes through, which AñadirLinTicket stores with a leading
            ' space to make them 6 long.
            If Len(Trim(TablaTicket.Items(NumFila).SubItems(4).Text)) = 6 Or Len(Trim(TablaTicket.Items(NumFila).SubItems(4).Text)) = 5 Then
                'Comprobacion de compuesto
                ConsultaSQL("Select * from articulos where codarticulo='" & Replace(TablaTicket.Items(NumFila).SubItems(4).Text, "'", "''") & "'", rs)
                ' vComp is reset for each row, so an article missing from articulos is treated as
                ' a plain article, not a composite.
                vComp = False
                If rs.Tables(0).Rows.Count > 0 Then
                    vComp = ExtraeCampo(rs.Tables(0).Rows(0).Item("Compuesto"), False, "dd/MM/yy")
                    ' LstCompuesto holds entries separated by "|", each written "code$multiplier";
                    ' a non-empty entry must contain a "$" or the Split(1) further down fails.
                    aCompuesto = ExtraeCampo(rs.Tables(0).Rows(0).Item("LstCompuesto"), "", "dd/MM/yy").split("|")
                End If
                If Not vComp Then
                    ConsultaSQL("select * from stock where codarticulo='" & _
                    Replace(TablaTicket.Items(NumFila).SubItems(4).Text, "'", "''") & "' and codalmacen='" & _
                    Replace(TablaTicket.Items(NumFila).SubItems(5).Text, "'", "''") & "' AND isnull(GrupoTallas,'')='" & _
                    Replace(TablaTicket.Items(NumFila).SubItems(6).Text, "'", "''") & "' AND isnull(Talla,'')='" & _
                    Replace(TablaTicket.Items(NumFila).SubItems(7).Text, "'", "''") & "' AND isnull(CodEnvase,'')='" & _
                    Replace(TablaTicket.Items(NumFila).SubItems(8).Text, "'", "''") & "'", rsStock)

                    ' With no matching stock row, one is created holding the negative of the sold
                    ' quantity. For example, selling 2 gives a row with -2.
                    If rsStock.Tables(0).Rows.Count <= 0 Then
                        Cantidad = -1 * TablaTicket.Items(NumFila).Text
                        EjecutaSQL("insert into stock (codarticulo,codalmacen,cantidad,GrupoTallas,Talla,CodEnvase) values ('" & _
                                    Replace(TablaTicket.Items(NumFila).SubItems(4).Text, "'", "''") & "','" & _
                                    Replace(TablaTicket.Items(NumFila).SubItems(5).Text, "'", "''") & "','" & Str(Cantidad) & "','" & _
                                    Replace(TablaTicket.Items(NumFila).SubItems(6).Text, "'", "''") & "','" & _
                                    Replace(TablaTicket.Items(NumFila).SubItems(7).Text, "'", "''") & "','" & _
                                    Replace(TablaTicket.Items(NumFila).SubItems(8).Text, "'", "''") & "')", True)
                    Else
                        ' Existing stock minus the sold quantity, for example 10 - 2 = 8. Str
                        ' writes the number with a period as decimal separator whatever the
                        ' regional settings.
                        Cantidad = rsStock.Tables(0).Rows(0).Item("Cantidad") - CDbl(TablaTicket.Items(NumFila).Text)
                        EjecutaSQL("update stock set cantidad='" & Str(Cantidad) & "' where codarticulo='" & _
                                    Replace(TablaTicket.Items(NumFila).SubItems(4).Text, "'", "''") & "' and codalmacen='" & _
                                    Replace(TablaTicket.Items(NumFila).SubItems(5).Text, "'", "''") & "' and isnull(GrupoTallas,'')='" & _
                                    Replace(TablaTicket.Items(NumFila).SubItems(6).Text, "'", "''") & "' and isnull(Talla,'')='" & _
                                    Replace(TablaTicket.Items(NumFila).SubItems(7).Text, "'", "''") & "' and isnull(CodEnvase,'')='" & _
                                    Replace(TablaTicket.Items(NumFila).SubItems(8).Text, "'", "''") & "'", True)
                    End If

                Else
                    ' Each component is deducted from the ticket row's own warehouse, size group,
                    ' size and container; only the article code comes from the list entry.
                    For Each linea In aCompuesto
                        If linea <> "" Then
                            CodArticulo = linea.Split("$")(0)
                            Mult = linea.Split("$")(1)

                            ConsultaSQL("select * from stock where codarticulo='" & _
                            Replace(CodArticulo, "'", "''") & "' and codalmacen='" & _
                            Replace(TablaTicket.Items(NumFila).SubItems(5).Text, "'", "''") & "' AND isnull(GrupoTallas,'')='" & _
                            Replace(TablaTicket.Items(NumFila).SubItems(6).Text, "'", "''") & "' AND isnull(Talla,'')='" & _
                            Replace(TablaTicket.Items(NumFila).SubItems(7).Text, "'", "''") & "' AND isnull(CodEnvase,'')='" & _
                            Replace(TablaTicket.Items(NumFila).SubItems(8).Text, "'", "''") & "'", rsStock)
                            If rsStock.Tables(0).Rows.Count <= 0 Then
                                ' The sold quantity is scaled by the component multiplier. For
                                ' example, 2 sold of an entry "X$3" inserts -6 for X.
                                Cantidad = -1 * TablaTicket.Items(NumFila).Text * Mult
                                EjecutaSQL("insert into stock (codarticulo,codalmacen,cantidad,GrupoTallas,Talla,CodEnvase) values ('" & _
                                Replace(CodArticulo, "'", "''") & "','" & _
                                Replace(TablaTicket.Items(NumFila).SubItems(5).Text, "'", "''") & "','" & Str(Cantidad) & "','" & _
                                Replace(TablaTicket.Items(NumFila).SubItems(6).Text, "'", "''") & "','" & _
                                Replace(TablaTicket.Items(NumFila).SubItems(7).Text, "'", "''") & "','" & _
                                Replace(TablaTicket.Items(NumFila).SubItems(8).Text, "'", "''") & "')", True)
                            Else
                                ' The same scaling for an existing row: stock 10, 2 sold,
                                ' multiplier 3 gives 10 - 6 = 4.
                                Cantidad = rsStock.Tables(0).Rows(0).Item("Cantidad") - (TablaTicket.Items(NumFila).Text * Mult)
                                EjecutaSQL("update stock set cantidad='" & Str(Cantidad) & "' where codarticulo='" & _
                                Replace(CodArticulo, "'", "''") & "' and codalmacen='" & _
                                Replace(TablaTicket.Items(NumFila).SubItems(5).Text, "'", "''") & "' and isnull(GrupoTallas,'')='" & _
                                Replace(TablaTicket.Items(NumFila).SubItems(6).Text, "'", "''") & "' and isnull(Talla,'')='" & _
                                Replace(TablaTicket.Items(NumFila).SubItems(7).Text, "'", "''") & "' and isnull(CodEnvase,'')='" & _
                                Replace(TablaTicket.Items(NumFila).SubItems(8).Text, "'", "''") & "'", True)
                            End If
                        End If
                    Next
                End If
                ' Empties rsStock's tables once a ticket row is done, so the next row starts its
                ' lookups from an empty DataSet.
                rsStock.Clear()
            End If
        Next
    End Sub


    ''' <summary>
    ''' Appends one ticket line and then saves the whole ticket. Column 3 holds the line total
    ''' worked out here, and Calcular reads that column for the sale total.
    ''' </summary>
    Public Sub AñadirLinTicket(ByVal Cantidad As String, _
                                ByVal Concepto As String, _
                                ByVal Precio As String, _
                                ByVal CodArticulo As String, _
                                ByVal CodAlmacen As String, _
                                ByVal GrupoTallas As String, _
                                ByVal Talla As String, _
                                ByVal CodEnvase As String)


        ' At 98 rows no more lines are taken, which keeps the two-digit Indice that
        ' btnQuitar_Click writes within 00–97.
        If lstTicket.Items.Count = 98 Then
            MsgBox("NO SE PUEDEN AÑADIR MAS DE 98 CONCEPTOS EN UN TICKET" & vbCrLf & _
                    "REALIZA LA VENTA Y AÑADA EL RESTO DE CONCEPTOS EN OTRO TICKET", vbExclamation)
            Exit Sub

        End If

        ' A non-numeric price or quantity is stored as "0" instead of failing in the CDbl and
        ' multiplication below.
        If Not IsNumeric(Precio) Then
            Precio = "0"
        End If

        If Not IsNumeric(Cantidad) Then
            Cantidad = "0"
        End If

        Dim itmX As ListViewItem
        itmX = lstTicket.Items.Add(Cantidad)
        itmX.SubItems.Add(Concepto)
        itmX.SubItems.Add(Format(CDbl(Precio), DecimVenta))
        ' Line total is price times quantity, for example 2.5 × 3 = 7.5, formatted with
        ' DecimVenta.
        itmX.SubItems.Add(Format(CDbl(Precio) * Cantidad, DecimVenta))
        ' Codes of length 6 are kept as given and codes of length 5 get a leading space. Any other
        ' length leaves the code and stock columns blank, and RegularStock then ignores the row.
        If Len(CodArticulo) <> 6 Then
            If Len(CodArticulo) = 5 Then
                itmX.SubItems.Add(" " & CodArticulo)
                itmX.SubItems.Add(CodAlmacen)
                itmX.SubItems.Add(GrupoTallas)
                itmX.SubItems.Add(Talla)
                itmX.SubItems.Add(CodEnvase)
                itmX.SubItems.Add("No") 'Cobrar
            Else
                ' Blank placeholders keep the column count the same as for coded lines, so
                ' SubItems(4) to SubItems(9) exist on every row.
                itmX.SubItems.Add("")
                itmX.SubItems.Add("")
                itmX.SubItems.Add("")
                itmX.SubItems.Add("")
                itmX.SubItems.Add("")
                itmX.SubItems.Add("No") 'Cobrar
            End If
        Else
            itmX.SubItems.Add(CodArticulo)
            itmX.SubItems.Add(CodAlmacen)
            itmX.SubItems.Add(GrupoTallas)
            itmX.SubItems.Add(Talla)
            itmX.SubItems.Add(CodEnvase)
            itmX.SubItems.Add("No") 'Cobrar
        End If
        itmX.EnsureVisible()
        itmX = Nothing

        ' Every addition is saved at once, so the stored ticket tracks the list.
        GuardarTicket()

    End Sub

    ''' <summary>
    ''' Adds column 3 over all rows, counting a row as 0 when its BackColor has the same Name as
    ''' FromArgb(-16192). These are the same rows btnQuitar_Click stores with Cobrar "0". For
    ''' example, rows of 7.50 and 3.00 with the second coloured give 7.50.
    ''' </summary>
    Public Sub Calcular()
        Dim ValItems As Double
        For i = 0 To lstTicket.Items.Count - 1
            ValItems = ValItems + CDbl(IIf(lstTicket.Items(i).BackColor.Name = FromArgb(-16192).Name, "0", lstTicket.Items(i).SubItems(3).Text))
        Next
        ' The first 23 characters of the caption are kept as a fixed label and the total is
        ' written after them.
        btnVenta.Text = Mid(btnVenta.Text, 1, 23) & Format(ValItems, "0.00")

    End Sub

    ''' <summary>
    ''' Empties the ticket, saves the now empty ticket and shows a zero total in the same caption
    ''' layout Calcular uses.
    ''' </summary>
    Private Sub btnCanVenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        lstTicket.Items.Clear()
        GuardarTicket()
        btnVenta.Text = Mid(btnVenta.Text, 1, 23) & "00,00"
    End Sub


    ''' <summary>
    ''' Removes the selected rows, or the last row when none are selected, then rewrites the
    ''' temporary ticket for this ticket number from the list as it now stands.
    ''' </summary>
    Private Sub btnQuitar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer
        Dim comT As SqlCommand
        Dim Sql As String

        Dim ds As DataSet
        Dim Final As Integer

        Final = lstTicket.Items.Count - 1

        ' An empty ticket has nothing to remove, so no database work is done.
        If lstTicket.Items.Count = 0 Then Exit Sub

        If lstTicket.SelectedItems.Count > 0 Then
            ' Always removes SelectedItems(0), because removing an item shrinks the selection
            ' until it is empty.
            While lstTicket.SelectedItems.Count > 0
                lstTicket.Items.Remove(lstTicket.SelectedItems(0))
            End While
        Else
            lstTicket.Items.Remove(lstTicket.Items(lstTicket.Items.Count - 1))
        End If


        ds = New DataSet
        comT = Conexion.CreateCommand
        Conexion.Open()
        Dim Tran As SqlTransaction
        ' Both deletes and every insert run in this one transaction, so a failure part-way rolls
        ' back to the ticket as stored before.
        Tran = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
        comT.Connection = Conexion
        comT.Transaction = Tran

        Try

            ' The ticket number is the lbNTicket caption from its 11th character on (Mid is
            ' 1-based). The same key is used in every statement below.
            Sql = "Delete FROM TicketsActual WHERE NTicket=@NTicket"
            comT.CommandText = Sql
            comT.Parameters.Clear()
            comT.Parameters.AddWithValue("@NTicket", Mid(lbNTicket.Text, 11))
            comT.ExecuteNonQuery()

            Sql = "Delete FROM CabTicketActual WHERE NTicket=@NTicket"
            comT.CommandText = Sql
            comT.Parameters.Clear()
            comT.Parameters.AddWithValue("@NTicket", Mid(lbNTicket.Text, 11))
            comT.ExecuteNonQuery()

            'Cabecera

            Sql = "INSERT INTO CabTicketActual(NTicket,Total,Cambio,Entrega,Pago,Tarjeta,Fecha_Hora,Cliente,Detallado,Vendedor,CodMesa,NomMesa) VALUES(" & _
                    "@NTicket,@Total,@Cambio,@Entrega,'0','0',@Fecha_Hora,'','0',@Vendedor,@CodMesa,@NomMesa)"

            ' The header is rewritten with zero total, change and amount tendered, and the current
            ' time in dd/MM/yy HH:mm form.
            comT.CommandText = Sql
            comT.Parameters.Clear()
            comT.Parameters.AddWithValue("@NTicket", Mid(lbNTicket.Text, 11))
            comT.Parameters.AddWithValue("@Total", Str(Val2("0")))
            comT.Parameters.AddWithValue("@Cambio", Str(Val2("0")))
            comT.Parameters.AddWithValue("@Entrega", Str(Val2("0")))
            comT.Parameters.AddWithValue("@Fecha_Hora", Format(Now, "dd/MM/yy HH:mm"))
            ' Vendor and table come from fixed character positions in the button captions: vendor
            ' is characters 18–19, table code 15–17, table name from 21 on.
            comT.Parameters.AddWithValue("@Vendedor", Mid(btnVendedor.Text, 18, 2))
            comT.Parameters.AddWithValue("@CodMesa", Mid(btnMesa.Text, 15, 3))
            comT.Parameters.AddWithValue("@NomMesa", Mid(btnMesa.Text, 21))
            comT.ExecuteNonQuery()

            'Lineas
            For i = 0 To lstTicket.Items.Count - 1

                Sql = "INSERT INTO TicketsActual(NTicket,Indice,Cantidad,Concepto,PVP,CodArticulo,CodAlmacen,GrupoTallas,Talla,CodEnvase,Cobrar,EnCocina) VALUES(" & _
                        "@NTicket,@Indice,@Cantidad,@Concepto,@PVP,@CodArticulo,@CodAlmacen,@GrupoTallas,@Talla,@CodEnvase,@Cobrar,@EnCocina)"

                comT.CommandText = Sql
                comT.Parameters.Clear()
                comT.Parameters.AddWithValue("@NTicket", Mid(lbNTicket.Text, 11))
                ' Indice is the row position padded to two digits, for example row 5 gives "05".
                comT.Parameters.AddWithValue("@Indice", RellenaCar(i, 2, "0"))
                ' Quantity and price fall back to 0 when the cell text is not numeric, matching
                ' what AñadirLinTicket stores.
                comT.Parameters.AddWithValue("@Cantidad", Str(CDbl(IIf(IsNumeric(lstTicket.Items(i).Text), lstTicket.Items(i).Text, "0"))))
                comT.Parameters.AddWithValue("@Concepto", lstTicket.Items(i).SubItems(1).Text)
                comT.Parameters.AddWithValue("@PVP", Str(CDbl(IIf(IsNumeric(lstTicket.Items(i).SubItems(2).Text), lstTicket.Items(i).SubItems(2).Text, "0"))))
                comT.Parameters.AddWithValue("@CodArticulo", lstTicket.Items(i).SubItems(4).Text)
                comT.Parameters.AddWithValue("@CodAlmacen", lstTicket.Items(i).SubItems(5).Text)
                comT.Parameters.AddWithValue("@GrupoTallas", lstTicket.Items(i).SubItems(6).Text)
                comT.Parameters.AddWithValue("@Talla", lstTicket.Items(i).SubItems(7).Text)
                comT.Parameters.AddWithValue("@CodEnvase", lstTicket.Items(i).SubItems(8).Text)
                ' Coloured rows are saved as not to be charged, the same test Calcular uses to
                ' leave them out of the total.
                comT.Parameters.AddWithValue("@Cobrar", IIf(lstTicket.Items(i).BackColor.Name = FromArgb(-16192).Name, "0", "1"))
                ' Column 9 is saved as EnCocina: "Si" gives "1", anything else "0".
                comT.Parameters.AddWithValue("@EnCocina", IIf(lstTicket.Items(i).SubItems(9).Text = "Si", "1", "0"))
                comT.ExecuteNonQuery()

            Next


            Tran.Commit()

        Catch ex As Exception
            Try
                Tran.Rollback("Transaccion")

            Catch ex2 As SqlException
                ' A transaction whose Connection is Nothing has already ended, so a failed
                ' rollback is reported only while it is still attached.
                If Tran.Connection Is Nothing Then
                Else
                    MsgBox("Hubo el siguiente error deshaciendo los cambios: " + ex2.Message, MsgBoxStyle.Critical)
                End If
            End Try
            ' The save error is always shown, whether or not the rollback succeeded.
            MsgBox("Ha ocurrido el siguiente error guardando el ticket temporal en la base de datos: " + ex.Message + vbCrLf + "No se ha podido guardar el ticket temporal", MsgBoxStyle.Critical)

        Finally
            ' The connection is closed on success and on failure.
            Conexion.Close()
        End Try

        ' The caption total is refreshed from the list after the removal, whether or not the save
        ' worked.
        Calcular()


    End Sub


End Class
