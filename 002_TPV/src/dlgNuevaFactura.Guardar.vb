' Validates and saves an invoice. The number, date order, client, lines, totals and payment
' instalments are checked against the form and against the Facturas tables in the current database
' and in the one named by DataBaseTPV2. Once every check passes, one SQL transaction writes the
' header, detail lines, delivery-note links and instalments; an edited invoice is deleted and
' inserted again under the current number. After the commit, stock is updated line by line outside
' the transaction, the form is locked and the user is offered printing of the invoice and its
' receipts.
Option Strict Off

Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices

Partial Public Class dlgNuevaFactura
    Inherits System.Windows.Forms.Form

#Region "Guardar documento"


    ''' <summary>
    ''' Returns early, after a message and usually after moving focus, at the first failed check.
    ''' Every check runs before the connection is opened, so nothing is written unless all of them
    ''' pass. In edit mode (ModFactura), txtNumero.Tag must hold the code the invoice was last
    ''' stored under, because the delete and relink statements below target that code.
    ''' </summary>
    Private Sub Guardar()
        Dim ds As New DataSet
        Dim x As Integer
        Dim CR As DataGridViewRow


        ' In the demo build, the query counts distinct codes across both databases, since UNION
        ' removes duplicates. Saving stops once ten or more invoices exist.
        If VersionDemostrativa Then
            ConsultaSQL("SELECT Codigo FROM Facturas UNION SELECT " & DataBaseTPV2 & "..Facturas.Codigo FROM " & DataBaseTPV2 & "..Facturas", ds)
            If ds.Tables(0).Rows.Count >= 10 Then
                MsgBox("No se pueden crear mas de 10 facturas en la version demostrativa." & vbCrLf & _
                       "Adquiera la versión completa para disfrutar de este producto", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If
        'creamos el numero de factura correctamente
        NFactura = cmbSerie.Text & txtNumero.Text

        'comprobamos que el numerador no esté duplicado
        ds = New DataSet
        ' The number is taken again when it already exists in either database. The one exception
        ' is an edit that keeps the invoice's original code. After NumeroFactura assigns a new
        ' number, NFactura is rebuilt from the series and the new number.
        ConsultaSQL("SELECT Codigo FROM Facturas  WHERE Codigo='" & EscaparSQL(NFactura) & "' UNION SELECT " & DataBaseTPV2 & "..Facturas.Codigo FROM " & DataBaseTPV2 & "..Facturas  WHERE " & DataBaseTPV2 & "..Facturas.Codigo='" & EscaparSQL(NFactura) & "'", ds)
        If ds.Tables(0).Rows.Count > 0 And Not (ModFactura And NFactura = CStr(txtNumero.Tag)) Then
            NumeroFactura()
            NFactura = cmbSerie.Text & txtNumero.Text
        End If

        ' The number part must be exactly nine characters long and a series must be selected. The
        ' check runs after any renumbering above, so it also covers the number NumeroFactura
        ' produced.
        If Not (Len(txtNumero.Text) = 9) Or cmbSerie.SelectedIndex < 0 Then
            MsgBox("El Nº de factura no está cumplimentado correctamente, La serie de facturación o el número no son correctos", MsgBoxStyle.Information)
            SetFocus2(txtNumero)
            Exit Sub
        End If
        ' When reusing a gap in the numbering, the date must fall between FechaMin and FechaMax.
        ' Both limits are inclusive because only the date parts are compared.
        If UtilizaHueco Then
            If FechaMin.Date > dpFecha.Value.Date Or dpFecha.Value.Date > FechaMax.Date Then
                MsgBox("La fecha de esta factura debe estar entre el " & Format(FechaMin, "dd/MM/yy") & " y el " & Format(FechaMax, "dd/MM/yy") & vbCrLf & _
                "al estar utilizando un Nº de Factura correspondiente a un hueco." & vbCrLf & _
                "No se ha podido guardar la factura", MsgBoxStyle.Information)
                SetFocus2(dpFecha)
                Exit Sub
            End If
        Else
            ' Nomino values come from the current database and Pomino values from DataBaseTPV2.
            ' Min is the earliest date among later invoices in the same numbering sequence, and
            ' Max is the latest date among earlier ones.
            Dim NominoFechaMin As Date
            Dim NominoFechaMax As Date
            Dim PominoFechamin As Date
            Dim PominofechaMax As Date
            'comprobamos que la fecha sea cronologicamente correcta
            If ModFactura Then
                'si llevamos un numerador diferente, por ejemplo facturas de compras y ventas, hay que tenerlo en cuenta

                ConsultaSQL("SELECT MIN(Fecha) FROM Facturas WHERE LEFT(Codigo,5)='" & EscaparSQL(Mid(NFactura, 1, 5)) & "' AND RIGHT(Codigo,5) > '" & EscaparSQL(Mid(NFactura, 6)) & "'", ds)
                ' An aggregate with no GROUP BY returns one row even when nothing matches. Its
                ' NULL becomes the 01/01/00 marker through the ExtraeCampo default. Sequences
                ' match on the first five characters of the code, and order is decided by
                ' comparing the last five characters as text.
                If ds.Tables(0).Rows.Count > 0 Then
                    For Each fila As DataRow In ds.Tables(0).Rows
                        NominoFechaMin = ExtraeCampo(fila(0), "01/01/00", "dd/MM/yy")
                    Next
                End If
                ' The same lookup of the earliest later invoice, run against the DataBaseTPV2
                ' tables.
                ConsultaSQL("SELECT MIN(" & DataBaseTPV2 & "..Facturas.Fecha) FROM " & DataBaseTPV2 & "..Facturas WHERE LEFT(" & DataBaseTPV2 & "..Facturas.Codigo,5)='" & EscaparSQL(Mid(NFactura, 1, 5)) & "' AND RIGHT(" & DataBaseTPV2 & "..Facturas.Codigo,5) > '" & EscaparSQL(Mid(NFactura, 6)) & "'", ds)
                If ds.Tables(0).Rows.Count > 0 Then
                    For Each fila As DataRow In ds.Tables(0).Rows
                        PominoFechamin = ExtraeCampo(fila(0), "01/01/00", "dd/MM/yy")
                    Next
                End If
                ' Latest date among invoices of the same sequence whose trailing code characters
                ' sort before this invoice's.
                ConsultaSQL("SELECT MAX(Fecha) FROM Facturas WHERE LEFT(Codigo,5)='" & EscaparSQL(Mid(NFactura, 1, 5)) & "' AND RIGHT(Codigo,5) < '" & EscaparSQL(Mid(NFactura, 6)) & "'", ds)
                If ds.Tables(0).Rows.Count > 0 Then
                    For Each fila As DataRow In ds.Tables(0).Rows
                        NominoFechaMax = ExtraeCampo(fila(0), "01/01/00", "dd/MM/yy")
                    Next
                End If
                ' The same lookup of the latest earlier invoice, run against the DataBaseTPV2
                ' tables.
                ConsultaSQL("SELECT MAX(" & DataBaseTPV2 & "..Facturas.Fecha) FROM " & DataBaseTPV2 & "..Facturas WHERE LEFT(" & DataBaseTPV2 & "..Facturas.Codigo,5)='" & EscaparSQL(Mid(NFactura, 1, 5)) & "' AND RIGHT(" & DataBaseTPV2 & "..Facturas.Codigo,5) < '" & EscaparSQL(Mid(NFactura, 6)) & "'", ds)
                If ds.Tables(0).Rows.Count > 0 Then
                    For Each fila As DataRow In ds.Tables(0).Rows
                        PominofechaMax = ExtraeCampo(fila(0), "01/01/00", "dd/MM/yy")
                    Next
                End If

                ' 01/01/00 stands for "no neighbouring invoice". The second database's earliest
                ' date replaces the first when it is a real date and earlier, or when the first
                ' database had none. The MAX merge below needs no such guard, because any real
                ' date after 01/01/00 beats the marker.
                If PominoFechamin <> "01/01/00" And (PominoFechamin < NominoFechaMin Or NominoFechaMin = "01/01/00") Then NominoFechaMin = PominoFechamin
                ' The later of the two databases' latest earlier dates is kept.
                If PominofechaMax > NominoFechaMax Then NominoFechaMax = PominofechaMax
                ' Only earlier invoices exist, so the date may not be before the latest of them.
                ' For example, if the latest earlier invoice is dated 05/03, a date of 04/03 is
                ' rejected.
                If NominoFechaMin = "01/01/00" And NominoFechaMax <> "01/01/00" Then
                    If NominoFechaMax > dpFecha.Value Then
                        MsgBox("La fecha de la factura debe ser mayor o igual a la de la última factura con fecha " & Format(NominoFechaMax, "dd/MM/yy") & vbCrLf & _
                        "No se ha podido guardar la factura", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                ElseIf NominoFechaMin = "01/01/00" Then
                    If NominoFechaMax <> "01/01/00" Then
                        If NominoFechaMax > dpFecha.Value Then
                            MsgBox("La fecha de la factura debe ser mayor o igual a la de la última factura con fecha " & Format(NominoFechaMax, "dd/MM/yy") & vbCrLf & _
                            "No se ha podido guardar la factura", MsgBoxStyle.Information)
                            Exit Sub
                        End If
                    End If
                ElseIf NominoFechaMax = "01/01/00" Then
                    ' Only later invoices exist, so the date may not be after the earliest of
                    ' them. Only the date part of the picker is compared here.
                    If NominoFechaMin < dpFecha.Value.Date Then
                        MsgBox("La fecha de la factura debe ser menor o igual a la factura posterior con fecha " & Format(NominoFechaMin, "dd/MM/yy") & vbCrLf & _
                        "No se ha podido guardar la factura", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                Else
                    ' The invoice sits between neighbours. With an earlier one dated 05/03 and a
                    ' later one dated 10/03, 07/03 passes, while 12/03 fails because 10/03 <
                    ' 12/03.
                    If NominoFechaMin < dpFecha.Value.Date Or NominoFechaMax > dpFecha.Value Then
                        MsgBox("La fecha de la factura debe estar entre la fecha " & Format(NominoFechaMax, "dd/MM/yy") & " y la fecha " & Format(NominoFechaMin, "dd/MM/yy") & vbCrLf & _
                        "No se ha podido guardar la factura", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                End If
            Else
                ' A new invoice must not predate any invoice in its sequence. When the sequence is
                ' empty, the default is 1 January of the two-digit year taken from characters 2
                ' and 3 of the code. For a code starting "F25", that default is "01/01/25".
                ConsultaSQL("SELECT MAX(Fecha) FROM Facturas WHERE LEFT(Codigo,5)='" & EscaparSQL(Mid(NFactura, 1, 5)) & "'", ds)
                If ds.Tables(0).Rows.Count > 0 Then
                    For Each fila As DataRow In ds.Tables(0).Rows
                        NominoFechaMin = ExtraeCampo(fila(0), "01/01/" & Mid(NFactura, 2, 2), "dd/MM/yy")
                    Next
                End If
                ' Holds the latest date in the DataBaseTPV2 sequence, despite its Max name. The
                ' check below then takes the greater of the two databases' values.
                ConsultaSQL("SELECT MAX(" & DataBaseTPV2 & "..Facturas.Fecha) FROM " & DataBaseTPV2 & "..Facturas WHERE LEFT(" & DataBaseTPV2 & "..Facturas.Codigo,5)='" & EscaparSQL(Mid(NFactura, 1, 5)) & "'", ds)
                If ds.Tables(0).Rows.Count > 0 Then
                    For Each fila As DataRow In ds.Tables(0).Rows
                        NominoFechaMax = ExtraeCampo(fila(0), "01/01/" & Mid(NFactura, 2, 2), "dd/MM/yy")
                    Next
                End If
                ' If either database has a later invoice in the sequence, saving stops. The
                ' message shows the later of the two dates.
                If NominoFechaMin > dpFecha.Value Or NominoFechaMax > dpFecha.Value Then
                    MsgBox("La fecha de la factura debe ser mayor o igual a la de la última factura con fecha " & Format(IIf(NominoFechaMax > NominoFechaMin, NominoFechaMax, NominoFechaMin), "dd/MM/yy") & vbCrLf & _
                    "No se ha podido guardar la factura", MsgBoxStyle.Information)
                    SetFocus2(dpFecha)
                    Exit Sub
                End If
            End If

        End If

        '#######################################################################3#
        'ahora comprobamos que exista el Nº de cliente
        If Not (Len(txtNCliente.Text) = 5) OrElse Not IsNumeric(txtNCliente.Text) OrElse CLng(txtNCliente.Text & "0") <= 0 Then
            MsgBox("El campo Nº Cliente no está cumplimentado correctamente, el formato es de 5 cifras", MsgBoxStyle.Information)
            SetFocus2(txtNCliente)
            Exit Sub
        End If
        ds = New DataSet
        ' The client must exist in Clientes; a well-formed number alone is not enough.
        ConsultaSQL("SELECT NCliente FROM CLientes  WHERE NCliente='" & EscaparSQL(txtNCliente.Text) & "'", ds)
        If ds.Tables(0).Rows.Count <= 0 Then
            MsgBox("No existe el Nº de cliente introducido en la base de datos, modifíquelo y vuelva a guardar", MsgBoxStyle.Information)
            SetFocus2(txtNCliente)
            Exit Sub
        End If
        ' A missing CIF/NIF only triggers a warning. The user may choose to continue.
        If lblCIF.Text = "" Then
            If MsgBox("No existe el CIF/NIF del cliente seleccionado. No se debe crear una factura con un cliente sin CIF/NIF." & vbCrLf & "¿Está seguro de continuar?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                SetFocus2(txtNCliente)
                Exit Sub
            End If
        End If

        'comprobamos que existan líneas de factura
        If Tabla.Items.Count <= 0 Then
            ' The ListView Tabla holds the invoice lines, and each item becomes one
            ' DetalleFacturas row below.
            MsgBox("No ha introducido ningún concepto en la factura, debe haber al menos un concepto para poder guardar la factura", MsgBoxStyle.Information)
            SetFocus2(btnAñadir)
            Exit Sub
        End If

        ' The totals labels must parse as numbers, and both the VAT type and the withholding type
        ' must be selected, before their values are written.
        If Not IsNumeric(lblBaseImponible.Text) Or cmbTipoIVA.SelectedIndex = -1 Or cmbTipoRetension.SelectedIndex = -1 Or Not IsNumeric(lblCuota.Text) Or Not IsNumeric(lblTotalFactura.Text) Then
            MsgBox("los valores de la factura son erroneos compruébelos y vuelva a guardar", MsgBoxStyle.Information)
            SetFocus2(cmbTipoIVA)
            Exit Sub
        End If

        ' EndEdit commits any cell still being edited. Without it, that cell's value and ErrorText
        ' would not be seen by the checks below.
        dgVencimientos2.EndEdit()
        'comprobamos si existen errores en los vencimientos
        If dgVencimientos2.Rows.Count <= 0 Then
            MsgBox("No existen vencimientos, no se puede guardar la factura", MsgBoxStyle.Information)
            SetFocus2(dgVencimientos2)
            Exit Sub
        End If
        ' Rows flagged with ErrorText by the grid's own validation block saving. The uncommitted
        ' new row is skipped.
        For Each CR In dgVencimientos2.Rows
            If Not CR.IsNewRow Then
                If CR.ErrorText <> "" Then
                    MsgBox("Atención: Algún vencimiento no está indicado correctamente." & vbCrLf & "Revise los vencimientos marcados", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            End If
        Next

        ' Instalment numbers must run 1, 2, 3… in grid order. With rows numbered 1, 2 and 4, the
        ' third row fails because 4 ≠ 2 + 1.
        x = 0
        For Each CR In dgVencimientos2.Rows
            If Not ExtraeCampo(CR.Cells(cVencimNumero.Name).Value, -1, "dd/MM/yy") = x + 1 Then
                MsgBox("Los Vencimientos son incorrectos, no se puede guardar la factura", MsgBoxStyle.Information)
                SetFocus2(cmbTipoIVA)
                Exit Sub
            End If
            x = CInt(ExtraeCampo(CR.Cells(cVencimNumero.Name).Value, -1, "dd/MM/yy"))
        Next
        ' TotalVencimientos refreshes lblTotalVencim first, so the comparison uses the current
        ' grid. A mismatch with the invoice total only needs the user's confirmation.
        TotalVencimientos()
        If CDbl(TextoNumerico(lblTotalVencim.Text, "0", -1)) <> CDbl(TextoNumerico(lblTotalFactura.Text, "0", -1)) Then
            If MsgBox("El total de la suma de vencimientos es distinta del total de la factura, ¿Está seguro de guardar la factura a pesar del descuadre?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                SetFocus2(cmbTipoIVA)
                Exit Sub
            End If
        End If

        'comprobamos que el numerador no esté duplicado
        ds = New DataSet
        ' The number is checked again just before writing, because another user may have saved the
        ' same code while this form was being filled in.
        ConsultaSQL("SELECT Codigo FROM Facturas  WHERE Codigo='" & EscaparSQL(NFactura) & "' UNION SELECT " & DataBaseTPV2 & "..Facturas.Codigo FROM " & DataBaseTPV2 & "..Facturas  WHERE " & DataBaseTPV2 & "..Facturas.Codigo='" & EscaparSQL(NFactura) & "'", ds)

        ' Saving goes ahead when the code is free or when editing. An edit may find its own code
        ' here because the old rows are deleted inside the transaction.
        If ds.Tables(0).Rows.Count <= 0 Or ModFactura Then
            ds.Clear()
            'si estemos modificando una factura o estamos duplicando una factura, si el stock se
            'ha visto modificado a la hora de guardar y modificar, hay que anular dichos efectos
            'nos disponemos a insertar los datos generales de la factura en la base de datos
            If ModFactura And ModificarStock Then AñadirStock(txtNumero.Tag)
            Dim cmd As SqlCommand = Conexion.CreateCommand
            Dim Trans As SqlTransaction
            Dim Confirmada As Boolean = False
            Dim Cadena As String
            Conexion.Open()
            ' Every write from here to Commit uses this one command bound to the transaction. Any
            ' exception before the commit therefore undoes all of them together.
            Trans = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
            cmd.Connection = Conexion
            cmd.Transaction = Trans
            Try
                ' When this invoice rectifies another, the rectified invoice's FacRectificativa is
                ' pointed at this code. On an edit, links to the old code are cleared first so
                ' only the current link remains.
                If txtFacturaRec.Text <> "" Then
                    If ModFactura Then
                        Cadena = "UPDATE Facturas SET FacRectificativa='' WHERE FacRectificativa='" & EscaparSQL(txtNumero.Tag) & "'"
                        cmd.CommandText = Cadena
                        cmd.ExecuteNonQuery()
                    End If
                    Cadena = "UPDATE Facturas SET FacRectificativa='" & EscaparSQL(NFactura) & "' WHERE Codigo='" & EscaparSQL(txtFacturaRec.Text) & "'"
                    cmd.CommandText = Cadena
                    cmd.ExecuteNonQuery()


                End If

                If ModFactura Then
                    ' An edit is saved as delete plus insert, which lets the invoice move to a new
                    ' code. The detail lines for the old code go as well, so none are left behind.
                    Cadena = "DELETE FROM Facturas WHERE Codigo='" & EscaparSQL(txtNumero.Tag) & "'"
                    cmd.CommandText = Cadena
                    cmd.ExecuteNonQuery()

                    Cadena = "DELETE FROM DetalleFacturas WHERE Codigo='" & EscaparSQL(txtNumero.Tag) & "'"
                    cmd.CommandText = Cadena
                    cmd.ExecuteNonQuery()

                End If
                'insertamos los datos generales de la factura
                Cadena = "INSERT INTO Facturas (Codigo,Cliente,Fecha,FPago,Forma_Pago,Entidad,Oficina,DC,Cuenta," & _
                                                "Cobrada,Observaciones,FacRectificada,BaseImponible,IVA," & _
                                                "Recargo,CuotaIVA,TipoRetension,CuotaRetension,Total,Descuento,ConDescuento) VALUES ('" & EscaparSQL(NFactura) & "','" & _
                                                  EscaparSQL(txtNCliente.Text) & "','" & Format(dpFecha.Value, "dd/MM/yy") & "','" & _
                                                  cmbFPago.SelectedIndex & "','" & _
                                                  EscaparSQL(lblFPago.Text) & "','" & _
                                                  EscaparSQL(txtEntidad.Text) & "','" & _
                                                  EscaparSQL(txtOficina.Text) & "','" & _
                                                  EscaparSQL(txtDC.Text) & "','" & _
                                                  EscaparSQL(txtCuenta.Text) & "','" & _
                                                  "No" & "','" & _
                                                  EscaparSQL(txtObservaciones.Text) & "','" & _
                                                  EscaparSQL(txtFacturaRec.Text) & "','" & _
                                                  Str(CDbl(TextoNumerico(lblBaseImponible.Text, "0", -1))) & "','" & _
                                                  Str(ValorIVA) & "','" & _
                                                  Str(ValorRecargo) & "','" & _
                                                  Str(CDbl(TextoNumerico(lblCuota.Text, "0", -1))) & "','" & _
                                                  Str(ValorRetension) & "','" & _
                                                  Str(CDbl(TextoNumerico(lblCuotaRetension.Text, "0", -1))) & "','" & _
                                                  Str(CDbl(TextoNumerico(lblTotalFactura.Text, "0", -1))) & "','" & _
                                                  Str(CDbl(TextoNumerico(txtDescuento.Text, "0", -1))) & "','" & _
                                                  IIf(ckDescuento.Checked, "1", "0") & "')"
                cmd.CommandText = Cadena
                cmd.ExecuteNonQuery()
                'Insertamos los datos en la tabla de detalle de factura
                Dim Columna As ListViewItem
                ' Indice numbers the detail lines from 1 in list order. The columns map as
                ' follows: Text is CodigoRef, SubItems 1 Cantidad, 2 Concepto, 3 Talla, 4 Precio,
                ' 5 Descuento, 6 Importe, 7 CodArticulo, 8 GrupoTallas, 9 CodAlmacen and 10
                ' CodEnvase.
                x = 1
                For Each Columna In Tabla.Items
                    Cadena = "INSERT INTO DetalleFacturas (Codigo,Indice,CodigoRef,Cantidad,Concepto,Precio,Descuento,Importe,CodArticulo,CodAlmacen,GrupoTallas,Talla,CodEnvase) VALUES ('" & _
                              EscaparSQL(NFactura) & "','" & CStr(x) & "','" & _
                              EscaparSQL(Columna.Text) & "','" & _
                              Str(CDbl(TextoNumerico(Columna.SubItems(1).Text, "0", -1))) & "','" & _
                              EscaparSQL(Columna.SubItems(2).Text) & "','" & _
                              Str(CDbl(TextoNumerico(Columna.SubItems(4).Text, "0", -1))) & "','" & _
                              Str(CDbl(TextoNumerico(Columna.SubItems(5).Text, "0", -1))) & "','" & _
                              Str(CDbl(TextoNumerico(Columna.SubItems(6).Text, "0", -1))) & "','" & _
                              EscaparSQL(Columna.SubItems(7).Text) & "','" & _
                              EscaparSQL(Columna.SubItems(9).Text) & "','" & _
                              EscaparSQL(Columna.SubItems(8).Text) & "','" & _
                              EscaparSQL(Columna.SubItems(3).Text) & "','" & _
                              EscaparSQL(Columna.SubItems(10).Text) & "')"
                    cmd.CommandText = Cadena
                    cmd.ExecuteNonQuery()
                    x += 1
                Next

                'marcamos como facturados los albaranes incluidos

                Dim dtrender As DataGridViewRow

                ' Only entries of exactly eight characters in AlbaranesIn are treated as
                ' delivery-note codes. Those notes are marked as invoiced and linked to this code;
                ' any other entry is skipped.
                For y As Integer = 0 To AlbaranesIn.GetLongLength(0) - 1


                    If Len(AlbaranesIn(y)) = 8 Then
                        Cadena = "UPDATE AlbaranesS SET Facturado='Si',Factura='" & EscaparSQL(NFactura) & "' WHERE Codigo='" & EscaparSQL(AlbaranesIn(y)) & "'"
                        cmd.CommandText = Cadena
                        cmd.ExecuteNonQuery()
                    End If
                Next

                'vaciamos la tabla de vencimientos
                If ModFactura Then
                    ' The old code's instalments are removed before the grid rows are inserted
                    ' under NFactura. Without this, an edit would duplicate them.
                    Cadena = "DELETE FROM Vencimientos WHERE NFactura='" & EscaparSQL(txtNumero.Tag) & "'"
                    cmd.CommandText = Cadena
                    cmd.ExecuteNonQuery()
                End If
                ' Each grid row becomes one Vencimientos row, with its number as Indice, and
                ' starts uncollected. Missing values fall back to 0, "01/01/00" and "0".
                For Each dtrender In dgVencimientos2.Rows
                    Cadena = "INSERT INTO Vencimientos (NFactura,Indice,Fecha,FPago,CPago,Total,Cobrado) VALUES ('" & _
                             EscaparSQL(NFactura) & "','" & _
                             EscaparSQL(ExtraeCampo(dtrender.Cells(cVencimNumero.Name).Value, 0, "dd/MM/yy")) & "','" & _
                             EscaparSQL(ExtraeCampo(dtrender.Cells(cVencimFecha.Name).Value, "01/01/00", "dd/MM/yy")) & "','" & _
                             cmbFPago.SelectedIndex & "','" & _
                             EscaparSQL(lblFPago.Text) & "','" & _
                             Str(CDbl(TextoNumerico((ExtraeCampo(dtrender.Cells(cVencimTotal.Name).Value, "0", "dd/MM/yy")), "0", -1))) & "','" & _
                                   "0" & "')"
                    cmd.CommandText = Cadena
                    cmd.ExecuteNonQuery()
                    ' For cash payment, the user is asked once per instalment. A yes marks that
                    ' instalment as collected, with the current date and time converted to text.
                    If cmbFPago.Text = "Contado" Then
                        'pago al contado: se pregunta si se marca el vencimiento como cobrado con la fecha de hoy
                        If MsgBox("Desea marcar la factura como cobrada?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            cmd.CommandText = "Update vencimientos set cobrado='1', fechaCobro='" & Date.Now & "' where nfactura='" & EscaparSQL(NFactura) & "' and indice='" & EscaparSQL(ExtraeCampo(dtrender.Cells(cVencimNumero.Name).Value, 0, "dd/MM/yy")) & "'"
                            cmd.ExecuteNonQuery()
                        End If
                    End If

                Next
                ' Confirmada records that the data is committed. The handler below then reports
                ' later errors instead of attempting a rollback.
                Trans.Commit()
                Confirmada = True

                Conexion.Close()
                Dim ds2 As New DataSet
                ' Stock is updated only when ModificarStock is on. This runs after the connection
                ' is closed, through ConsultaSQL and EjecutaSQL, outside the committed
                ' transaction.
                If ModificarStock Then

                    'Si se ha activado la opción de decrementar el stock, se van a actualizar los datos en las tablas de stock y de estado de artículos
                    Dim Compuesto As Boolean
                    Dim CompuestoLst() As String
                    Dim Cantidad As Double

                    'Strings para separar los distintos artículos en caso de ser un compuesto
                    Dim ArticuloIndividual As String
                    Dim stArticulo As String
                    Dim CantArticulo As String
                    For Each Fila As ListViewItem In Tabla.Items

                        'primero comprobamos si el artículo es compuesto
                        If Len(Trim(Fila.SubItems(7).Text)) = 6 Then
                            Compuesto = False
                            ConsultaSQL("Select * from articulos where codarticulo='" & EscaparSQL(Fila.SubItems(7).Text) & "'", ds2)
                            If ds2.Tables(0).Rows.Count > 0 Then
                                ' LstCompuesto holds entries separated by "|", each an article
                                ' code and a per-unit quantity separated by "$".
                                Compuesto = ExtraeCampo(ds2.Tables(0).Rows(0).Item("Compuesto"), False, "dd/MM/yy")
                                CompuestoLst = ExtraeCampo(ds2.Tables(0).Rows(0).Item("LstCompuesto"), "", "dd/MM/yy").split("|")
                            End If
                            If Not Compuesto Then
                                'a efectos de stock y estado de existencias, el no ser compuesto es sencillo
                                ConsultaSQL("select * from stock where codarticulo='" & EscaparSQL(Fila.SubItems(7).Text) & "' and codalmacen='" & EscaparSQL(Fila.SubItems(9).Text) & "' and IsNull(GrupoTallas,'')='" & EscaparSQL(Fila.SubItems(8).Text) & "' and IsNull(Talla,'')='" & EscaparSQL(Fila.SubItems(3).Text) & "' and IsNull(CodEnvase,'')='" & EscaparSQL(Fila.SubItems(10).Text) & "'", ds)
                                ' Stock is keyed by article, warehouse, size group, size and
                                ' container, with NULLs treated as empty. When no row matches, one
                                ' is created holding the negative quantity: selling 3 gives -3.
                                If ds.Tables(0).Rows.Count = 0 Then
                                    Cantidad = -1 * CDbl(IIf(IsNumeric(Fila.SubItems(1).Text), Fila.SubItems(1).Text, 0))
                                    EjecutaSQL("insert into stock (codarticulo,codalmacen,cantidad,GrupoTallas,Talla,CodEnvase) values ('" & EscaparSQL(Fila.SubItems(7).Text) & "','" & EscaparSQL(Fila.SubItems(9).Text) & "','" & Str(Cantidad) & "','" & EscaparSQL(Fila.SubItems(8).Text) & "','" & EscaparSQL(Fila.SubItems(3).Text) & "','" & EscaparSQL(Fila.SubItems(10).Text) & "')", True)
                                Else
                                    ' An existing row is reduced by the line quantity: 10 in stock
                                    ' minus 3 sold leaves 7. A non-numeric quantity counts as 0.
                                    Cantidad = ds.Tables(0).Rows(0).Item("Cantidad") - CDbl(IIf(IsNumeric(Fila.SubItems(1).Text), Fila.SubItems(1).Text, 0))
                                    EjecutaSQL("update stock set cantidad='" & Str(Cantidad) & "' where codarticulo='" & EscaparSQL(Fila.SubItems(7).Text) & "' and codalmacen='" & EscaparSQL(Fila.SubItems(9).Text) & "' and IsNull(GrupoTallas,'')='" & EscaparSQL(Fila.SubItems(8).Text) & "' and IsNull(Talla,'')='" & EscaparSQL(Fila.SubItems(3).Text) & "' and IsNull(CodEnvase,'')='" & EscaparSQL(Fila.SubItems(10).Text) & "'", True)
                                End If

                            Else
                                'si el artículo es compuesto, hay que ir artículo por artículo actualizando stock
                                For Each stArticulo In CompuestoLst
                                    If stArticulo <> "" Then
                                        ' Each component is reduced by the line quantity times its
                                        ' per-unit amount. For a "$2" entry on a line of 3, the
                                        ' component drops by 6. The warehouse, size and container
                                        ' come from the invoice line.
                                        ArticuloIndividual = stArticulo.Split("$")(0)
                                        CantArticulo = stArticulo.Split("$")(1)

                                        ConsultaSQL("select * from stock where codarticulo='" & EscaparSQL(ArticuloIndividual) & "' and codalmacen='" & EscaparSQL(Fila.SubItems(9).Text) & "' and IsNull(GrupoTallas,'')='" & EscaparSQL(Fila.SubItems(8).Text) & "' and IsNull(Talla,'')='" & EscaparSQL(Fila.SubItems(3).Text) & "' and IsNull(CodEnvase,'')='" & EscaparSQL(Fila.SubItems(10).Text) & "'", ds)
                                        If ds.Tables(0).Rows.Count = 0 Then
                                            Cantidad = -1 * CDbl(IIf(IsNumeric(Fila.SubItems(1).Text), Fila.SubItems(1).Text, 0)) * CDbl(CantArticulo)
                                            EjecutaSQL("insert into stock (codarticulo,codalmacen,cantidad,GrupoTallas,Talla,CodEnvase) values ('" & EscaparSQL(ArticuloIndividual) & "','" & EscaparSQL(Fila.SubItems(9).Text) & "','" & Str(Cantidad) & "','" & EscaparSQL(Fila.SubItems(8).Text) & "','" & EscaparSQL(Fila.SubItems(3).Text) & "','" & EscaparSQL(Fila.SubItems(10).Text) & "')", True)
                                        Else
                                            Cantidad = ds.Tables(0).Rows(0).Item("Cantidad") - CDbl(IIf(IsNumeric(Fila.SubItems(1).Text), Fila.SubItems(1).Text, 0)) * CDbl(CantArticulo)
                                            EjecutaSQL("update stock set cantidad='" & Str(Cantidad) & "' where codarticulo='" & EscaparSQL(ArticuloIndividual) & "' and codalmacen='" & EscaparSQL(Fila.SubItems(9).Text) & "' and IsNull(GrupoTallas,'')='" & EscaparSQL(Fila.SubItems(8).Text) & "' and IsNull(Talla,'')='" & EscaparSQL(Fila.SubItems(3).Text) & "' and IsNull(CodEnvase,'')='" & EscaparSQL(Fila.SubItems(10).Text) & "'", True)
                                        End If
                                    End If
                                Next
                            End If
                            ' The stock result set is emptied before the next line's lookup reuses
                            ' ds.
                            ds.Clear()
                        End If
                    Next
                End If

                ' Once saved, the form is locked and retitled when it is hosted in the MDI parent.
                ' Setting Tag to the new code means a later save targets this code as the previous
                ' version.
                Bloquear()
                BotonesBloquear()
                If Not MdiParent Is Nothing Then
                    MDIGestion.CambiarNombreForm(Me, "Factura Emitida '" & NFactura & "'")
                End If
                Guardada = True
                NumFacturaTPV = NFactura

                txtNumero.Tag = NFactura

                ' The result of printing the invoice is passed on to receipt printing. Both steps
                ' are optional and happen after the commit.
                Dim Imprimido As Boolean = False
                Dim res As MsgBoxResult
                res = MsgBox("¿Desea imprimir la factura?", MsgBoxStyle.YesNo)
                If res = MsgBoxResult.Yes Then
                    Imprimido = Imprimir(False)
                End If
                res = MsgBox("¿Desea imprimir los recibos de la factura?", MsgBoxStyle.YesNo)
                If res = MsgBoxResult.Yes Then
                    ImprimirRecibo(Imprimido)
                End If

            Catch ex As Exception
                ' After a commit, an error from the stock update or printing only produces a
                ' message. Exit Try skips the rollback, and Finally still closes the connection.
                If Confirmada Then
                    MsgBox("La factura se ha guardado, pero ha ocurrido el siguiente error: " & ex.Message, MsgBoxStyle.Critical)
                    Exit Try
                End If
                ' The rollback names the savepoint given to BeginTransaction. Its own failure is
                ' reported only while the transaction still has a connection, since Connection
                ' becomes Nothing once the transaction has completed.
                Try
                    Trans.Rollback("Transaccion")
                Catch ex2 As Exception
                    If Not Trans.Connection Is Nothing Then
                        MsgBox("Hubo el siguiente error deshaciendo los cambios: " & ex2.Message, MsgBoxStyle.Critical)
                    End If
                End Try
                MsgBox("Ha ocurrido el siguiente error guardando en la base de datos: " & ex.Message & vbCrLf & _
                       "No se ha podido guardar la factura", MsgBoxStyle.Critical)
            Finally
                ' Runs on every path through the Try. The connection may already be closed after a
                ' successful commit.
                Conexion.Close()

            End Try
        Else
            ' Reached only when creating a new invoice whose code appeared in the second duplicate
            ' check. Nothing has been written at this point.
            MsgBox("El Nº de Factura introducido ya se encuentra en el sistema." & vbCrLf & _
                   "Puede que otro usuario haya generado una factura con el mismo código mientras se cumplimentaba esta factura." & vbCrLf & _
                   "No se ha podido guardar", MsgBoxStyle.Information)
            txtNumero.Focus()
            Exit Sub
        End If

    End Sub
#End Region

End Class
