' Subtracts the stock booked by a goods-entry document: EliminarStok reads every line of the entry
' whose series and number are held in the Tag of cmbSerie and lbNEntrada, and takes each line's
' quantity off the matching stock row. Compound articles are split into their components first.
' Stock rows are matched on article, warehouse, size group, size and container, with NULL treated
' as empty. Every value placed in SQL text passes through TextoSQL. Abrir lets the user pick an
' entry in a modal dialog and passes its number and series to AbrirAlbaran.
Partial Public Class frmEntradas
    Inherits Form


    Public Sub EliminarStok()
        Dim RsAux, RsProductos, RsArticulo As DataSet
        RsArticulo = New DataSet
        ' Lines come back in cdlinea order, so stock updates and any error messages follow the
        ' order of the document.
        ConsultaSQL("select * from albaraneslineas where Serie='" & TextoSQL(cmbSerie.Tag) & "' AND codalbaran='" + TextoSQL(lbNEntrada.Tag) + "' order by cdlinea ", RsProductos)
        For Each Row As DataRow In RsProductos.Tables(0).Rows
            ' Lines without an article code change no stock.
            If ExtraeCampo(Row("CodArticulo")) <> "" Then
                ConsultaSQL("Select * from articulos where codArticulo='" & TextoSQL(Row("Codarticulo")) & "'", RsArticulo)
                ' A missing article shows an error and skips only that line; the remaining lines
                ' are still processed.
                If RsArticulo.Tables(0).Rows.Count = 0 Then
                    MsgBox("No se encuentra el artículo: " + ExtraeCampo(Row("CodArticulo")), MsgBoxStyle.Critical)
                    Continue For
                End If
                ' A NULL Compuesto is read as False, so the article is handled as a simple one.
                If ExtraeCampo(RsArticulo.Tables(0).Rows(0)("Compuesto"), False) = False Then
                    ConsultaSQL("select * from stock where  codarticulo='" + TextoSQL(ExtraeCampo(Row("CodArticulo"))) + _
                                  "' and codalmacen='" + TextoSQL(ExtraeCampo(Row("CodAlmacen"))) + _
                                  "' and IsNull(GrupoTallas,'')='" + TextoSQL(ExtraeCampo(Row("GrupoTallas"))) + _
                                  "' and IsNull(Talla,'')='" + TextoSQL(ExtraeCampo(Row("Talla"))) + _
                                  "' and IsNull(CodEnvase,'')='" + TextoSQL(ExtraeCampo(Row("CodEnvase"))) + "' ", RsAux)
                    If RsAux.Tables(0).Rows.Count > 0 Then
                        ' The new quantity is current stock minus the line quantity, with NULL
                        ' counted as 0; stock 10 and a line of 3 give 7, and the result may go
                        ' negative.
                        Dim Stok As Double = ExtraeCampo(RsAux.Tables(0).Rows(0)("Cantidad"), 0) - ExtraeCampo(Row("Cantidad"), 0)
                        ' Str writes the number with a period as decimal separator, whatever the
                        ' regional settings.
                        EjecutaSQL("update stock set cantidad='" & Str(Stok) & "' where  codarticulo='" + TextoSQL(ExtraeCampo(Row("CodArticulo"))) + _
                                  "' and codalmacen='" + TextoSQL(ExtraeCampo(Row("CodAlmacen"))) + _
                                  "' and IsNull(GrupoTallas,'')='" + TextoSQL(ExtraeCampo(Row("GrupoTallas"))) + _
                                  "' and IsNull(Talla,'')='" + TextoSQL(ExtraeCampo(Row("Talla"))) + _
                                  "' and IsNull(CodEnvase,'')='" + TextoSQL(ExtraeCampo(Row("CodEnvase"))) + "' ", True)
                    Else
                        ' With no stock row nothing is subtracted; the user only gets a message
                        ' naming the article, the warehouse and, when set, the size and container.
                        MsgBox("No se encuentra el stock del artículo: " + ExtraeCampo(Row("CodArticulo")) + _
                                "  en el almacen=" + ExtraeCampo(Row("CodAlmacen")) + _
                                IIf(ExtraeCampo(Row("GrupoTallas")) <> "", " para la talla '" & ExtraeCampo(Row("Talla")) & "'", "") + _
                                IIf(ExtraeCampo(Row("CodEnvase")) <> "", " para el envase '" & ExtraeCampo(Row("CodEnvase")) & "'", ""), MsgBoxStyle.Critical)
                    End If
                Else
                    ' LstCompuesto holds code$quantity entries separated by |; for example,
                    ' "A1$2|B7$0.5|" yields A1, B7 and a trailing empty entry.
                    Dim LineasCompuesto() As String = ExtraeCampo(RsArticulo.Tables(0).Rows(0)("LstCompuesto")).split("|")
                    For Each LineaCompuesto As String In LineasCompuesto
                        ' Empty entries, such as the one after a trailing |, are skipped; every
                        ' other entry must contain a $ for index (1) to exist.
                        If LineaCompuesto <> "" Then
                            Dim CodCompuesto As String = LineaCompuesto.Split("$")(0)
                            Dim CantCompuesto As String = LineaCompuesto.Split("$")(1)
                            ConsultaSQL("select * from stock where  codarticulo='" + TextoSQL(CodCompuesto) + _
                                        "' and codalmacen='" + TextoSQL(ExtraeCampo(Row("CodAlmacen"))) + _
                                        "' and IsNull(GrupoTallas,'')='" + TextoSQL(ExtraeCampo(Row("GrupoTallas"))) + _
                                        "' and IsNull(Talla,'')='" + TextoSQL(ExtraeCampo(Row("Talla"))) + _
                                        "' and IsNull(CodEnvase,'')='" + TextoSQL(ExtraeCampo(Row("CodEnvase"))) + "' ", RsAux)
                            If RsAux.Tables(0).Rows.Count > 0 Then
                                ' Each component loses the line quantity times its per-unit
                                ' quantity, with the string converted implicitly; a line of 4 with
                                ' A1$2 takes 8 from A1. Components use the parent line's
                                ' warehouse, size and container keys.
                                Dim Stok As Double = ExtraeCampo(RsAux.Tables(0).Rows(0)("Cantidad"), 0) - (ExtraeCampo(Row("Cantidad"), 0) * CantCompuesto)
                                EjecutaSQL("update stock set cantidad='" & Str(Stok) & "' where  codarticulo='" + TextoSQL(CodCompuesto) + _
                                          "' and codalmacen='" + TextoSQL(ExtraeCampo(Row("CodAlmacen"))) + _
                                          "' and IsNull(GrupoTallas,'')='" + TextoSQL(ExtraeCampo(Row("GrupoTallas"))) + _
                                          "' and IsNull(Talla,'')='" + TextoSQL(ExtraeCampo(Row("Talla"))) + _
                                          "' and IsNull(CodEnvase,'')='" + TextoSQL(ExtraeCampo(Row("CodEnvase"))) + "' ", True)
                            Else
                                MsgBox("No se encuentra el stock del artículo: " + CodCompuesto + _
                                       "  en el almacen=" + ExtraeCampo(Row("CodAlmacen")) + _
                                       IIf(ExtraeCampo(Row("GrupoTallas")) <> "", " para la talla '" & ExtraeCampo(Row("Talla")) & "'", "") + _
                                       IIf(ExtraeCampo(Row("CodEnvase")) <> "", " para el envase '" & ExtraeCampo(Row("CodEnvase")) & "'", ""), MsgBoxStyle.Critical)
                            End If

                        End If
                    Next

                End If
                ' RsAux is reused for every line, so it is emptied before the next query.
                If RsAux IsNot Nothing Then RsAux.Clear()
            End If

        Next
        RsProductos.Clear()
    End Sub
    ''' <summary>
    ''' Doubles single quotes so any value can sit inside a quoted SQL literal: O'Neil becomes
    ''' O''Neil, and Nothing becomes an empty string.
    ''' </summary>
    Private Shared Function TextoSQL(ByVal Valor As Object) As String
        Return Convert.ToString(Valor).Replace("'", "''")
    End Function
    Public Sub Abrir()
        Dim frmC As New FrmEntradasAbrir
        frmC.Owner = Me
        ' Only an OK result opens the chosen entry; cancelling leaves the form unchanged.
        If frmC.ShowDialog = Windows.Forms.DialogResult.OK Then
            AbrirAlbaran(frmC.NEntrada, frmC.Serie)
        End If
    End Sub


End Class
