' Validates the settings on the configuration form and, only once every check passes, applies
' them. Ticket and customer-display options are copied into the shared Ticket object and written
' to the current user's registry. Warehouse, own-code, points, subaccount, decimal, general and
' display-advert settings go to database tables: each table is emptied and one fresh set of rows
' is inserted. Globals such as AlmacenDefecto, DigitosSubCuenta, DecimVenta, DecimCompra,
' rellenarAutoPrecioVenta and the ConfigTPV fields are refreshed as it goes, so the running
' program uses the new values without reloading, and the form closes at the end.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports Microsoft.Win32
Imports System.Drawing.Text
Imports System.Management

Partial Public Class frmConfiguracion

    ''' <summary>
    ''' All validations come first, and each one leaves through Exit Sub after its message, so a
    ''' rejected input saves nothing. Once past them, the handler only writes: Ticket in memory,
    ''' then the registry, then the tables with their matching globals, then the image, then it
    ''' closes the form.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' Reused below to build the strings of zeros that become the DecimVenta and DecimCompra
        ' masks.
        Dim Clave As String
        ' Holds two queries in turn: first the chosen warehouse row, later the Decimales row read
        ' back after it is saved.
        Dim rsSentencias As DataSet
        ' Opened writable on the Ticket subkey; the ticket and display settings are written to it.
        Dim rKey As RegistryKey
        ' Opened writable on the separate precioAuto subkey, which holds only the automatic sale
        ' price flag.
        Dim rKey2 As RegistryKey

        ' Enabling the automatic own code needs at least one of prefix, family, brand or article
        ' code ticked; ckNumIndependiente alone does not satisfy this check.
        If ckHabilitar.Checked = True And ckPrefijo.Checked = False And ckFamilia.Checked = False And ckMarca.Checked = False And ckCodigoArticulo.Checked = False Then
            MsgBox("Debe seleccionar una opcion de código popio si ha habilitado el código propio automático", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' The digit count must be numeric because every following subaccount check converts it
        ' with CInt.
        If Not IsNumeric(txtDigitos.Text) Then
            MsgBox("Introduzca el número de dígitos para las subcuentas contables", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' An empty subaccount is accepted; otherwise its length must equal the digit count, e.g.
        ' with 7 digits '4300000' passes, '430000' (6 characters) is rejected and '' passes.
        If CInt(TextoNumerico(txtDigitos.Text)) <> Len(txtSubEmitidas.Text) And Len(txtSubEmitidas.Text) <> 0 Then
            MsgBox("El numero de digitos de la subcuenta para facturas/Tickets emitidos no corresponde con el número de digitos para subcuentas introducido", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If CInt(TextoNumerico(txtDigitos.Text)) <> Len(txtSubRecibidas.Text) And Len(txtSubRecibidas.Text) <> 0 Then
            MsgBox("El numero de digitos de la subcuenta para facturas recibidas no corresponde con el número de digitos para subcuentas introducido", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' The accounting mode decides which subaccounts are checked: per-ticket mode checks the
        ' cash and card ticket subaccounts, any other mode checks the till-closure one. The
        ' unchecked subaccounts are still saved later exactly as typed.
        If opTickets.Checked Then
            If CInt(TextoNumerico(txtDigitos.Text)) <> Len(txtSubTicketE.Text) And Len(txtSubTicketE.Text) <> 0 Then
                MsgBox("El numero de digitos de la subcuenta para tickets pagados en efectivo no corresponde con el número de digitos para subcuentas introducido", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            If CInt(TextoNumerico(txtDigitos.Text)) <> Len(txtSubTicketT.Text) And Len(txtSubTicketT.Text) <> 0 Then
                MsgBox("El numero de digitos de la subcuenta para tickets pagados con tarjeta no corresponde con el número de digitos para subcuentas introducido", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        Else
            If CInt(TextoNumerico(txtDigitos.Text)) <> Len(txtSubCierres.Text) And Len(txtSubCierres.Text) <> 0 Then
                MsgBox("El numero de digitos de la subcuenta para cierres de caja no corresponde con el número de digitos para subcuentas introducido", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If

        ' The sale and purchase decimal counts are inserted into Decimales as typed and read back
        ' further down, so both must be numeric here.
        If Not IsNumeric(txtVenta.Text) Then
            MsgBox("El valor de decimales en documentos de venta no es válido", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Not IsNumeric(txtCompra.Text) Then
            MsgBox("El valor de decimales en documentos de compra no es válido", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' The inactivity lock time is required only while the fichador lock panel is enabled.
        If PanelBloqueoFichador.Enabled = True And Not IsNumeric(txtBloqFichador.Text) Then
            MsgBox("Indique un tiempo de bloqueo por inactividad en la pestaña de configuración del fichador", MsgBoxStyle.Information)
            Exit Sub
        End If


        'Actualizamos las opciones del ticket
        Ticket.VentanaVenta = chVenta.Checked
        ' Most registry writes below read from Ticket rather than from the controls, so the stored
        ' values match what Ticket holds in memory.
        Ticket.Ticket = chTicket.Checked
        Ticket.Vendedor = chVendedor.Checked
        Ticket.Cajon = chCajon.Checked
        Ticket.Cortador = chCortar.Checked
        Ticket.FechaHora = chFechaHora.Checked
        Ticket.Detallado = ckDetalle.Checked

        ' Ten drawer codes and four cutter codes are kept as the raw text typed in the boxes.
        Ticket.CodCajon1 = txtCajon1.Text
        Ticket.CodCajon2 = txtCajon2.Text
        Ticket.CodCajon3 = txtCajon3.Text
        Ticket.CodCajon4 = txtCajon4.Text
        Ticket.CodCajon5 = txtCajon5.Text
        Ticket.CodCajon6 = txtCajon6.Text
        Ticket.CodCajon7 = txtCajon7.Text
        Ticket.CodCajon8 = txtCajon8.Text
        Ticket.CodCajon9 = txtCajon9.Text
        Ticket.CodCajon10 = txtCajon10.Text


        Ticket.Corta1 = txtCortar1.Text
        Ticket.Corta2 = txtCortar2.Text
        Ticket.Corta3 = txtCortar3.Text
        Ticket.Corta4 = txtCortar4.Text

        ' Seven ticket header lines; each is written to the registry as Linea1 to Linea7.
        Ticket.CabLin1 = txtCabLin1.Text
        Ticket.CabLin2 = txtCabLin2.Text
        Ticket.CabLin3 = txtCabLin3.Text
        Ticket.CabLin4 = txtCabLin4.Text
        Ticket.CabLin5 = txtCabLin5.Text
        Ticket.CabLin6 = txtCabLin6.Text
        Ticket.CabLin7 = txtCabLin7.Text

        Ticket.Despedida = txtDespedida.Text
        Ticket.Publicidad = txtPublicidad.Text

        Ticket.Visor = ckVisor.Checked

        ' Six clear lines and six demo lines for the customer display, stored as text.
        Ticket.BorrarVisor1 = txtBorrarVisor1.Text
        Ticket.BorrarVisor2 = txtBorrarVisor2.Text
        Ticket.BorrarVisor3 = txtBorrarVisor3.Text
        Ticket.BorrarVisor4 = txtBorrarVisor4.Text
        Ticket.BorrarVisor5 = txtBorrarVisor5.Text
        Ticket.BorrarVisor6 = txtBorrarVisor6.Text

        Ticket.MostrarDemoVisor = ckDemoVisor.Checked

        Ticket.DemoVisor1 = txtDemoVisor1.Text
        Ticket.DemoVisor2 = txtDemoVisor2.Text
        Ticket.DemoVisor3 = txtDemoVisor3.Text
        Ticket.DemoVisor4 = txtDemoVisor4.Text
        Ticket.DemoVisor5 = txtDemoVisor5.Text
        Ticket.DemoVisor6 = txtDemoVisor6.Text

        ' The display port is taken from the combo text, so a typed value is accepted as well as a
        ' listed one.
        Ticket.PuertoVisor = cmbPuerto.Text

        Ticket.Lin1Visor = ckLinea1.Checked
        Ticket.Lin1VisorA = txtLin1a.Text
        Ticket.Lin1VisorB = txtLin1b.Text
        Ticket.Lin2VisorA = txtLin2a.Text
        Ticket.Lin2VisorB = txtLin2b.Text

        ' Empty text is stored as 0, e.g. '' gives 0 and '3' gives 3.
        Ticket.LinFin = CInt(If(txtNumLinFin.Text = "", "0", txtNumLinFin.Text))

        Ticket.verImagen = ckImagen.Checked

        'Caja a Cero tras el cierre
        Ticket.CajaACeroCierre = ckCajaaCero.Checked

        'Cambio por defecto en el cierre
        Ticket.CambioCierre = TextoNumerico(txtCambioCierre.Text)
        Ticket.PantallaCambioCierre = ckPantallaCambio.Checked

        'Puntos
        Ticket.PuntosPorCantidad = ckPuntosPorCantidad.Checked

        'PDA
        Ticket.PDA = ckUsarPDA.Checked
        Ticket.PuertoPDA = cmbPuertoPDA.Text
        Ticket.MesasGraficas = ckMostrarMesasGraficas.Checked

        Ticket.LineaTotal = txtTotal.Text

        ' Both keys are opened under the current user's hive with write access. The precioAuto
        ' flag is written before any Ticket value.
        rKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Ticket", True)

        rKey2 = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\precioAuto", True)
        rKey2.SetValue("precioAuto", ckPrecioAutomatico.Checked)


        ' VentanaVenta is written straight from the checkbox, which holds the same value just
        ' copied into Ticket.
        rKey.SetValue("VentanaVenta", chVenta.Checked)

        rKey.SetValue("Linea1", Ticket.CabLin1)
        rKey.SetValue("Linea2", Ticket.CabLin2)
        rKey.SetValue("Linea3", Ticket.CabLin3)
        rKey.SetValue("Linea4", Ticket.CabLin4)
        rKey.SetValue("Linea5", Ticket.CabLin5)
        rKey.SetValue("Linea6", Ticket.CabLin6)
        rKey.SetValue("Linea7", Ticket.CabLin7)

        rKey.SetValue("Despedida", Ticket.Despedida)
        rKey.SetValue("Publicidad", Ticket.Publicidad)
        rKey.SetValue("Vendedor", Ticket.Vendedor)
        rKey.SetValue("FechaHora", Ticket.FechaHora)
        rKey.SetValue("Detallado", Ticket.Detallado)
        rKey.SetValue("Cajon", Ticket.Cajon)
        rKey.SetValue("Cortador", Ticket.Cortador)

        rKey.SetValue("Corta1", Ticket.Corta1)
        rKey.SetValue("Corta2", Ticket.Corta2)
        rKey.SetValue("Corta3", Ticket.Corta3)
        rKey.SetValue("Corta4", Ticket.Corta4)

        rKey.SetValue("CodCajon1", Ticket.CodCajon1)
        rKey.SetValue("CodCajon2", Ticket.CodCajon2)
        rKey.SetValue("CodCajon3", Ticket.CodCajon3)
        rKey.SetValue("CodCajon4", Ticket.CodCajon4)
        rKey.SetValue("CodCajon5", Ticket.CodCajon5)
        rKey.SetValue("CodCajon6", Ticket.CodCajon6)
        rKey.SetValue("CodCajon7", Ticket.CodCajon7)
        rKey.SetValue("CodCajon8", Ticket.CodCajon8)
        rKey.SetValue("CodCajon9", Ticket.CodCajon9)
        rKey.SetValue("CodCajon10", Ticket.CodCajon10)

        rKey.SetValue("Ticket", Ticket.Ticket)
        rKey.SetValue("Visor", Ticket.Visor)

        rKey.SetValue("BorrarVisor1", Ticket.BorrarVisor1)
        rKey.SetValue("BorrarVisor2", Ticket.BorrarVisor2)
        rKey.SetValue("BorrarVisor3", Ticket.BorrarVisor3)
        rKey.SetValue("BorrarVisor4", Ticket.BorrarVisor4)
        rKey.SetValue("BorrarVisor5", Ticket.BorrarVisor5)
        rKey.SetValue("BorrarVisor6", Ticket.BorrarVisor6)

        rKey.SetValue("MostarDemoVisor", Ticket.MostrarDemoVisor)

        rKey.SetValue("DemoVisor1", Ticket.DemoVisor1)
        rKey.SetValue("DemoVisor2", Ticket.DemoVisor2)
        rKey.SetValue("DemoVisor3", Ticket.DemoVisor3)
        rKey.SetValue("DemoVisor4", Ticket.DemoVisor4)
        rKey.SetValue("DemoVisor5", Ticket.DemoVisor5)
        rKey.SetValue("DemoVisor6", Ticket.DemoVisor6)

        ' PubliVisor and Lin2Visor are not assigned in this handler, so the values written are
        ' whatever Ticket already held.
        rKey.SetValue("PubliVisor", Ticket.PubliVisor)

        rKey.SetValue("PuertoVisor", Ticket.PuertoVisor)

        rKey.SetValue("Lin1Visor", Ticket.Lin1Visor)
        rKey.SetValue("Lin1VisorA", Ticket.Lin1VisorA)
        rKey.SetValue("Lin1VisorB", Ticket.Lin1VisorB)
        rKey.SetValue("Lin2Visor", Ticket.Lin2Visor)
        rKey.SetValue("Lin2VisorA", Ticket.Lin2VisorA)
        rKey.SetValue("Lin2VisorB", Ticket.Lin2VisorB)

        ' LinFin is written as the integer set above; every other ticket value is written as the
        ' bool or string held in Ticket.
        rKey.SetValue("LinFin", Ticket.LinFin)
        rKey.SetValue("LineaTotal", Ticket.LineaTotal)


        rKey.SetValue("CajaACeroCierre", Ticket.CajaACeroCierre)
        rKey.SetValue("CambioCierre", Ticket.CambioCierre)
        rKey.SetValue("PantallaCambioCierre", Ticket.PantallaCambioCierre)

        rKey.SetValue("verImagen", Ticket.verImagen)
        rKey.SetValue("PuntosPorCantidad", Ticket.PuntosPorCantidad)
        rKey.SetValue("MesasGraficas", Ticket.MesasGraficas)

        'PDA
        rKey.SetValue("LectorPDA", Ticket.PDA)
        rKey.SetValue("PuertoPDA", Ticket.PuertoPDA)

        ' The last two characters of the selected combo item are used as the warehouse code, e.g.
        ' an item ending in '03' selects Codigo '03'. The matching Almacenes rows are then copied
        ' into Almacen after it is emptied, and AlmacenDefecto gets the same two characters.
        ConsultaSQL("SELECT * From Almacenes WHERE Codigo='" & Strings.Right(cmbAlmacenes.SelectedItem, 2) & "'", rsSentencias)

        EjecutaSQL("DELETE FROM Almacen")

        Dim Fila As DataRow
        For Each Fila In rsSentencias.Tables(0).Rows
            ' Single quotes are doubled before the values are concatenated into the statement.
            EjecutaSQL("INSERT INTO Almacen (Codigo,Nombre) values ('" & Replace(ExtraeCampo(Fila("Codigo")), "'", "''") & "','" & Replace(ExtraeCampo(Fila("Nombre")), "'", "''") & "')")
        Next

        AlmacenDefecto = Strings.Right(cmbAlmacenes.SelectedItem, 2)

        'Almacén por defecto

        EjecutaSQL("DELETE FROM CodPropio")
        ' Every checkbox is stored as the text '1' or '0'. The prefix text goes through SQLstr.
        EjecutaSQL("INSERT INTO CodPropio (Habilitar,Prefijo,TextoPrefijo,Familia,Marca,CodArticulo,NumIndependiente) VALUES ('" & IIf(ckHabilitar.Checked = True, "1", "0") & "','" & _
            IIf(ckPrefijo.Checked = True, "1", "0") & "','" & _
            SQLstr(txtPrefijo.Text) & "','" & _
            IIf(ckFamilia.Checked = True, "1", "0") & "','" & _
            IIf(ckMarca.Checked = True, "1", "0") & "','" & _
            IIf(ckCodigoArticulo.Checked = True, "1", "0") & "','" & _
            IIf(ckNumIndependiente.Checked = True, "1", "0") & "')")

        EjecutaSQL("DELETE FROM ConfPuntosPorCantidad")
        ' Commas are replaced with points before TextoNumerico, so a value typed as '2,5' reaches
        ' the statement as '2.5'. The percentage/amount choice and the expiry checkbox become 1 or
        ' 0.
        EjecutaSQL("INSERT INTO ConfPuntosPorCantidad (Puntos, Cantidad,DescontarPorcentaje,PuntosPorcentaje,MaximoPorcentaje,DescontarCantidad,PuntosCantidad,MaximoCantidad, " & _
                   " UsarPorPorcentaje,MinTicket,Caducidad,MesesCaducidad) VALUES ('" & TextoNumerico(Replace(txtPuntos1.Text, ",", ".")) & "','" & _
                   TextoNumerico(Replace(txtCantidad1.Text, ",", ".")) & "','" & _
                   TextoNumerico(Replace(txtDescontarPorcentaje.Text, ",", ".")) & "','" & _
                   TextoNumerico(Replace(txtPuntosPorcentaje.Text, ",", ".")) & "','" & _
                   TextoNumerico(Replace(txtMaximoPorcentaje.Text, ",", ".")) & "','" & _
                   TextoNumerico(Replace(txtDescontarCantidad.Text, ",", ".")) & "','" & _
                   TextoNumerico(Replace(txtPuntosCantidad.Text, ",", ".")) & "','" & _
                   TextoNumerico(Replace(txtMaximoCantidad.Text, ",", ".")) & "','" & _
                   IIf(rbPorcentaje.Checked = True, 1, 0) & "','" & _
                   TextoNumerico(Replace(txtImporteMinimo.Text, ",", ".")) & "','" & _
                   IIf(ckCaducidad.Checked = True, 1, 0) & "','" & _
                   TextoNumerico(Replace(txtMesesCaducidad.Text, ",", ".")) & "')")

        EjecutaSQL("DELETE FROM Subcuentas")
        ' TipoContabilidad is 'T' in per-ticket mode and 'C' otherwise, and TipoContabilidadGastos
        ' is 'G' or 'B'. The digit count goes through TextoNumerico with 7 as its second argument,
        ' and the next line reuses the same call, so the table and DigitosSubCuenta get the same
        ' number.
        EjecutaSQL("INSERT INTO Subcuentas (SubEmitidas,SubRecibidas,Digitos,SubTicketE,SubTicketT,TipoContabilidad,SubCierres,TipoContabilidadGastos) VALUES ('" & Replace(txtSubEmitidas.Text, "'", "''") & _
                   "','" & Replace(txtSubRecibidas.Text, "'", "''") & "','" & TextoNumerico(txtDigitos.Text, 7) & "','" & Replace(txtSubTicketE.Text, "'", "''") & "','" & Replace(txtSubTicketT.Text, "'", "''") & "','" & IIf(opTickets.Checked = True, "T", "C") & "','" & Replace(txtSubCierres.Text, "'", "''") & "','" & IIf(opGastosGasto.Checked = True, "G", "B") & "')")

        DigitosSubCuenta = CInt(TextoNumerico(txtDigitos.Text, 7))

        Dim Vuelta As Integer
        Dim decimSql As Integer
        Dim decimSqlCompra As Integer


        EjecutaSQL("DELETE FROM Decimales")
        ' The decimal texts already passed the IsNumeric checks at the top.
        EjecutaSQL("INSERT INTO Decimales (DecimVenta, DecimCompra) VALUES ('" & txtVenta.Text & "','" & txtCompra.Text & "')")


        ' The decimal counts come from the table, not from the text boxes. With no rows both
        ' default to 2; with several rows the last row read wins.
        ConsultaSQL("SELECT * FROM Decimales", rsSentencias)

        If rsSentencias.Tables(0).Rows.Count > 0 Then
            For Each Fila In rsSentencias.Tables(0).Rows
                decimSql = CInt(ExtraeCampo(Fila("DecimVenta"), 2))
                decimSqlCompra = CInt(ExtraeCampo(Fila("DecimCompra"), 2))
            Next
        Else
            decimSql = 2
            decimSqlCompra = 2
        End If


        Clave = ""
        ' Adds one zero per pass and reassigns the mask each time, e.g. 2 decimals give '0.0' and
        ' then '0.00'. With 0 decimals the loop never runs and DecimVenta keeps its previous
        ' value.
        For Vuelta = 1 To decimSql
            Clave = Clave & "0"
            DecimVenta = "0." & Clave
        Next

        Clave = ""
        ' Same construction for purchases, e.g. 3 decimals end with DecimCompra = '0.000'.
        For Vuelta = 1 To decimSqlCompra
            Clave = Clave & "0"
            DecimCompra = "0." & Clave
        Next

        ' Keeps the global flag equal to the precioAuto registry value written above.
        rellenarAutoPrecioVenta = ckPrecioAutomatico.Checked

        EjecutaSQL("DELETE FROM Configuracion")
        ' Checkboxes and options become '1' or '0', except NombreArtFac, which is '1' or '2'.
        ' Beneficio passes through CDbl and then Str, which always uses a point as decimal
        ' separator and puts a leading space before positive numbers, e.g. 12.5 becomes ' 12.5'.
        ' The lock time is stored as an integer.
        EjecutaSQL("INSERT INTO Configuracion (ActualizarPrecios,ActuTermRemoto,Servidor,BaseDatos,Usuario,Pass,IAE,ActuTermFichero,UniNomArt,UniDescArt,UniRefFab,BeneficioDef,Beneficio,FacPro1Iva,FicharJornada,FicharCambio,BloqTPVFichador,NombreArtFac,IntroRefFabEntradas,DescuentoCascada,DescargaManual) VALUES ('" & _
                   IIf(ckActualizarPrecios.Checked = True, "1", "0") & "','" & _
                   IIf(opRemoto.Checked = True, "1", "0") & "','" & _
                   SQLstr(txtServidor.Text) & "','" & _
                   SQLstr(txtBaseDatos.Text) & "','" & _
                   SQLstr(txtUsuario.Text) & "','" & _
                   SQLstr(txtPass.Text) & "','" & _
                   IIf(ckIAE.Checked = True, "1", "0") & "','" & _
                   IIf(opFicheros.Checked = True, "1", "0") & "','" & _
                   IIf(ckNomArticulo.Checked = True, "1", "0") & "','" & _
                   IIf(ckDescArticulo.Checked = True, "1", "0") & "','" & _
                   IIf(ckRefFab.Checked = True, "1", "0") & "','" & _
                   IIf(ckBeneficioDef.Checked = True, "1", "0") & "','" & _
                   Str(CDbl(TextoNumerico(txtBeneficio.Text, "0"))) & "','" & _
                   IIf(opIvaUnico.Checked = True, "1", "0") & "','" & _
                   IIf(ckFicharJornada.Checked = True, "1", "0") & "','" & _
                   IIf(ckFicharCambio.Checked = True, "1", "0") & "','" & _
                   CInt(TextoNumerico(txtBloqFichador.Text, "0")) & "','" & _
                   IIf(opNombreArtFac.Checked = True, "1", "2") & "','" & _
                   IIf(ckIntroRefFabEntradas.Checked = True, "1", "0") & "','" & _
                   IIf(ckCascada.Checked = True, "1", "0") & "','" & _
                   IIf(ckDescargarManualmente.Checked = True, "1", "0") & "')")


        ' ConfigTPV gets the values just stored so running code sees them at once. Remote update,
        ' server, database, user, password, file update, cascade discount and manual download are
        ' written only to the table here.
        ConfigTPV.ActualizarPrecios = ckActualizarPrecios.Checked
        ConfigTPV.IAE = ckIAE.Checked
        ConfigTPV.UniNomArt = ckNomArticulo.Checked
        ConfigTPV.UniDescArt = ckDescArticulo.Checked
        ConfigTPV.UniRefFab = ckRefFab.Checked
        ConfigTPV.BeneficioDef = ckBeneficioDef.Checked
        ' Beneficio is kept from TextoNumerico directly, without the Str conversion used for the
        ' table.
        ConfigTPV.Beneficio = TextoNumerico(txtBeneficio.Text, "0")
        ConfigTPV.IvaUnico = opIvaUnico.Checked
        ConfigTPV.FicharJornada = ckFicharJornada.Checked
        ConfigTPV.FicharCambio = ckFicharCambio.Checked
        ConfigTPV.BloqTPVFichador = CInt(TextoNumerico(txtBloqFichador.Text, "0"))
        ' Uses the same 1 or 2 mapping as the NombreArtFac column.
        ConfigTPV.TipoConcepto = IIf(opNombreArtFac.Checked = True, 1, 2)
        ConfigTPV.IntroRefFabEntradas = ckIntroRefFabEntradas.Checked

        ' Each TablaPubli item becomes one PubliVisor row: the item text is Indice and subitems 1
        ' and 2 are the two lines, so every item needs those two subitems.
        EjecutaSQL("DELETE FROM PubliVisor")
        Dim ItemTop As ListViewItem
        For Each ItemTop In TablaPubli.Items
            EjecutaSQL("INSERT INTO PubliVisor (Indice,Linea1,Linea2) VALUES ('" & Replace(ItemTop.Text, "'", "''") & "','" & Replace(ItemTop.SubItems(1).Text, "'", "''") & "','" & Replace(ItemTop.SubItems(2).Text, "'", "''") & "')")
        Next

        ' With an image loaded, guardaImagen stores it. Otherwise the image column is set to NULL
        ' on every configuracion row, so a previously saved image does not remain.
        If Not (Imagen1 Is Nothing) Then
            guardaImagen()
        Else
            EjecutaSQL("Update configuracion set imagen=NULL")
        End If

        'Cerramos la vantana
        Me.Close()
    End Sub

End Class
