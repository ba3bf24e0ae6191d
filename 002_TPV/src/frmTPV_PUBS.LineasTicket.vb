' Manages the lines of a sale ticket shown in the lstTicket list view, and keeps the stock table
' and the temporary ticket tables in step with them. AñadirLinTicket appends a line in a fixed
' column layout and saves the ticket, while btnQuitar_Click removes lines and rewrites the stored
' temporary ticket inside one transaction. RegularStock later reads the same columns to subtract
' sold quantities from stock. For composite articles it subtracts from each component instead.
' Calcular sums the line totals into the caption of btnVenta, skipping lines painted in the "not
' charged" colour.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient

Partial Public Class frmTPV_PUBS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a quoted SQL string literal; for
    ''' example O'Neil becomes O''Neil.
    ''' </summary>
    Private Function EscaparSQL(ByVal Valor As String) As String
        Return Replace(Valor, "'", "''")
    End Function

    ''' <summary>
    ''' Subtracts each ticket line's quantity (the item text) from the stock row matching article
    ''' (column 4), warehouse (5), size group (6), size (7) and packaging (8), with NULL columns
    ''' compared as empty strings.
    ''' </summary>
    Public Sub RegularStock(ByVal TablaTicket As ListView)
        Dim FamiliaArticulo As Boolean
        Dim CantStock As Double
        Dim Lista() As String
        Dim RsL As New DataSet
        Dim i As Integer
        Dim Articulo As String
        Dim Raciones As String
        Dim RsLocales As DataSet


        For i = 0 To TablaTicket.Items.Count - 1
            ' Only lines with an article code are processed; AñadirLinTicket leaves column 4 empty
            ' for other codes, so those lines are skipped here.
            If Len(Trim(TablaTicket.Items(i).SubItems(4).Text)) = 6 Or Len(Trim(TablaTicket.Items(i).SubItems(4).Text)) = 5 Then
                Call ConsultaSQL("Select * from articulos where codarticulo='" & EscaparSQL(TablaTicket.Items(i).SubItems(4).Text) & "'", RsL)
                FamiliaArticulo = False
                If RsL.Tables(0).Rows.Count > 0 Then
                    ' An article not found in articulos is treated as non-composite, so Lista is
                    ' only read when a row was found.
                    FamiliaArticulo = ExtraeCampo(RsL.Tables(0).Rows(0)("Compuesto"), False, "dd/MM/yy")
                    ' LstCompuesto holds entries separated by "|", each in the form
                    ' component$portions.
                    Lista = ExtraeCampo(RsL.Tables(0).Rows(0)("LstCompuesto"), "", "dd/MM/yy").split("|")
                End If
                If Not FamiliaArticulo Then
                    Call ConsultaSQL("select * from stock where codarticulo='" & EscaparSQL(TablaTicket.Items(i).SubItems(4).Text) & "' and codalmacen='" & EscaparSQL(TablaTicket.Items(i).SubItems(5).Text) & "' AND isnull(GrupoTallas,'')='" & EscaparSQL(TablaTicket.Items(i).SubItems(6).Text) & "' AND isnull(Talla,'')='" & EscaparSQL(TablaTicket.Items(i).SubItems(7).Text) & "' AND isnull(CodEnvase,'')='" & EscaparSQL(TablaTicket.Items(i).SubItems(8).Text) & "'", RsLocales)
                    ' With no stock row yet, one is created with the negative sold quantity, e.g.
                    ' selling 3 of a new article stores -3.
                    If RsLocales.Tables(0).Rows.Count <= 0 Then
                        CantStock = -1 * TablaTicket.Items(i).Text
                        Call EjecutaSQL("insert into stock (codarticulo,codalmacen,cantidad,GrupoTallas,Talla,CodEnvase) values ('" & EscaparSQL(TablaTicket.Items(i).SubItems(4).Text) & "','" & EscaparSQL(TablaTicket.Items(i).SubItems(5).Text) & "','" & Str(CantStock) & "','" & EscaparSQL(TablaTicket.Items(i).SubItems(6).Text) & "','" & EscaparSQL(TablaTicket.Items(i).SubItems(7).Text) & "','" & EscaparSQL(TablaTicket.Items(i).SubItems(8).Text) & "')", True)
                    Else
                        ' Existing stock minus sold quantity, e.g. 10 in stock and 3 sold gives 7.
                        ' Str writes the number with a period as decimal separator whatever the
                        ' locale.
                        CantStock = RsLocales.Tables(0).Rows(0).Item("Cantidad") - TablaTicket.Items(i).Text
                        Call EjecutaSQL("update stock set cantidad='" & Str(CantStock) & "' where codarticulo='" & EscaparSQL(TablaTicket.Items(i).SubItems(4).Text) & "' and codalmacen='" & EscaparSQL(TablaTicket.Items(i).SubItems(5).Text) & "' and isnull(GrupoTallas,'')='" & EscaparSQL(TablaTicket.Items(i).SubItems(6).Text) & "' and isnull(Talla,'')='" & EscaparSQL(TablaTicket.Items(i).SubItems(7).Text) & "' and isnull(CodEnvase,'')='" & EscaparSQL(TablaTicket.Items(i).SubItems(8).Text) & "'", True)
                    End If
                Else
                    Dim Item As String
                    ' Each component's stock drops by line quantity times its portions, e.g. 2
                    ' sold of a composite with entry X$3 takes 6 from X. Empty entries, such as
                    ' one after a trailing "|", are skipped.
                    For Each Item In Lista
                        If Item <> "" Then
                            Articulo = Item.Split("$")(0)
                            Raciones = Item.Split("$")(1)
                            Call ConsultaSQL("select * from stock where codarticulo='" & EscaparSQL(Articulo) & "' and codalmacen='" & EscaparSQL(TablaTicket.Items(i).SubItems(5).Text) & "' AND isnull(GrupoTallas,'')='" & EscaparSQL(TablaTicket.Items(i).SubItems(6).Text) & "' AND isnull(Talla,'')='" & EscaparSQL(TablaTicket.Items(i).SubItems(7).Text) & "' AND isnull(CodEnvase,'')='" & EscaparSQL(TablaTicket.Items(i).SubItems(8).Text) & "'", RsLocales)
                            If RsLocales.Tables(0).Rows.Count <= 0 Then
                                CantStock = -1 * TablaTicket.Items(i).Text * Raciones
                                Call EjecutaSQL("insert into stock (codarticulo,codalmacen,cantidad,GrupoTallas,Talla,CodEnvase) values ('" & EscaparSQL(Articulo) & "','" & EscaparSQL(TablaTicket.Items(i).SubItems(5).Text) & "','" & Str(CantStock) & "','" & EscaparSQL(TablaTicket.Items(i).SubItems(6).Text) & "','" & EscaparSQL(TablaTicket.Items(i).SubItems(7).Text) & "','" & EscaparSQL(TablaTicket.Items(i).SubItems(8).Text) & "')", True)
                            Else
                                CantStock = RsLocales.Tables(0).Rows(0).Item("Cantidad") - (TablaTicket.Items(i).Text * Raciones)
                                Call EjecutaSQL("update stock set cantidad='" & Str(CantStock) & "' where codarticulo='" & EscaparSQL(Articulo) & "' and codalmacen='" & EscaparSQL(TablaTicket.Items(i).SubItems(5).Text) & "' and isnull(GrupoTallas,'')='" & EscaparSQL(TablaTicket.Items(i).SubItems(6).Text) & "' and isnull(Talla,'')='" & EscaparSQL(TablaTicket.Items(i).SubItems(7).Text) & "' and isnull(CodEnvase,'')='" & EscaparSQL(TablaTicket.Items(i).SubItems(8).Text) & "'", True)
                            End If
                        End If
                    Next
                End If
                ' Emptied before the next line's lookup so rows from this line cannot be read as
                ' the next line's stock.
                RsLocales.Clear()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Appends a line with columns 0 quantity, 1 concept, 2 unit price, 3 line total, 4 article
    ''' code, 5 warehouse, 6 size group, 7 size, 8 packaging and 9 kitchen flag. Then it saves the
    ''' whole ticket through GuardarTicket.
    ''' </summary>
    Public Sub AñadirLinTicket(ByVal Cantidad As String, ByVal Concepto As String, ByVal Precio As String, ByVal CodArticulo As String, ByVal CodAlmacen As String, ByVal GrupoTallas As String, ByVal Talla As String, ByVal CodEnvase As String)
        Dim ListItem As ListViewItem

        ' Caps a ticket at 98 lines; further lines are refused with a message and nothing is
        ' saved.
        If lstTicket.Items.Count = 98 Then
            MsgBox("NO SE PUEDEN AÑADIR MAS DE 98 CONCEPTOS EN UN TICKET" & vbNewLine & "REALIZA LA VENTA Y AÑADA EL RESTO DE CONCEPTOS EN OTRO TICKET", MsgBoxStyle.Exclamation)
            Exit Sub
        End If


        ' Non-numeric price or quantity become "0", so the CDbl conversions below cannot fail on
        ' them.
        If Not IsNumeric(Precio) Then Precio = "0"
        If Not IsNumeric(Cantidad) Then Cantidad = "0"

        ListItem = lstTicket.Items.Add(Cantidad) 'Cantidad
        ListItem.SubItems.Add(Concepto) 'Concepto
        ListItem.SubItems.Add(Format(CDbl(Precio), DecimVenta)) ' Precio unitario
        ' Line total is price times quantity, e.g. price 2 and quantity 3 give 6, formatted with
        ' DecimVenta.
        ListItem.SubItems.Add(Format((CDbl(Precio) * CDbl(Cantidad)), DecimVenta)) 'PVP

        If Len(CodArticulo) <> 6 Then
            If Len(CodArticulo) = 5 Then
                ' Five-character codes are stored with a leading space, giving six characters;
                ' RegularStock trims before checking the length.
                ListItem.SubItems.Add(" " & CodArticulo)
                ListItem.SubItems.Add(CodAlmacen)
                ListItem.SubItems.Add(GrupoTallas)
                ListItem.SubItems.Add(Talla)
                ListItem.SubItems.Add(CodEnvase)
                ' Every new line starts as "No"; btnQuitar_Click stores "Si" in this column as
                ' EnCocina = 1.
                ListItem.SubItems.Add("No")
            Else
                ' Codes of any other length get blank stock columns, so the line never touches
                ' stock.
                ListItem.SubItems.Add("")
                ListItem.SubItems.Add("")
                ListItem.SubItems.Add("")
                ListItem.SubItems.Add("")
                ListItem.SubItems.Add("")
                ListItem.SubItems.Add("No")
            End If
        Else
            ListItem.SubItems.Add(CodArticulo)
            ListItem.SubItems.Add(CodAlmacen)
            ListItem.SubItems.Add(GrupoTallas)
            ListItem.SubItems.Add(Talla)
            ListItem.SubItems.Add(CodEnvase)
            ListItem.SubItems.Add("No")
        End If

        ListItem.EnsureVisible()
        ListItem = Nothing
        Call GuardarTicket()
    End Sub

    Public Sub Calcular()
        Dim i As Integer
        Dim ImporteTotal As Double

        For i = 0 To lstTicket.Items.Count - 1
            ' Lines whose BackColor matches &HFFFFC0C0 add 0; they are the same lines saved with
            ' Cobrar = 0.
            ImporteTotal = ImporteTotal + CDbl(IIf(lstTicket.Items(i).BackColor.Name = System.Drawing.Color.FromArgb(&HFFFFC0C0).Name, "0", lstTicket.Items(i).SubItems(3).Text))
        Next

        ' The first 23 characters of the caption are kept as its label and the total is appended
        ' with two decimals.
        Me.btnVenta.Text = Mid(Me.btnVenta.Text, 1, 23) & Format(ImporteTotal, "0.00")
    End Sub

    Private Sub btnCanVenta_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCanVenta.Click
        ' Cancelling empties the ticket and saves that empty state before resetting the shown
        ' total.
        lstTicket.Items.Clear()
        GuardarTicket()
        btnVenta.Text = Mid(btnVenta.Text, 1, 23) & "00,00"
    End Sub

    Private Sub btnQuitar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnQuitar.Click
        Dim j As Integer
        Dim Pos As Integer = lstTicket.Items.Count - 1


        If lstTicket.Items.Count = 0 Then Exit Sub

        ' Removes every selected line, or only the last line when none is selected.
        If lstTicket.SelectedItems.Count > 0 Then
            While lstTicket.SelectedItems.Count > 0
                lstTicket.Items.Remove(lstTicket.SelectedItems.Item(0))
            End While
        Else
            lstTicket.Items.Remove(lstTicket.Items(lstTicket.Items.Count - 1))
        End If



        Dim RsL As New DataSet
        Dim Instruccion As SqlClient.SqlCommand = Conexion.CreateCommand
        Dim Cadena As String
        ' The connection must be open before BeginTransaction; the Finally block closes it again
        ' on every path.
        Call Conexion.Open()
        Dim MiTransaccion As SqlTransaction = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
        Instruccion.Connection = Conexion
        Instruccion.Transaction = MiTransaccion
        Try
            ' The ticket number is the label text from character 11 on. The old lines and header
            ' are deleted so they can be written again from the list.
            Cadena = "Delete FROM TicketsActual WHERE NTicket='" & EscaparSQL(Mid(lbNTicket.Text, 11)) & "'"
            Instruccion.CommandText = Cadena
            Instruccion.ExecuteNonQuery()

            Cadena = "Delete FROM CabTicketActual WHERE NTicket='" & EscaparSQL(Mid(lbNTicket.Text, 11)) & "'"
            Instruccion.CommandText = Cadena
            Instruccion.ExecuteNonQuery()


            ' The header is written with zero totals and payments. The vendor comes from
            ' characters 18-19 of btnVendedor, the table code from characters 15-17 of btnMesa and
            ' the table name from character 21 on.
            Cadena = "INSERT INTO CabTicketActual(NTicket,Total,Cambio,Entrega,Pago,Tarjeta,Fecha_Hora,Cliente,Detallado,Vendedor,CodMesa,NomMesa)" & _
                     " VALUES('" & EscaparSQL(Mid(lbNTicket.Text, 11)) & "','" & Str(Val2("0")) & "','" & Str(Val2("0")) & _
                     "','" & Str(Val2("0")) & "','0','0','" & Format(Now, "dd/MM/yy HH:mm") & "','','0','" & EscaparSQL(Mid(btnVendedor.Text, 18, 2)) & _
                     "','" & EscaparSQL(Mid(btnMesa.Text, 15, 3)) & "','" & EscaparSQL(Mid(btnMesa.Text, 21)) & "')"
            Instruccion.CommandText = Cadena
            Instruccion.ExecuteNonQuery()
            ' Lines are renumbered from their current list position j, so the indices close up
            ' after a removal.
            For j = 0 To lstTicket.Items.Count - 1
                Cadena = "INSERT INTO TicketsActual(NTicket,Indice,Cantidad,Concepto,PVP,CodArticulo,CodAlmacen,GrupoTallas,Talla,CodEnvase,Cobrar,EnCocina)" & _
                        " VALUES('" & EscaparSQL(Mid(lbNTicket.Text, 11)) & "','" & RellenaCar(j, 2, "0") & "','" & Str(CDbl(IIf(IsNumeric(lstTicket.Items(j).Text), lstTicket.Items(j).Text, "0"))) & _
                        "','" & EscaparSQL(lstTicket.Items(j).SubItems(1).Text) & "','" & Str(CDbl(IIf(IsNumeric(lstTicket.Items(j).SubItems(2).Text), lstTicket.Items(j).SubItems(2).Text, "0"))) & _
                        "','" & EscaparSQL(lstTicket.Items(j).SubItems(4).Text) & "','" & EscaparSQL(lstTicket.Items(j).SubItems(5).Text) & _
                        "','" & EscaparSQL(lstTicket.Items(j).SubItems(6).Text) & "','" & EscaparSQL(lstTicket.Items(j).SubItems(7).Text) & "','" & EscaparSQL(lstTicket.Items(j).SubItems(8).Text) & "','" & IIf(lstTicket.Items(j).BackColor.Name = System.Drawing.Color.FromArgb(&HFFFFC0C0).Name, "0", "1") & "','" & IIf(lstTicket.Items(j).SubItems(9).Text = "Si", "1", "0") & "')"
                Instruccion.CommandText = Cadena
                Instruccion.ExecuteNonQuery()
            Next
            ' Commits only after every delete and insert has succeeded.
            MiTransaccion.Commit()

        Catch ex As Exception
            Try
                ' On any failure all deletes and inserts are rolled back. A rollback error is only
                ' reported while the transaction still has a connection.
                MiTransaccion.Rollback("Transaccion")
            Catch exep As SqlException
                If MiTransaccion.Connection IsNot Nothing Then
                    MsgBox("Hubo el siguiente error deshaciendo los cambios: " + exep.Message,
                            MsgBoxStyle.Critical)
                End If
            End Try
            MsgBox("Ha ocurrido el siguiente error guardando el ticket temporal en la base de datos: " + ex.Message + vbNewLine + "No se ha podido guardar el ticket temporal", MsgBoxStyle.Critical)
        Finally
            Call Conexion.Close()
        End Try

        ' Runs whether or not the save succeeded, so the shown total always matches the list on
        ' screen.
        Call Calcular()
    End Sub


End Class
