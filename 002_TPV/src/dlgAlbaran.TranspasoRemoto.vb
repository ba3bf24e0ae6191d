Imports System.Data.SqlClient
Imports System.IO.Ports
Imports System.Management
Imports System.Threading

Partial Public Class dlgAlbaran
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends the current note to the remote SQL Server database named in Configuracion in two
    ''' phases. The first, inside transactions, writes the remote header and lines and subtracts the
    ''' quantities from local stock. The second copies each line's article and barcodes to the
    ''' remote side. The second phase runs even when the first failed. The result is True only when
    ''' the connection test passed and neither phase threw. It returns False with no change when
    ''' Configuracion is empty or the server cannot be reached.
    ''' </summary>
    Private Function TranspasarAlbaranRemoto(ByVal CodTerminal As String) As Boolean
        Dim RTS As Boolean = False
        Dim DeVacio As New DataTable
        Dim Ds As New DataSet
        Dim DsTemp As New DataSet
        Dim DsT As New DataSet
        Dim CadenaInsercion As String
        ' Starts True and is cleared by the Catch of either phase, so it becomes the function's
        ' result once both phases have run.
        Dim Transpasado As Boolean = True
        Dim Adaptador As SqlDataAdapter
        Dim Transaccion As SqlTransaction
        Dim Transaccion2 As SqlTransaction
        Dim NuevaCon As SqlConnection
        Dim v As DataRow

        Dim Ario As String


        Dim AlbCentral As String
        Dim CadenaRemota As String
        Dim BaseDatos As String


        ' The label and bar are shown before the blocking connection test; DoEvents lets them
        ' repaint first. The early returns below leave them visible, because only the later paths
        ' hide them again.
        lblTranspaso.Visible = True
        pbTranspaso.Visible = True
        Application.DoEvents()

        ConsultaSQL("SELECT Servidor,Usuario,Pass,BaseDatos FROM Configuracion", Ds)
        If Ds.Tables(0).Rows.Count > 0 Then
            CadenaRemota = ExtraeCampo(Ds.Tables(0).Rows(0).Item("Servidor"))
            BaseDatos = ExtraeCampo(Ds.Tables(0).Rows(0).Item("BaseDatos"))
            Dim Usuario As String = ExtraeCampo(Ds.Tables(0).Rows(0).Item("Usuario"))
            Dim pass As String = ExtraeCampo(Ds.Tables(0).Rows(0).Item("pass"))

            ' The server value is used as both workstation id and data source. Connect Timeout=5
            ' makes an unreachable server fail in about five seconds instead of the default wait.
            NuevaCon = New SqlConnection("workstation id=" & CadenaRemota & ";data source=" & CadenaRemota & ";packet size=4096;user id=" & Usuario & ";pwd=" & pass & ";initial catalog=" & BaseDatos & ";Connect Timeout=5;")
            Try
                ' The connection is opened and closed at once only to test that it can be reached;
                ' it is opened again before the transactions.
                NuevaCon.Open()
                NuevaCon.Close()
            Catch ex As Exception
                MsgBox("Error en conexion a servidor remoto. No se ha exportado el albaran al pc remoto." & ex.Message)
                Return False
            End Try

            If Not ModAlbaran Then
                ' A new note gets the two-digit year followed by a five-character sequence taken
                ' from the highest remote code of that year. If the highest ends in 00041, 00041 +
                ' 1 gives 42, which goes to RellenaCar with width 5 and "0", and Ario is put in
                ' front.
                Ario = Format(Now(), "yy")
                Adaptador = New SqlDataAdapter("select max(right(Codigo,5)) from albaraness WHERE LEFT(Codigo,2)='" & Ario & "'", NuevaCon)
                Adaptador.Fill(DsT)
                ' When the year has no remote codes yet, max returns NULL, the "00000" fallback
                ' applies, and the sequence starts from 1.
                AlbaranTerm = RellenaCar(ExtraeCampo(DsT.Tables(0).Rows(0).Item(0), "00000") + 1, 5, "0")
                AlbaranTerm = Ario & AlbaranTerm
            Else
                ' For a modified note, the remote code is the AlbaranTerm stored on the local
                ' header. If no local row is found, AlbaranTerm keeps whatever value the form
                ' field already held.
                ConsultaSQL("SELECT AlbaranTerm FROM AlbaranesS WHERE Codigo='" & NAlbaran & "'", DsT)
                If DsT.Tables(0).Rows.Count > 0 Then
                    For Each v In DsT.Tables(0).Rows
                        AlbaranTerm = ExtraeCampo(v.Item(0))
                        Dim Ds3 As New DataSet
                        ' This query runs against the remote connection; it reads the remote
                        ' header's own AlbaranTerm, which is written back as AlbCentral. On a new
                        ' note AlbCentral stays Nothing, and concatenating it into the header
                        ' gives an empty value.
                        ConsultaSQL("Select AlbaranTerm from AlbaranesS where codigo='" & AlbaranTerm & "'", Ds3, NuevaCon, True)
                        If Ds3.Tables(0).Rows.Count > 0 Then
                            AlbCentral = ExtraeCampo(Ds3.Tables(0).Rows(0).Item("AlbaranTerm"))
                        Else
                            AlbCentral = ""
                        End If
                    Next
                End If
            End If

            lblTranspaso.Text = "Generando Albarán de Entrada En Terminal y en Central"
            ' The bar counts lines, and the stock loop sets it to each line's index.
            pbTranspaso.Maximum = Tabla.Items.Count
            Application.DoEvents()

            'Comienza la transaccion
            Dim ComandoR As SqlCommand = NuevaCon.CreateCommand
            Dim ComandoL As SqlCommand = Comun.Conexion.CreateCommand
            For Each lvi As ListViewItem In Tabla.Items
                Dim Ds2 As New DataSet
                ' Before anything is written, each line's price cell is overwritten with the
                ' article's CosteR. The PVP cell gets the price chosen by PrecioActual: 1, 2 and 3
                ' pick PVP1, PVP2 and PVP3, and any other value picks PVP. Lines whose article has
                ' no row keep their values. The list on screen changes too.
                ConsultaSQL("Select costeR,CASE Articulos.PrecioActual WHEN 1 THEN Articulos.PVP1 WHEN 2 THEN Articulos.PVP2 WHEN 3 THEN Articulos.PVP3 ELSE Articulos.PVP END from Articulos where codarticulo='" & lvi.SubItems(cCodArticulo.Index).Text & "'", Ds2)
                If Ds2.Tables(0).Rows.Count > 0 Then
                    lvi.SubItems(cPrecio.Index).Text = ExtraeCampo(Ds2.Tables(0).Rows(0).Item("CosteR"), 0)
                    lvi.SubItems(cPVP.Index).Text = ExtraeCampo(Ds2.Tables(0).Rows(0)(1), 0)
                End If
            Next
            ' Both connections and their transactions are opened outside the Try below, so a
            ' failure here leaves the function with an exception rather than returning False.
            ' ComandoR works only on the remote side and ComandoL only on local stock.
            NuevaCon.Open()
            Comun.Conexion.Open()
            Transaccion = NuevaCon.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
            Transaccion2 = Comun.Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion2")
            'Ponemos el comando en la conexion y en la transaccion
            ComandoR.Connection = NuevaCon
            ComandoR.Transaction = Transaccion
            ComandoL.Connection = Comun.Conexion
            ComandoL.Transaction = Transaccion2
            Try

                'Ahora hay que borrar el albaran si es una modificacion
                If ModAlbaran Then
                    ' The remote header and lines with this code are deleted first, so sending a
                    ' modified note again replaces the remote copy instead of adding a second one.
                    CadenaInsercion = "DELETE FROM albaraness WHERE codigo='" & AlbaranTerm & "'"
                    ComandoR.CommandText = CadenaInsercion
                    ComandoR.ExecuteNonQuery()
                    CadenaInsercion = "DELETE FROM albaraneslineass WHERE codalbaran='" & AlbaranTerm & "'"
                    ComandoR.CommandText = CadenaInsercion
                    ComandoR.ExecuteNonQuery()
                End If

                'Insertamos la cabecera del albaran en el PC remoto.
                CadenaInsercion = "Insert Into AlbaranesS(Codigo,Cliente,Transpaso,Fecha,AlbaranTerm,ProvTerm,CodTerminal,AlmTerm,Observaciones) values('" & AlbaranTerm & "','" & ProvTerm & "','0','" & Format(Now(), "dd/MM/yyyy HH:mm:ss") & "','" & AlbCentral & "','" & ProvTerm & "','" & CodTerminal & "','" & AlmTerm & "',@Observaciones)"
                ComandoR.CommandText = CadenaInsercion
                ComandoR.Parameters.AddWithValue("@Observaciones", txtObservaciones.Text)
                ComandoR.ExecuteNonQuery()
                ' ComandoR is reused. Without this Clear, the later article insert would add a
                ' second @Observaciones and fail.
                ComandoR.Parameters.Clear()

                'Insertamos los articulos del PC remoto
                Dim Importe, Precio, PvpLinea As Double
                For Each lvi As ListViewItem In Tabla.Items
                    ' The cell texts are converted to Double by VB with the current culture.
                    ' Importe is cost times quantity: cells "2,5" and "4" give 10 under a
                    ' comma-decimal culture.
                    Precio = lvi.SubItems(cPrecio.Index).Text
                    Importe = (lvi.SubItems(cPrecio.Index).Text * lvi.SubItems(cCantidad.Index).Text)
                    PvpLinea = lvi.SubItems(cPVP.Index).Text
                    ' cdLinea is the list index plus one, sent to RellenaCar with width 3. Str
                    ' always writes the quantity with a point. The Double price and amount become
                    ' text with the culture's separator, which Replace turns into a point. The
                    ' remote warehouse is always '01'.
                    CadenaInsercion = "INSERT INTO AlbaranesLineass(codalbaran,cdlinea,cantidad,codarticulo,GrupoTallas,Talla,codalmacen,precio,importe)  VALUES ('" & AlbaranTerm & "','" & RellenaCar(lvi.Index + 1, 3, "0") & "','" & Str(CDbl(TextoNumerico(lvi.SubItems(cCantidad.Index).Text))) & "','" & lvi.SubItems(cCodArticulo.Index).Text & "','" & lvi.SubItems(cGrupoTallas.Index).Text & "','" & lvi.SubItems(cTalla.Index).Text & "','01','" & Replace(Precio, ",", ".") & "','" & Replace(Importe, ",", ".") & "')"
                    ComandoR.CommandText = CadenaInsercion
                    ComandoR.ExecuteNonQuery()
                Next

                'Actualizamos el stock
                Dim Cantidad, Din As Double
                For Each lvi2 As ListViewItem In Tabla.Items
                    Application.DoEvents()
                    ' Stock is reduced locally by each line's quantity. A negative quantity raises
                    ' it, because Din is the quantity times -1.
                    Cantidad = TextoNumerico(lvi2.SubItems(cCantidad.Index).Text)
                    Din = Cantidad * -1
                    ' Lines with quantity 0, including blank quantity cells, leave stock
                    ' untouched.
                    If Cantidad <> 0 Then
                        ' The isnull calls let an empty size group or size cell match stock rows
                        ' whose columns are NULL.
                        CadenaInsercion = "UPDATE Stock SET Cantidad=(Cantidad + " & Str(Din) & ") WHERE CodArticulo='" & lvi2.SubItems(cCodArticulo.Index).Text & "' AND CodAlmacen='" & lvi2.SubItems(cAlmacen.Index).Text & "' AND isnull(GrupoTallas,'')='" & lvi2.SubItems(cGrupoTallas.Index).Text & "' AND isnull(Talla,'')='" & lvi2.SubItems(cTalla.Index).Text & "'"
                        ComandoL.CommandText = CadenaInsercion
                        ' When no stock row matched, one is created holding the negative quantity.
                        ' A line of 3 units with no stock row leaves Cantidad at -3.
                        If ComandoL.ExecuteNonQuery <= 0 Then
                            CadenaInsercion = "INSERT INTO stock (CodArticulo,CodAlmacen,Cantidad,CantidadAnt,CantidadMin,GrupoTallas,Talla) VALUES ('" & lvi2.SubItems(cCodArticulo.Index).Text & "','" & lvi2.SubItems(cAlmacen.Index).Text & "','" & Str(Din) & "','0','0','" & lvi2.SubItems(cGrupoTallas.Index).Text & "','" & lvi2.SubItems(cTalla.Index).Text & "')"
                            ComandoL.CommandText = CadenaInsercion
                            ComandoL.ExecuteNonQuery()
                        End If
                    End If
                    pbTranspaso.Value = lvi2.Index
                    Application.DoEvents()
                Next
                'Transaccion realizada con exito, aceptamos los cambios en PC remoto y en PC local
                Transaccion.Commit()
                Transaccion2.Commit()

            Catch ex As Exception
                ' A transaction already committed, or lost with its connection, throws
                ' InvalidOperationException on Rollback; it has no connection, so nothing is shown.
                Try
                    Transaccion.Rollback("Transaccion")
                Catch ex2 As Exception
                    If Transaccion.Connection IsNot Nothing Then
                        MsgBox("Hubo el siguiente error deshaciendo los cambios: " & ex2.Message, MsgBoxStyle.Critical)
                    End If
                End Try

                Try
                    Transaccion2.Rollback("Transaccion2")
                Catch ex2 As Exception
                    If Transaccion2.Connection IsNot Nothing Then
                        MsgBox("Hubo el siguiente error deshaciendo los cambios: " & ex2.Message, MsgBoxStyle.Critical)
                    End If
                End Try


                ' The original error is shown only after both rollbacks have been tried.
                MsgBox(ex.Message)
                Transpasado = False
            Finally
                ' Both connections are closed here, whether the phase succeeded or failed. The
                ' next phase opens NuevaCon afresh around each statement and needs it closed.
                Comun.Conexion.Close()
                NuevaCon.Close()
                lblTranspaso.Visible = False
                pbTranspaso.Visible = False
                lblTranspaso.Text = ""
                pbTranspaso.Value = 0
            End Try
            ' This phase uses no transaction. Each statement commits on its own, so an error
            ' part-way leaves the articles already copied on the remote side.
            Try
                lblTranspaso.Visible = True
                pbTranspaso.Visible = True
                lblTranspaso.Text = "Creando artículos y códigos de barras en Terminal "
                pbTranspaso.Maximum = Tabla.Items.Count
                pbTranspaso.Minimum = 0
                pbTranspaso.Value = 0
                For Each lvi As ListViewItem In Tabla.Items
                    Application.DoEvents()
                    ' Lines with no article code, such as free-text lines, copy neither article
                    ' nor barcodes.
                    If lvi.SubItems(cCodArticulo.Index).Text <> "" Then
                        ConsultaSQL("SELECT * FROM Articulos WHERE CodArticulo='" & lvi.SubItems(cCodArticulo.Index).Text & "'", DsTemp)
                        ' If the article has no local row, the remote article is left as it is,
                        ' but its barcodes are still copied below.
                        If DsTemp.Tables(0).Rows.Count > 0 Then
                            ' The remote article is deleted and then inserted again from the whole
                            ' local row. The command's connection is closed between statements, so
                            ' it is opened and closed around each one.
                            CadenaInsercion = "DELETE Articulos WHERE CodArticulo='" & lvi.SubItems(cCodArticulo.Index).Text & "'"
                            NuevaCon.Open()
                            ComandoR.CommandText = CadenaInsercion
                            ComandoR.ExecuteNonQuery()
                            NuevaCon.Close()
                            Dim Fila As DataRow = DsTemp.Tables(0).Rows(0)
                            CadenaInsercion = "INSERT INTO Articulos(CodArticulo,Nombre,Descripcion,CodigoFam,Observaciones,Coste,PVP,Beneficio,Impuestos,RecargoVenta,Precio,Compuesto,LstCompuesto,CodigoBarras,CodigoMarca,RefFab,PVP1,PVP2,PVP3,PrecioActual,Recargo,ImpuestosR,CosteR,CostePeso,Peso,PedirCantidad,PedirPrecio,PedirDescripcion,Detalle,GrupoTallas,UsarTallas,UsarEnvases,UsarPeso,IAE,RutaEtiq,TipoEtiq,PasarAWeb,FechaAlta,PrecioWeb,AlInicioWeb,EstrellaWeb,UsarPrecios,Servicio,Noche) VALUES(@CodArticulo,@Nombre,@Descripcion,@CodigoFam,@Observaciones,@Coste,@PVP,@Beneficio,@Impuestos,@RecargoVenta,@Precio,@Compuesto,@LstCompuesto,@CodigoBarras,@CodigoMarca,@RefFab,@PVP1,@PVP2,@PVP3,@PrecioActual,@Recargo,@ImpuestosR,@CosteR,@CostePeso,@Peso,@PedirCantidad,@PedirPrecio,@PedirDescripcion,@Detalle,@GrupoTallas,@UsarTallas,@UsarEnvases,@UsarPeso,@IAE,@RutaEtiq,@TipoEtiq,@PasarAWeb,@FechaAlta,@PrecioWeb,@AlInicioWeb,@EstrellaWeb,@UsarPrecios,@Servicio,@Noche)"
                            NuevaCon.Open()
                            ComandoR.CommandText = CadenaInsercion
                            ComandoR.Parameters.AddWithValue("@CodArticulo", ExtraeCampo(Fila.Item("CodArticulo")))
                            ComandoR.Parameters.AddWithValue("@Nombre", ExtraeCampo(Fila.Item("Nombre")))
                            ComandoR.Parameters.AddWithValue("@Descripcion", ExtraeCampo(Fila.Item("Descripcion")))
                            ComandoR.Parameters.AddWithValue("@CodigoFam", ExtraeCampo(Fila.Item("CodigoFam")))
                            ComandoR.Parameters.AddWithValue("@Observaciones", ExtraeCampo(Fila.Item("Observaciones")))
                            ComandoR.Parameters.AddWithValue("@Coste", ExtraeCampo(Fila.Item("Coste"), 0))
                            ComandoR.Parameters.AddWithValue("@PVP", ExtraeCampo(Fila.Item("PVP"), 0))
                            ComandoR.Parameters.AddWithValue("@Beneficio", ExtraeCampo(Fila.Item("Beneficio"), 0))
                            ComandoR.Parameters.AddWithValue("@Impuestos", ExtraeCampo(Fila.Item("Impuestos"), 0))
                            ComandoR.Parameters.AddWithValue("@RecargoVenta", ExtraeCampo(Fila.Item("RecargoVenta"), 0))
                            ComandoR.Parameters.AddWithValue("@Precio", ExtraeCampo(Fila.Item("Precio"), 0))
                            ' CInt of True gives -1 in VB. The other flags below are sent as the
                            ' strings "1" and "0".
                            ComandoR.Parameters.AddWithValue("@Compuesto", CInt(ExtraeCampo(Fila.Item("Compuesto"), False)))
                            ComandoR.Parameters.AddWithValue("@LstCompuesto", ExtraeCampo(Fila.Item("LstCompuesto"), "||"))
                            ComandoR.Parameters.AddWithValue("@CodigoBarras", ExtraeCampo(Fila.Item("CodigoBarras")))
                            ComandoR.Parameters.AddWithValue("@CodigoMarca", ExtraeCampo(Fila.Item("CodigoMarca")))
                            ComandoR.Parameters.AddWithValue("@RefFab", ExtraeCampo(Fila.Item("RefFab")))
                            ComandoR.Parameters.AddWithValue("@PVP1", ExtraeCampo(Fila.Item("PVP1"), 0))
                            ComandoR.Parameters.AddWithValue("@PVP2", ExtraeCampo(Fila.Item("PVP2"), 0))
                            ComandoR.Parameters.AddWithValue("@PVP3", ExtraeCampo(Fila.Item("PVP3"), 0))
                            ComandoR.Parameters.AddWithValue("@PrecioActual", ExtraeCampo(Fila.Item("PrecioActual"), 0))
                            ComandoR.Parameters.AddWithValue("@Recargo", ExtraeCampo(Fila.Item("Recargo"), 0))
                            ComandoR.Parameters.AddWithValue("@ImpuestosR", ExtraeCampo(Fila.Item("ImpuestosR"), 0))
                            ComandoR.Parameters.AddWithValue("@CosteR", ExtraeCampo(Fila.Item("CosteR"), 0))
                            ComandoR.Parameters.AddWithValue("@CostePeso", ExtraeCampo(Fila.Item("CostePeso"), 0))
                            ComandoR.Parameters.AddWithValue("@Peso", ExtraeCampo(Fila.Item("Peso"), 0))
                            ComandoR.Parameters.AddWithValue("@PedirCantidad", IIf(ExtraeCampo(Fila.Item("PedirCantidad"), False), "1", "0"))
                            ComandoR.Parameters.AddWithValue("@PedirPrecio", IIf(ExtraeCampo(Fila.Item("PedirPrecio"), False), "1", "0"))
                            ComandoR.Parameters.AddWithValue("@PedirDescripcion", IIf(ExtraeCampo(Fila.Item("PedirDescripcion"), False), "1", "0"))
                            ComandoR.Parameters.AddWithValue("@Detalle", ExtraeCampo(Fila.Item("Detalle")))
                            ComandoR.Parameters.AddWithValue("@GrupoTallas", ExtraeCampo(Fila.Item("GrupoTallas")))
                            ComandoR.Parameters.AddWithValue("@UsarTallas", IIf(ExtraeCampo(Fila.Item("UsarTallas"), False), "1", "0"))
                            ComandoR.Parameters.AddWithValue("@UsarEnvases", IIf(ExtraeCampo(Fila.Item("UsarEnvases"), False), "1", "0"))
                            ComandoR.Parameters.AddWithValue("@UsarPeso", IIf(ExtraeCampo(Fila.Item("UsarPeso"), False), "1", "0"))
                            ComandoR.Parameters.AddWithValue("@IAE", ExtraeCampo(Fila.Item("IAE")))
                            ComandoR.Parameters.AddWithValue("@RutaEtiq", ExtraeCampo(Fila.Item("RutaEtiq")))
                            ComandoR.Parameters.AddWithValue("@TipoEtiq", ExtraeCampo(Fila.Item("TipoEtiq")))
                            ComandoR.Parameters.AddWithValue("@PasarAWeb", IIf(ExtraeCampo(Fila.Item("PasarAWeb"), False), "1", "0"))
                            ComandoR.Parameters.AddWithValue("@FechaAlta", ExtraeCampo(Fila.Item("FechaAlta")))
                            ComandoR.Parameters.AddWithValue("@PrecioWeb", ExtraeCampo(Fila.Item("PrecioWeb"), 0))
                            ComandoR.Parameters.AddWithValue("@AlInicioWeb", IIf(ExtraeCampo(Fila.Item("AlInicioWeb"), False), "1", "0"))
                            ComandoR.Parameters.AddWithValue("@EstrellaWeb", IIf(ExtraeCampo(Fila.Item("EstrellaWeb"), False), "1", "0"))
                            ComandoR.Parameters.AddWithValue("@UsarPrecios", IIf(ExtraeCampo(Fila.Item("UsarPrecios"), False), "1", "0"))
                            ComandoR.Parameters.AddWithValue("@Servicio", IIf(ExtraeCampo(Fila.Item("Servicio"), False), "1", "0"))
                            ComandoR.Parameters.AddWithValue("@Noche", IIf(ExtraeCampo(Fila.Item("Noche"), False), "1", "0"))
                            ComandoR.ExecuteNonQuery()
                            ' Clearing the parameters keeps the next article's AddWithValue calls
                            ' from repeating the same names on the reused command.
                            ComandoR.Parameters.Clear()
                            NuevaCon.Close()
                        End If

                        Dim DsC As New DataSet
                        ' Barcodes are selected by article and by the line's exact size text.
                        ConsultaSQL("SELECT * FROM CodigosBarrasT WHERE CodArticulo='" & lvi.SubItems(cCodArticulo.Index).Text & "' AND Talla='" & lvi.SubItems(cTalla.Index).Text & "' ", DsC)
                        If DsC.Tables(0).Rows.Count > 0 Then
                            For Each v In DsC.Tables(0).Rows
                                ' Each local barcode row replaces the remote row with the same
                                ' article, size and Manual flag. A NULL Manual on the remote side
                                ' counts as '0'.
                                CadenaInsercion = "DELETE FROM CodigosBarrasT WHERE CodArticulo='" & ExtraeCampo(v.Item("CodArticulo")) & "' AND Talla='" & ExtraeCampo(v.Item("Talla")) & "'  AND isnull(Manual,'0')='" & IIf(ExtraeCampo(v.Item("Manual"), False) = True, "1", "0") & "'"
                                NuevaCon.Open()
                                ComandoR.CommandText = CadenaInsercion
                                ComandoR.ExecuteNonQuery()
                                NuevaCon.Close()

                                Application.DoEvents()
                                CadenaInsercion = "INSERT INTO CodigosBarrasT (CodArticulo,GrupoTallas,Talla,CodBarras,Manual) VALUES('" & ExtraeCampo(v.Item("CodArticulo")) & "','" & ExtraeCampo(v.Item("GrupoTallas")) & "','" & ExtraeCampo(v.Item("Talla")) & "','" & ExtraeCampo(v.Item("CodBarras")) & "','" & IIf(ExtraeCampo(v.Item("Manual"), False) = True, "1", "0") & "')"
                                NuevaCon.Open()
                                ComandoR.CommandText = CadenaInsercion
                                ComandoR.ExecuteNonQuery()
                                NuevaCon.Close()
                            Next
                        End If
                    End If
                    pbTranspaso.Value = lvi.Index
                Next
            Catch ex As Exception
                Transpasado = False
                MsgBox(ex.Message)
            Finally
                NuevaCon.Close()
            End Try

            lblTranspaso.Visible = False
            pbTranspaso.Visible = False
            lblTranspaso.Text = ""
            pbTranspaso.Value = 0
            Return Transpasado
        End If
        ' Reached only when Configuracion has no row. False is returned with no message, and the
        ' progress controls shown at the start stay visible.
        Return False
    End Function
End Class
