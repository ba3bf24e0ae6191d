' Adds an article to the open ticket, either from the code typed in txtBuscarCodigo or, when that
' box is empty, from the article search form. A typed code is tried in turn against the article's
' own barcode, the extra barcodes table, the per-size barcodes table and the own price codes, and
' the first match fills the BuscaArticulo record. The article is then read again by CodArticulo
' and shown on the form, and its size or price variant is resolved according to VersionTPV.
' Buttons painted Brown act as pending prompts for quantity, price, description and warehouse,
' opened as modal dialogs in that order. Gifts are then counted, lines are written with
' AñadirLinTicket, totals are recalculated, and BuscaArticulo is cleared after a completed
' addition.
Option Strict Off
Option Explicit On
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System
Imports Microsoft.Win32
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Public Class frmTPV
    Inherits System.Windows.Forms.Form

    'EVENTOS
    Private Sub btnAñadir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAñadir.Click
        ' ContLin is reused as the row counter for every grid filled or searched below, so its
        ' value is never carried from one block to the next.
        Dim ContLin As Integer
        ' Campos is filled again by every ConsultaSQL call in this handler, so each query replaces
        ' the result of the one before it.
        Dim Campos As New DataSet
        Dim i As Integer
        Dim reg As DataRow
        Dim Articulo As String
        Dim Precio As String

        ' CodAlmacen and Talla are passed to AñadirLinTicket. Talla is only set on the size path,
        ' so it stays empty for articles sold without sizes.
        Dim CodAlmacen As String = ""
        Dim Talla As String = ""
        ' These start from the article row and may be replaced by the PreciosArticulos row when a
        ' version 4 price variant is used.
        Dim ImpuestosLinea As Decimal
        Dim RecargoVentaLinea As Decimal

        ' Mid returns an empty string when the start position is past the end of the text. Any
        ' seller button text of 17 characters or fewer therefore counts as no seller chosen, and
        ' adding is blocked.
        If VB.Mid(btnVendedor.Text, 18, 2) = "" Then
            MsgBox("SELECCIONE UN VENDEDOR PARA INTRODUCIR ARTÍCULOS", MsgBoxStyle.Exclamation)
            SetFocus2(txtBuscarCodigo)
            Exit Sub
        End If
        ' The middle dot is turned into "#" before any lookup, and the box is updated too, so both
        ' the queries and the user see the normalised code.
        txtBuscarCodigo.Text = VB.Replace(txtBuscarCodigo.Text, "·", "#")
        If txtBuscarCodigo.Text <> "" Then
            ' First lookup, against the barcode stored on the article itself. Only row 0 of the
            ' result is used if several articles share the code.
            ConsultaSQL("SELECT Articulos.CodArticulo,Articulos.Nombre,Familias.Familia,Marcas.Marca,Articulos.UsarPrecios FROM Articulos LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca=Marcas.Codigo LEFT OUTER JOIN Familias ON Articulos.CodigoFam=Familias.Codigo WHERE CodigoBarras='" & VB.Replace(txtBuscarCodigo.Text, "'", "''") & "'", Campos)
            If Campos.Tables(0).Rows.Count > 0 Then
                BuscaArticulo.CodArticulo = ExtraeCampo(Campos.Tables(0).Rows(0).Item(0))
                BuscaArticulo.Nombre = ExtraeCampo(Campos.Tables(0).Rows(0).Item(1))
                BuscaArticulo.Familia = ExtraeCampo(Campos.Tables(0).Rows(0).Item(2))
                BuscaArticulo.Marca = ExtraeCampo(Campos.Tables(0).Rows(0).Item(3))
                ' Codes found by barcode carry no price variant, so CodPrecio is emptied.
                ' GrupoTallas and Talla are left as BuscaArticulo already held them.
                BuscaArticulo.CodPrecio = ""
                BuscaArticulo.UsarPrecios = ExtraeCampo(Campos.Tables(0).Rows(0).Item("UsarPrecios"), False)
            Else
                ' Second lookup, against the separate CodigosBarras table, reached only when no
                ' article holds the code as its main barcode.
                ConsultaSQL("SELECT Articulos.CodArticulo,Articulos.Nombre,Familias.Familia,Marcas.Marca,Articulos.UsarPrecios FROM Articulos LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca=Marcas.Codigo LEFT OUTER JOIN Familias ON Articulos.CodigoFam=Familias.Codigo LEFT OUTER JOIN CodigosBarras ON Articulos.CodArticulo=CodigosBarras.CodArticulo WHERE CodigosBarras.CodigoBarras='" & VB.Replace(txtBuscarCodigo.Text, "'", "''") & "'", Campos)
                If Campos.Tables(0).Rows.Count > 0 Then
                    BuscaArticulo.CodArticulo = ExtraeCampo(Campos.Tables(0).Rows(0).Item(0))
                    BuscaArticulo.Nombre = ExtraeCampo(Campos.Tables(0).Rows(0).Item(1))
                    BuscaArticulo.Familia = ExtraeCampo(Campos.Tables(0).Rows(0).Item(2))
                    BuscaArticulo.Marca = ExtraeCampo(Campos.Tables(0).Rows(0).Item(3))
                    BuscaArticulo.CodPrecio = ""
                    BuscaArticulo.UsarPrecios = ExtraeCampo(Campos.Tables(0).Rows(0).Item("UsarPrecios"), False)
                Else
                    ' Third lookup, against the per-size barcode table. A hit here also fixes the
                    ' size, so the size dialog further down is skipped because BuscaArticulo.Talla
                    ' is no longer empty.
                    ConsultaSQL("SELECT Articulos.CodArticulo,Articulos.Nombre,Familias.Familia,Marcas.Marca,Articulos.UsarTallas,Articulos.GrupoTallas,CodigosBarrasT.Talla,Articulos.UsarPrecios FROM Articulos LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca=Marcas.Codigo LEFT OUTER JOIN Familias ON Articulos.CodigoFam=Familias.Codigo LEFT OUTER JOIN CodigosBarrasT ON Articulos.CodArticulo=CodigosBarrasT.CodArticulo WHERE CodigosBarrasT.CodBarras='" & VB.Replace(txtBuscarCodigo.Text, "'", "''") & "'", Campos)
                    If Campos.Tables(0).Rows.Count > 0 Then
                        BuscaArticulo.CodArticulo = ExtraeCampo(Campos.Tables(0).Rows(0).Item(0))
                        BuscaArticulo.Nombre = ExtraeCampo(Campos.Tables(0).Rows(0).Item(1))
                        BuscaArticulo.Familia = ExtraeCampo(Campos.Tables(0).Rows(0).Item(2))
                        BuscaArticulo.Marca = ExtraeCampo(Campos.Tables(0).Rows(0).Item(3))
                        BuscaArticulo.GrupoTallas = ExtraeCampo(Campos.Tables(0).Rows(0).Item("GrupoTallas"))
                        BuscaArticulo.Talla = ExtraeCampo(Campos.Tables(0).Rows(0).Item("Talla"))
                        BuscaArticulo.CodPrecio = ""
                        BuscaArticulo.UsarPrecios = ExtraeCampo(Campos.Tables(0).Rows(0).Item("UsarPrecios"), False)
                    Else

                        ' Todo lo relacionado con códigos propios
                        ConsultaSQL("SELECT Articulos.CodArticulo,Articulos.Nombre,Familias.Familia,Marcas.Marca,PreciosArticulos.CodPropio,Articulos.UsarPrecios FROM Articulos LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca=Marcas.Codigo LEFT OUTER JOIN Familias ON Articulos.CodigoFam=Familias.Codigo LEFT OUTER JOIN PreciosArticulos ON Articulos.CodArticulo=PreciosArticulos.CodArticulo WHERE UPPER(PreciosArticulos.CodPropio)=UPPER('" & VB.Replace(txtBuscarCodigo.Text, "'", "''") & "')", Campos)
                        If Campos.Tables(0).Rows.Count > 0 Then
                            BuscaArticulo.CodArticulo = ExtraeCampo(Campos.Tables(0).Rows(0).Item(0))
                            BuscaArticulo.Nombre = ExtraeCampo(Campos.Tables(0).Rows(0).Item(1))
                            BuscaArticulo.Familia = ExtraeCampo(Campos.Tables(0).Rows(0).Item(2))
                            BuscaArticulo.Marca = ExtraeCampo(Campos.Tables(0).Rows(0).Item(3))
                            BuscaArticulo.GrupoTallas = ""
                            BuscaArticulo.Talla = ""
                            BuscaArticulo.CodBarras = ""
                            BuscaArticulo.CodPropio = ""
                            BuscaArticulo.CodPrecio = ExtraeCampo(Campos.Tables(0).Rows(0).Item(4))
                            BuscaArticulo.UsarPrecios = ExtraeCampo(Campos.Tables(0).Rows(0).Item(5), False)
                        Else
                            ' No lookup matched, so every field is emptied. The empty CodArticulo
                            ' makes the rest of the handler do nothing beyond this message.
                            BuscaArticulo.CodArticulo = ""
                            BuscaArticulo.Nombre = ""
                            BuscaArticulo.Familia = ""
                            BuscaArticulo.Marca = ""
                            BuscaArticulo.GrupoTallas = ""
                            BuscaArticulo.Talla = ""
                            BuscaArticulo.CodBarras = ""
                            BuscaArticulo.CodPropio = ""
                            BuscaArticulo.CodPrecio = ""
                            BuscaArticulo.UsarPrecios = False
                            ' The search box is already known to be non-empty inside this branch,
                            ' so the message is always shown here.
                            If txtBuscarCodigo.Text <> "" Then
                                MsgBox("No existe el Articulo Especificado", MsgBoxStyle.Information)
                                SetFocus2(txtBuscarCodigo)
                            End If
                        End If
                    End If
                End If
            End If
        Else

            ' With an empty search box the search form is shown modally. The code after it relies
            ' only on BuscaArticulo.CodArticulo, and if that is still empty after the form closes,
            ' nothing is added.
            Dim Buscador As New frmBusArt1

            Buscador.Owner = Me
            Buscador.Descatalogados = False
            Buscador.ShowDialog()


        End If
        If BuscaArticulo.CodArticulo <> "" Then
            ' Example: "12345" is stored as " 12345", six characters. The padded value is also the
            ' one used in the query below and in the ticket line.
            If VB.Len(BuscaArticulo.CodArticulo) = 5 Then BuscaArticulo.CodArticulo = " " & BuscaArticulo.CodArticulo ' PARA QUE SALGA EL CODIGO BIEN AL HACER RECLAMACIÓN DE GARANTIA
            ' The article is read again by code to get the selling fields. The CASE picks the
            ' price column by precioactual: '0' gives PVP, '1' PVP1, '2' PVP2, '3' PVP3. Any other
            ' value yields NULL for PVP.
            ConsultaSQL("SELECT Articulos.Nombre,Articulos.CodigoBarras,Articulos.CodArticulo,Articulos.RefFab,CASE precioactual WHEN '0' THEN PVP WHEN '1' THEN PVP1 WHEN '2' THEN PVP2 WHEN '3' THEN PVP3 END as PVP,Articulos.Descripcion,Articulos.Observaciones,Articulos.PedirCantidad,Articulos.PedirPrecio,Articulos.PedirDescripcion,Articulos.UsarTallas as UsarTallas,Articulos.GrupoTallas as GrupoTallas,Articulos.Impuestos as Impuestos,Articulos.RecargoVenta FROM Articulos WHERE Articulos.CodArticulo='" & VB.Replace(BuscaArticulo.CodArticulo, "'", "''") & "'", Campos)
            If Campos.Tables(0).Rows.Count > 0 Then

                ' The last-sale panel and its totals are cleared and the article panel is shown
                ' before the rows are processed.
                gbUltimaVenta.Visible = False
                gbArticulo.Visible = True
                lblTotalUltima.Text = ""
                lbEntregaTarjeta.Text = ""
                lbEntregaEfectivo.Text = ""
                lblDevolucion.Text = ""

                ' Each returned row goes through the whole prompt-and-add sequence below. The
                ' quantity starts at 1 for every row.
                For Each reg In Campos.Tables(0).Rows
                    Dim CantidadArticulos As Decimal = 1
                    Dim ContP As Integer
                    Dim CodPrecio As String = ""
                    Dim regAux As DataRow

                    ' Only version 4 articles that use price variants carry a price code into the
                    ' ticket line. Otherwise CodPrecio stays empty.
                    If (VersionTPV = 4) And (BuscaArticulo.UsarPrecios = True) Then
                        CodPrecio = BuscaArticulo.CodPrecio
                    End If
                    ' lblCdArticulo holds the code used by the warehouse, stock and gift calls and
                    ' by AñadirLinTicket below.
                    lblCdArticulo.Text = reg.Item("CodArticulo")
                    lbArticulo.Text = ExtraeCampo(reg.Item("Nombre"))
                    ' Articulo and Precio start from the shown values but can later be replaced by
                    ' the description and price dialogs, which do not change the labels.
                    Articulo = lbArticulo.Text

                    lbPrecio.Text = ExtraeCampo(reg.Item("PVP"))
                    Precio = lbPrecio.Text


                    ImpuestosLinea = ExtraeCampo(reg.Item("Impuestos"), 0)
                    RecargoVentaLinea = ExtraeCampo(reg.Item("RecargoVenta"), 0)

                    lbDescripcion.Text = ExtraeCampo(reg.Item("Descripcion"))
                    lbCodBarras.Text = ExtraeCampo(reg.Item("CodigoBarras"))
                    lbRefFab.Text = ExtraeCampo(reg.Item("RefFab"))
                    txtObservaciones.Text = ExtraeCampo(reg.Item("Observaciones"))


                    ' A button is only switched from Navy to Brown, so a prompt already armed by
                    ' the user stays armed, and a button in any other colour is left alone. Brown
                    ' is the colour the prompt checks below look for.
                    If ExtraeCampo(reg.Item("PedirCantidad"), False) And btnCantidad.BackColor.Name = "Navy" Then
                        btnCantidad.BackColor = Color.Brown
                    End If
                    If ExtraeCampo(reg.Item("PedirPrecio"), False) And btnModificar.BackColor.Name = "Navy" Then
                        btnModificar.BackColor = Color.Brown
                    End If
                    If ExtraeCampo(reg.Item("PedirDescripcion"), False) And btnDescripcion.BackColor.Name = "Navy" Then
                        btnDescripcion.BackColor = Color.Brown
                    End If

                    ' In version 2 the size panel replaces the warehouse grid for articles that
                    ' use sizes. A size found through a size barcode is shown only when the
                    ' article also has a size group.
                    If VersionTPV = 2 Then
                        Tabla.Visible = Not ExtraeCampo(reg.Item("UsarTallas"), False)
                        PanelTallas.Visible = ExtraeCampo(reg.Item("UsarTallas"), False)
                        lblGrupoTallas.Text = ExtraeCampo(reg.Item("GrupoTallas"))

                        If BuscaArticulo.Talla <> "" And lblGrupoTallas.Text <> "" Then
                            lblTalla.Text = BuscaArticulo.Talla
                        Else
                            lblTalla.Text = ""
                        End If

                    ElseIf (VersionTPV = 4) And (BuscaArticulo.UsarPrecios) Then
                        If BuscaArticulo.CodPrecio <> "" Then
                            ' This call refills Campos, the same DataSet whose first table the
                            ' enclosing loop is iterating.
                            ConsultaSQL("SELECT PVP,TipoIvaVenta FROM PreciosArticulos WHERE CodArticulo='" & VB.Replace(BuscaArticulo.CodArticulo, "'", "''") & "' and CodPropio='" & VB.Replace(BuscaArticulo.CodPrecio, "'", "''") & "'", Campos)
                            If Campos.Tables(0).Rows.Count > 0 Then
                                For Each regAux In Campos.Tables(0).Rows
                                    ' A zero or missing price leaves the price label empty rather
                                    ' than showing 0. Otherwise the price is formatted with
                                    ' DecimVenta.
                                    lbPrecio.Text = IIf(ExtraeCampo(regAux.Item(0), 0) <> 0, Format(ExtraeCampo(regAux.Item(0), 0), DecimVenta), "")
                                    Precio = lbPrecio.Text
                                    ImpuestosLinea = ExtraeCampo(regAux.Item("TipoIvaVenta"), 0)
                                Next
                            End If
                        Else
                            ' With no price code, the variant with the highest BaseImpVenta is
                            ' taken, and its CodPropio becomes the line's price code.
                            ConsultaSQL("SELECT TOP 1 PVP,CodPropio,TipoIvaVenta FROM PreciosArticulos WHERE CodArticulo='" & VB.Replace(BuscaArticulo.CodArticulo, "'", "''") & "' ORDER BY BaseImpVenta DESC", Campos)
                            If Campos.Tables(0).Rows.Count > 0 Then
                                For Each regAux In Campos.Tables(0).Rows
                                    lbPrecio.Text = IIf(ExtraeCampo(regAux.Item(0), 0) <> 0, Format(ExtraeCampo(regAux.Item(0), 0), DecimVenta), "")
                                    Precio = lbPrecio.Text
                                    CodPrecio = ExtraeCampo(regAux.Item("CodPropio"))
                                    ImpuestosLinea = ExtraeCampo(regAux.Item("TipoIvaVenta"), 0)
                                Next
                            End If
                        End If
                    End If

                    ' After this call, the code below treats Tabla as a grid whose row 0 is a
                    ' header and whose column 1 holds the warehouse code of each row.
                    ActualizarAlmacenes(lblCdArticulo.Text)

                    ' Quantity prompt. If the user cancels or enters a non-numeric value, the
                    ' quantity stays 1. A ticked return box negates it, so 3 becomes -3.
                    If btnCantidad.BackColor.Name = Color.Brown.Name Then
                        Dim dialogo As New dlgModCantidad
                        dialogo.Owner = Me
                        dialogo.txtCantidad.Text = CantidadArticulos
                        dialogo.ShowDialog()
                        If dialogo.Aceptar Then
                            If IsNumeric(dialogo.txtCantidad.Text) Then
                                CantidadArticulos = CDec(dialogo.txtCantidad.Text)
                                If dialogo.ckDevolucion.Checked Then ' Es de devolucion
                                    CantidadArticulos = CantidadArticulos * -1
                                End If
                            End If
                        End If
                    End If

                    If btnModificar.BackColor.Name = Color.Brown.Name Then ' si lleva el botón de modificar Precio y al introducir el artículo lleva una cantidad asignada le pregunta el precio, a si que el usuario tiene que tener cuidado si le pide antes la cantidad que la pida despues del precio.
                        ' Only the line price Precio changes. The value kept is the dialog's
                        ' lblPrecio text, taken once txtPrecio passes IsNumeric, and lbPrecio
                        ' keeps the catalogue price.
                        Dim dialogo As New dlgModPrecio
                        dialogo.Owner = Me
                        dialogo.txtPrecio.Text = lbPrecio.Text
                        dialogo.ShowDialog()
                        If dialogo.Aceptar Then
                            If IsNumeric(dialogo.txtPrecio.Text) Then
                                Precio = dialogo.lblPrecio.Text
                            End If
                        End If
                    End If
                    If btnDescripcion.BackColor.Name = Color.Brown.Name Then
                        ' The edited description replaces only the ticket line text, while
                        ' lbArticulo still shows the catalogue name.
                        Dim dialogo As New dlgModDescripcion
                        dialogo.Owner = Me
                        dialogo.txtDescripcion.Text = lbArticulo.Text
                        dialogo.ShowDialog()
                        If dialogo.Aceptar Then
                            Articulo = dialogo.txtDescripcion.Text
                        End If
                    End If
                    ' The main grid's current row is saved before the warehouse prompt, because
                    ' copying the grid moves Tabla.Row through every cell.
                    CodAlmacen = ""
                    Dim ordSel As Integer
                    ordSel = Tabla.Row
                    Dim CamposAlmacen As New DataSet
                    If btnAlmacen.BackColor.Name = Color.Brown.Name Then
                        Dim dialogo As New dlgModAlmacen

                        dialogo.Owner = Me

                        ' For a size article, the warehouse list is built from the warehouses that
                        ' have stock rows for the article, with row 0 as the header and codes in
                        ' column 1.
                        If (VersionTPV = 2) And PanelTallas.Visible = True Then
                            dialogo.Tabla.Redraw = False
                            ConsultaSQL("SELECT Stock.CodAlmacen,Almacenes.Nombre FROM Stock LEFT OUTER JOIN Almacenes ON Stock.CodAlmacen=Almacenes.Codigo WHERE Stock.CodArticulo='" & VB.Replace(lblCdArticulo.Text, "'", "''") & "' GROUP BY Stock.CodAlmacen,Almacenes.Nombre", CamposAlmacen)
                            If CamposAlmacen.Tables(0).Rows.Count > 0 Then
                                dialogo.Tabla.Rows = CamposAlmacen.Tables(0).Rows.Count + 1
                                dialogo.Tabla.Cols = 3
                                dialogo.Tabla.set_TextMatrix(0, 1, "Cod.Alm.")
                                dialogo.Tabla.set_TextMatrix(0, 2, "Almacen")
                                dialogo.Tabla.set_ColWidth(0, 300)
                                dialogo.Tabla.set_ColWidth(1, 800)
                                dialogo.Tabla.set_ColWidth(2, 4000)
                                ContLin = 1
                                For Each regAux In CamposAlmacen.Tables(0).Rows
                                    dialogo.Tabla.set_TextMatrix(ContLin, 1, ExtraeCampo(regAux.Item(0)))
                                    dialogo.Tabla.set_TextMatrix(ContLin, 2, ExtraeCampo(regAux.Item(1)))
                                    ContLin = ContLin + 1
                                Next
                            Else
                                ' With no stock rows, the single data row has an empty code.
                                ' Accepting it leaves CodAlmacen empty, and the size path below
                                ' then falls back to AlmacenDefecto.
                                dialogo.Tabla.Rows = 2
                                dialogo.Tabla.Cols = 3
                                dialogo.Tabla.set_TextMatrix(1, 1, "")
                                dialogo.Tabla.set_TextMatrix(1, 2, "<SIN ALMACEN>")
                            End If

                            ' Buscar el almacen por defecto del vendedor en la tabla
                            dialogo.Tabla.Col = 1
                            ' The seller's default warehouse is preselected when it is in the
                            ' list. Otherwise the first data row is preselected.
                            Dim Encontrado As Boolean = False
                            For ContLin = 1 To dialogo.Tabla.Rows - 1
                                If dialogo.Tabla.get_TextMatrix(ContLin, 1) = AlmacenDefecto Then
                                    dialogo.Tabla.Row = ContLin
                                    Encontrado = True
                                    Exit For
                                End If
                            Next
                            If Not Encontrado And dialogo.Tabla.Rows > 1 Then
                                dialogo.Tabla.Row = 1
                            End If

                            dialogo.Tabla.Redraw = True

                            dialogo.ShowDialog()
                            If dialogo.Aceptar Then
                                ' Row 0 is the header, so only a data row gives a warehouse code.
                                If dialogo.Tabla.Row >= 1 Then CodAlmacen = dialogo.Tabla.get_TextMatrix(dialogo.Tabla.Row, 1)
                            End If

                        Else

                            ' For articles without sizes, the main grid is copied into the dialog
                            ' cell by cell. Row and Col are set before each copy because
                            ' CellBackColor works on the current cell, and redrawing is paused
                            ' during the copy.
                            dialogo.Tabla.Rows = Tabla.Rows
                            dialogo.Tabla.Cols = Tabla.Cols
                            Tabla.Redraw = False
                            For i = 0 To Tabla.Cols - 1
                                dialogo.Tabla.set_ColWidth(i, Tabla.get_ColWidth(i))

                                Tabla.Col = i
                                dialogo.Tabla.Col = i
                                For ContLin = 0 To Tabla.Rows - 1
                                    Tabla.Row = ContLin
                                    dialogo.Tabla.Row = ContLin
                                    dialogo.Tabla.set_TextMatrix(ContLin, i, Tabla.get_TextMatrix(ContLin, i))
                                    dialogo.Tabla.CellBackColor = Tabla.CellBackColor
                                Next
                            Next
                            Tabla.Col = 1
                            dialogo.Tabla.Col = 1
                            ' The saved row is restored in both grids, so the dialog opens on the
                            ' row that was selected before the copy.
                            Tabla.Row = ordSel
                            dialogo.Tabla.Row = ordSel
                            Tabla.Redraw = True
                            dialogo.ShowDialog()
                            If dialogo.Aceptar Then
                                If dialogo.Tabla.Row >= 1 Then
                                    ' The main grid is moved to the chosen row, because the
                                    ' non-size paths below read the warehouse from Tabla's current
                                    ' row, not from CodAlmacen.
                                    Tabla.Row = dialogo.Tabla.Row
                                    CodAlmacen = Tabla.get_TextMatrix(Tabla.Row, 1)
                                End If
                            End If
                        End If
                    End If

                    ' Without the size panel, a grid with at most the header row has no warehouse
                    ' to take stock from, so processing of this and any later rows stops.
                    If PanelTallas.Visible = False AndAlso (Tabla.Rows = 1 Or Tabla.Rows = 0) Then
                        Exit For
                    End If
                    If lbArticulo.Text = "" Then
                        MsgBox("Seleciona el artículo y el almacén del que va a ser descontado.", MsgBoxStyle.Exclamation)
                        SetFocus2(txtBuscarCodigo)
                        Exit For
                    End If
                    If VersionTPV = 2 Then
                        If PanelTallas.Visible = True Then ' Si hay selección de tallas
                            ' When no warehouse was chosen, the default warehouse is used if it
                            ' has stock rows, then the first warehouse with stock, then the
                            ' default anyway. Example: stock in "02" and "05" with default "05"
                            ' gives "05". With default "01" it gives "02".
                            If CodAlmacen = "" Then
                                ConsultaSQL("SELECT CodAlmacen FROM Stock WHERE CodArticulo='" & VB.Replace(lblCdArticulo.Text, "'", "''") & "' GROUP BY CodAlmacen", CamposAlmacen)
                                If CamposAlmacen.Tables(0).Rows.Count > 0 Then
                                    For Each regAux In CamposAlmacen.Tables(0).Rows
                                        If ExtraeCampo(regAux.Item(0)) = AlmacenDefecto Then
                                            CodAlmacen = AlmacenDefecto
                                            Exit For
                                        End If
                                    Next
                                    If CodAlmacen <> AlmacenDefecto Then
                                        For Each regAux In CamposAlmacen.Tables(0).Rows
                                            CodAlmacen = ExtraeCampo(regAux.Item(0))
                                            Exit For
                                        Next
                                    End If
                                    If CodAlmacen = "" Then CodAlmacen = AlmacenDefecto
                                Else
                                    CodAlmacen = AlmacenDefecto
                                End If

                            End If
                            lblCodAlmacen.Text = CodAlmacen

                            ' Setting the label to empty and back makes its text change twice even
                            ' when the size is the same.
                            Dim TallaAux As String
                            TallaAux = lblTalla.Text
                            lblTalla.Text = ""
                            lblTalla.Text = TallaAux
                            ' The size is asked for only when no size barcode supplied it. The
                            ' typed size, trimmed, must equal the text of one of the dialog's list
                            ' items.
                            If BuscaArticulo.Talla = "" Then
                                Dim Dialogo As New dlgIndicarTalla
                                Dialogo.Owner = Me


                                Dialogo.GrupoTallas = lblGrupoTallas.Text
                                Dialogo.ShowDialog()
                                Dim Enc As Boolean = False
                                For ContLin = 0 To Dialogo.Tabla.Items.Count - 1
                                    If Dialogo.Tabla.Items.Item(ContLin).Text = Trim(Dialogo.txtTalla.Text) Then
                                        lblTalla.Text = Dialogo.txtTalla.Text
                                        Enc = True
                                        Exit For
                                    End If
                                Next
                                If Enc Then ' si se ha introducido una talla correcta
                                    'Si cojo el combo sin lista el texto lo refresca, si esta en modo lista hay que asignar el valor del text al link
                                    lblTalla.Text = Trim(Dialogo.txtTalla.Text)
                                Else
                                    lblTalla.Text = ""
                                    lblCantidad.Text = ""
                                    lblMinimo.Text = ""
                                    lblDiferencia.Text = ""
                                    MsgBox("La talla seleccionada no es correcta. No se ha introducido el articulo", MsgBoxStyle.Exclamation)
                                    SetFocus2(txtBuscarCodigo)
                                    Exit Sub

                                End If
                            End If


                            Talla = lblTalla.Text

                        Else ' si no hay seleccion de tallas
                            ' The article has no sizes, so the size labels are emptied and the
                            ' warehouse is read from the main grid's current row.
                            lblGrupoTallas.Text = ""
                            lblNomGrupoTallas.Text = ""
                            lblTalla.Text = ""
                            lblCantidad.Text = ""
                            lblMinimo.Text = ""
                            lblDiferencia.Text = ""
                            CodAlmacen = Tabla.get_TextMatrix(Tabla.Row, 1)
                        End If




                    Else
                        ' In every version other than 2, sizes are not used, and the warehouse
                        ' always comes from the main grid's current row.
                        lblGrupoTallas.Text = ""
                        lblNomGrupoTallas.Text = ""
                        lblTalla.Text = ""
                        lblCantidad.Text = ""
                        lblMinimo.Text = ""
                        lblDiferencia.Text = ""
                        CodAlmacen = Tabla.get_TextMatrix(Tabla.Row, 1)
                    End If


                    ' regalo
                    Dim Regalos As Integer = 0
                    ' Gifts are only checked when a client is set in the button's Tag.
                    ' CalcularRegalo is asked once per unit with the unit's position. A negative
                    ' quantity runs no iterations, so returns never get gifts.
                    If btnCliente.Tag <> "" Then
                        For ContP = 1 To CantidadArticulos
                            If CalcularRegalo(lblCdArticulo.Text, btnCliente.Tag, lstTicket1.Rows.Count - 1, ContP) Then
                                Regalos += 1
                            End If
                        Next
                    End If

                    ' Example: 3 units with 1 gift give a charged line of 2 followed by a line of
                    ' 1. When every unit is a gift, only the gift line is written.
                    If CantidadArticulos - Regalos <> 0 Then AñadirLinTicket(CStr(CantidadArticulos - Regalos), Articulo, Precio, lblCdArticulo.Text, CodAlmacen, lblGrupoTallas.Text, Talla, CodPrecio, ImpuestosLinea, RecargoVentaLinea)

                    If Regalos > 0 Then
                        AñadirLinTicket(CStr(Regalos), Articulo, Precio, lblCdArticulo.Text, CodAlmacen, lblGrupoTallas.Text, Talla, CodPrecio, ImpuestosLinea, RecargoVentaLinea)
                        ' The index is read after the gift line has been added, so it is computed
                        ' against the grid that already includes that line.
                        NoCobrarLinea(lstTicket1.Rows.Count - 2)
                    End If

                    ' Totals are recalculated after each row, and the search box takes the focus
                    ' again for the next scan.
                    Calcular()

                    SetFocus2(txtBuscarCodigo)
                    btnCancelar.PerformClick()
                Next
            End If

            ' BuscaArticulo is cleared after every found article, including UsarPeso, which this
            ' handler never sets, so the next scan or search starts from an empty record.
            BuscaArticulo.CodArticulo = ""
            BuscaArticulo.Nombre = ""
            BuscaArticulo.Familia = ""
            BuscaArticulo.Marca = ""
            BuscaArticulo.GrupoTallas = ""
            BuscaArticulo.Talla = ""
            BuscaArticulo.UsarPeso = False
            BuscaArticulo.UsarPrecios = False
            BuscaArticulo.CodPrecio = ""

        End If

    End Sub

End Class
