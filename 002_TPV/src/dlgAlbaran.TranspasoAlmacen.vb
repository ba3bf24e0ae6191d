' Applies a transfer delivery note to stock, moving quantities between warehouses, and then
' exports the note as a sectioned text file. TranspasarAlbaran walks the lines of the form's Tabla
' list view inside one SQL transaction. For each line it adds the quantity to the origin warehouse
' passed in and subtracts it from the destination warehouse held on the line. It inserts Stock
' rows that do not exist yet and updates the rest, with ParametrosStock filling the shared
' command's parameters. Only if that transaction did not fail does it offer a save dialog and
' write the header, article, family, brand, barcode, price and line sections, each opened by a
' marker wrapped in "*#" and with fields joined by "¬'".
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

#Region " Entorno TPV "

' INICIO: TPV - Entorno TPV

Partial Public Class dlgAlbaran
    Inherits System.Windows.Forms.Form

#Region " Variables "

#End Region

#Region " Funciones Publicas "

    ' Transpasa las cantidades del albaran de transpaso de un almacen a otro 
    Private Function TranspasarAlbaran(ByVal CodAlmacen As String) As Boolean
        Dim SQL As String
        Dim Cmd As SqlCommand

        Dim Registro As DataRow
        Dim Registro1 As DataRow
        Dim ListaArt As ListViewItem
        Dim Trans As SqlClient.SqlTransaction
        ' Cantidad is the line quantity parsed from column 1 of the list. CantidadCambio is its
        ' negation and is the amount added to the destination warehouse.
        Dim Cantidad As Double
        Dim CantidadCambio As Double
        Dim Precio As Double


        Dim Ds As DataSet
        Dim Ds1 As DataSet
        Dim Ds2 As DataSet
        Dim Ds3 As DataSet


        Dim Encontrado1 As Boolean
        Dim Encontrado2 As Boolean
        Dim Linea() As Object
        Dim Error_Renamed As Exception
        Dim Error_ As SqlException

        Dim Buscar2 As Boolean

        Dim i As Integer
        Dim ii As Integer
        Dim ultimo As Integer
        Dim CodEAN13 As String
        Dim Sql2 As String
        Dim jj As Integer
        Dim Error2 As Boolean

        Dim Fichero As IO.StreamWriter
        ' qFamilia and qMarca collect the distinct families and brands of the exported articles.
        ' Each array always keeps one unused trailing slot: used entries are 0 to length-2, and
        ' the next free slot is length-1.
        Dim qFamilia() As fam
        Dim miFamilia As Boolean

        Dim qMarca() As Marc
        Dim miMarca As Boolean

        Dim codFami As String
        Dim codMarc As String
        Dim nomMarca As String


        Dim nomFami As String
        Dim Encontrado As Boolean
        Dim uF As Integer
        Dim uM As Integer

        ' ArtOrigen and ArtDestino record the stock keys (article, warehouse, size group, size,
        ' container) already written in this run. They use the same spare-trailing-slot layout as
        ' qFamilia.
        Dim ArtOrigen() As Art
        Dim ArtDestino() As Art

        Dim codigoSQL As String

        Dim strSQL As String

        Dim Listado() As String

        Dim Valores As String

        Dim iii As Integer


        ' The result stays False unless the stock transaction completes. The only True return is
        ' at the end of the export branch, so a failed transfer falls through and returns this
        ' value.
        TranspasarAlbaran = False

        ' Ds is reused by the article, barcode and line queries of the export, Ds1 holds price
        ' rows, and Ds2 holds the stock snapshot loaded next.
        Ds = New DataSet
        Ds1 = New DataSet
        Ds2 = New DataSet
        Ds3 = New DataSet


        ' ****** Descontar Cantidad Albaran de transpaso Origen/Destino *************************
        ModuloComun.ConsultaSQL("SELECT DISTINCT CodArticulo,CodAlmacen,isnull(GrupoTallas,''),isnull(Talla,''),Isnull(CodEnvase,''),Cantidad,CantidadMin,CantidadAnt FROM  Stock WHERE RTRIM(CodAlmacen) <> '' AND Left(CodArticulo,1) <> ' '", Ds2)
        ' The query above snapshots every Stock row before the transaction starts. Its isnull
        ' calls turn null size group, size and container into empty strings so they compare equal
        ' to blank list-view cells. The key is set only when the snapshot has rows, and the
        ' lookups below test the same count, because Rows.Find needs a primary key.
        If Ds2.Tables(0).Rows.Count > 0 Then

            ' Article, warehouse, size group, size and container form the key, in that order.
            ' Rows.Find matches it position by position against the Linea arrays built for each
            ' line.
            Dim pk(5) As DataColumn
            pk(0) = Ds2.Tables(0).Columns(0)
            pk(1) = Ds2.Tables(0).Columns(1)
            pk(2) = Ds2.Tables(0).Columns(2)
            pk(3) = Ds2.Tables(0).Columns(3)
            pk(4) = Ds2.Tables(0).Columns(4)

            Ds2.Tables(0).PrimaryKey = pk

        End If

        ' One command on one connection serves every INSERT and UPDATE. Binding it to the
        ' transaction makes all stock changes commit or roll back together. The transaction name
        ' "Transaccion2" is the one passed to Rollback.
        Cmd = Conexion.CreateCommand
        Conexion.Open()

        Trans = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion2")
        Cmd.Connection = Conexion
        Cmd.Transaction = Trans

        Try
            ' Each list starts with a single empty slot, so the first line for a given key finds
            ' nothing and claims slot 0.
            ReDim ArtOrigen(0)
            ReDim ArtDestino(0)

            Dim Actualizado As Boolean

            ' Only rows with an article code in column 6 touch stock. Column 8 holds the
            ' destination warehouse, 7 the size group, 3 the size and 9 the container.
            For i = 0 To Tabla.Items.Count - 1
                Linea = New Object(4) {}
                If Trim(Tabla.Items.Item(i).SubItems(6).Text) <> "" Then

                    ' ********** Actualizar Stock ******************
                    If Ds2.Tables(0).Rows.Count > 0 Then
                        ' There are two lookups with the same article, size and container: the
                        ' first with the origin warehouse parameter, the second with the
                        ' destination from column 8. Reusing Linea is fine because each Find
                        ' finishes before the array is overwritten.
                        Linea(0) = Tabla.Items.Item(i).SubItems(6).Text
                        Linea(1) = CodAlmacen
                        Linea(2) = Tabla.Items.Item(i).SubItems(7).Text
                        Linea(3) = Tabla.Items.Item(i).SubItems(3).Text
                        Linea(4) = Tabla.Items.Item(i).SubItems(9).Text
                        Registro = Ds2.Tables(0).Rows.Find(Linea)

                        Linea(0) = Tabla.Items.Item(i).SubItems(6).Text
                        Linea(1) = Tabla.Items.Item(i).SubItems(8).Text
                        Linea(2) = Tabla.Items.Item(i).SubItems(7).Text
                        Linea(3) = Tabla.Items.Item(i).SubItems(3).Text
                        Linea(4) = Tabla.Items.Item(i).SubItems(9).Text
                        Registro1 = Ds2.Tables(0).Rows.Find(Linea)
                    Else
                        ' With an empty snapshot no key was set, so both rows count as absent and
                        ' the first write for each key becomes an INSERT.
                        Registro = Nothing
                        Registro1 = Nothing
                    End If

                    ' ****** Compobar Articulo origen / Destino *************************

                    ' Compruebo si ya esta en la lista de articulos transpasados en el almacen origen
                    Encontrado1 = False
                    ' The loop stops at length-2 to skip the spare slot; after two distinct keys
                    ' the length is 3 and only entries 0 and 1 are compared. This list matters
                    ' because Ds2 is not refreshed after an INSERT. Without it, a second line for
                    ' a key that was new in the snapshot would insert a duplicate row instead of
                    ' updating.
                    For ii = 0 To ArtOrigen.GetLength(0) - 2
                        If ArtOrigen(ii).CodArticulo = Tabla.Items.Item(i).SubItems(6).Text And ArtOrigen(ii).CodAlmacen = CodAlmacen And ArtOrigen(ii).GrupoTallas = Tabla.Items.Item(i).SubItems(7).Text And ArtOrigen(ii).Talla = Tabla.Items.Item(i).SubItems(3).Text And ArtOrigen(ii).CodEnvase = Tabla.Items.Item(i).SubItems(9).Text Then Encontrado1 = True
                    Next
                    If Not Encontrado1 Then
                        ' Añado el articulo a la lista
                        ArtOrigen(ArtOrigen.GetLength(0) - 1).CodArticulo = Tabla.Items.Item(i).SubItems(6).Text
                        ArtOrigen(ArtOrigen.GetLength(0) - 1).CodAlmacen = CodAlmacen
                        ArtOrigen(ArtOrigen.GetLength(0) - 1).GrupoTallas = Tabla.Items.Item(i).SubItems(7).Text
                        ArtOrigen(ArtOrigen.GetLength(0) - 1).Talla = Tabla.Items.Item(i).SubItems(3).Text
                        ArtOrigen(ArtOrigen.GetLength(0) - 1).CodEnvase = Tabla.Items.Item(i).SubItems(9).Text
                        ' Growing by one keeps a fresh empty slot at the end; for example, length
                        ' 1 becomes 2 after the first key is stored at index 0.
                        ReDim Preserve ArtOrigen(ArtOrigen.GetLength(0))
                    End If

                    ' Compruebo si ya esta en la lista de articulos transpasados en el almacen destino
                    Encontrado2 = False
                    ' This is the same duplicate check for the destination key, using the
                    ' warehouse from column 8.
                    For ii = 0 To ArtDestino.GetLength(0) - 2
                        If ArtDestino(ii).CodArticulo = Tabla.Items.Item(i).SubItems(6).Text And ArtDestino(ii).CodAlmacen = Tabla.Items.Item(i).SubItems(8).Text And ArtDestino(ii).GrupoTallas = Tabla.Items.Item(i).SubItems(7).Text And ArtDestino(ii).Talla = Tabla.Items.Item(i).SubItems(3).Text And ArtDestino(ii).CodEnvase = Tabla.Items.Item(i).SubItems(9).Text Then Encontrado2 = True
                    Next
                    If Not Encontrado2 Then
                        ArtDestino(ArtDestino.GetLength(0) - 1).CodArticulo = Tabla.Items.Item(i).SubItems(6).Text
                        ArtDestino(ArtDestino.GetLength(0) - 1).CodAlmacen = Tabla.Items.Item(i).SubItems(8).Text
                        ArtDestino(ArtDestino.GetLength(0) - 1).GrupoTallas = Tabla.Items.Item(i).SubItems(7).Text
                        ArtDestino(ArtDestino.GetLength(0) - 1).Talla = Tabla.Items.Item(i).SubItems(3).Text
                        ArtDestino(ArtDestino.GetLength(0) - 1).CodEnvase = Tabla.Items.Item(i).SubItems(9).Text
                        ReDim Preserve ArtDestino(ArtDestino.GetLength(0))
                    End If

                    ' ****** Descontar/Aumentar stock *************************

                    Cantidad = CDbl(TextoNumerico(Tabla.Items.Item(i).SubItems(1).Text, "0", -1))

                    ' The destination gets the negated quantity: for a line quantity of 5, the
                    ' origin row receives +5 and the destination row -5.
                    CantidadCambio = (Cantidad * -1)
                    ' El almacen de origen
                    If Registro Is Nothing And Not Encontrado1 Then
                        ' INSERT happens only when the key is neither in the snapshot nor already
                        ' written in this run. The new row starts with the signed quantity, while
                        ' CantidadAnt 0 and CantidadMin 1 come from ParametrosStock.
                        SQL = "INSERT INTO stock (CodArticulo,CodAlmacen,Cantidad,CantidadAnt,CantidadMin,GrupoTallas,Talla,CodEnvase) VALUES (@CodArticulo,@CodAlmacen,@Cantidad,@CantidadAnt,@CantidadMin,@GrupoTallas,@Talla,@CodEnvase)"
                        Cmd.CommandText = SQL
                        ParametrosStock(Cmd, Tabla.Items.Item(i).SubItems(6).Text, CodAlmacen, Cantidad, Tabla.Items.Item(i).SubItems(7).Text, Tabla.Items.Item(i).SubItems(3).Text, Tabla.Items.Item(i).SubItems(9).Text)
                        Cmd.ExecuteNonQuery()
                    Else
                        ' Otherwise the quantity is added inside SQL, so several lines for the
                        ' same key accumulate. The isnull comparisons follow the snapshot's
                        ' blank-for-null convention so a stored null matches an empty cell.
                        SQL = "UPDATE Stock SET Cantidad=(Cantidad + @Cantidad) WHERE CodArticulo=@CodArticulo AND CodAlmacen=@CodAlmacen AND isnull(GrupoTallas,'')=@GrupoTallas AND isnull(Talla,'')=@Talla AND isnull(CodEnvase,'')=@CodEnvase"
                        Cmd.CommandText = SQL
                        ParametrosStock(Cmd, Tabla.Items.Item(i).SubItems(6).Text, CodAlmacen, Cantidad, Tabla.Items.Item(i).SubItems(7).Text, Tabla.Items.Item(i).SubItems(3).Text, Tabla.Items.Item(i).SubItems(9).Text)
                        Cmd.ExecuteNonQuery()
                    End If

                    ' El almacen de destino
                    If Registro1 Is Nothing And Not Encontrado2 Then
                        ' The destination follows the same insert-or-update rules, using
                        ' CantidadCambio and the warehouse from column 8.
                        SQL = "INSERT INTO stock (CodArticulo,CodAlmacen,Cantidad,CantidadAnt,CantidadMin,GrupoTallas,Talla,CodEnvase) VALUES (@CodArticulo,@CodAlmacen,@Cantidad,@CantidadAnt,@CantidadMin,@GrupoTallas,@Talla,@CodEnvase)"
                        Cmd.CommandText = SQL
                        ParametrosStock(Cmd, Tabla.Items.Item(i).SubItems(6).Text, Tabla.Items.Item(i).SubItems(8).Text, CantidadCambio, Tabla.Items.Item(i).SubItems(7).Text, Tabla.Items.Item(i).SubItems(3).Text, Tabla.Items.Item(i).SubItems(9).Text)
                        Cmd.ExecuteNonQuery()
                    Else
                        SQL = "UPDATE Stock SET Cantidad=(Cantidad + @Cantidad) WHERE CodArticulo=@CodArticulo AND CodAlmacen=@CodAlmacen AND isnull(GrupoTallas,'')=@GrupoTallas AND isnull(Talla,'')=@Talla AND isnull(CodEnvase,'')=@CodEnvase"
                        Cmd.CommandText = SQL
                        ParametrosStock(Cmd, Tabla.Items.Item(i).SubItems(6).Text, Tabla.Items.Item(i).SubItems(8).Text, CantidadCambio, Tabla.Items.Item(i).SubItems(7).Text, Tabla.Items.Item(i).SubItems(3).Text, Tabla.Items.Item(i).SubItems(9).Text)
                        Cmd.ExecuteNonQuery()
                    End If

                End If

            Next
            ' Commit runs only after every line's statements succeeded. Any exception from a
            ' statement skips it and goes to the Catch.
            Trans.Commit()
        Catch age As Exception

            Try
                ' Rollback uses the transaction's name. A SqlException from the rollback itself is
                ' shown only while the transaction still has a connection. The first exception,
                ' caught as age, is not displayed.
                Trans.Rollback("Transaccion2")
            Catch ex As SqlException
                If Not Trans.Connection Is Nothing Then
                    MsgBox("Hubo el siguiente error deshaciendo los cambios: " & ex.Message, MsgBoxStyle.Critical)
                End If
            End Try

            ' Error2 is set only here, so it is False unless the stock transaction failed, and it
            ' alone gates the export.
            Error2 = True
        Finally
            ' The connection is closed on both paths, after either the commit or the rollback
            ' attempt.
            Conexion.Close()
        End Try


        If Not Error2 Then
            ' The default file name is the series, then the document code, then ".tpv". Cancelling
            ' the dialog writes nothing, but the function still returns True.
            sdGuardarFichero.FileName = Me.cmbSerie.Text & lblCodigo.Text & ".tpv"
            If sdGuardarFichero.ShowDialog = Windows.Forms.DialogResult.OK Then

                ' File.CreateText overwrites an existing file of that name. The writer stays open
                ' until the end of the ALBARANLINEAS section.
                Fichero = IO.File.CreateText(sdGuardarFichero.FileName)

                ReDim qFamilia(0)
                ReDim qMarca(0)
                ' The header holds three lines, each wrapped in "*#" like the section markers:
                ' title, date as dd/MM/yy, and the text of cmbAlmacen.
                Fichero.WriteLine("*#" & "ALBARAN DE TRANSPASO" & "*#")
                Fichero.WriteLine("*#" & Format(dpFecha.Value, "dd/MM/yy") & "*#")
                Fichero.WriteLine("*#" & cmbAlmacen.Text & "*#")


                Fichero.WriteLine("*#" & "ARTICULOS" & "*#")

                ' One ARTICULOS record is written per list line with an article code, so an
                ' article on two lines is written twice. The LEFT OUTER JOINs still return the
                ' article when it has no family or brand, and doubling quotes keeps the code a
                ' valid SQL literal.
                For Each ListaArt In Tabla.Items
                    If Trim(ListaArt.SubItems(6).Text) <> "" Then
                        ModuloComun.ConsultaSQL("Select Articulos.CodArticulo as CodArticulo, Articulos.Nombre as Nombre,Articulos.Descripcion as Descripcion,Articulos.CodigoFam as CodigoFam,Articulos.Coste as Coste, Articulos.PVP as PVP,Articulos.Beneficio as Beneficio,Articulos.Impuestos as Impuestos, Articulos.Precio as Precio, Articulos.Compuesto as Compuesto,Articulos.lstCompuesto as lstCompuesto, Articulos.CodigoBarras as CodigoBarras,Articulos.CodigoMarca as CodigoMarca, Articulos.RefFab as RefFab, Articulos.PVP1 AS PVP1,Articulos.PVP2 AS PVP2, Articulos.PVP3 AS PVP3,Articulos.PrecioActual as PrecioActual,Articulos.Recargo as Recargo,Articulos.ImpuestosR as ImpuestosR,Articulos.CosteR as CosteR,Articulos.Descatalogado as Descatalogado, Articulos.PedirCantidad as PedirCantidad,Articulos.PedirPrecio as PedirPrecio, Articulos.PedirDescripcion as PedirDescripcion,Articulos.GrupoTallas as GrupoTallas, Articulos.UsarTallas as UsarTallas,Articulos.CFondoBoton as CFondoBoton, Articulos.CTextoBoton as CTextoBoton,Articulos.UsarEnvases as UsarEnvases,Articulos.ACocina as ACocina,Articulos.IAE as IAE,Articulos.RutaEtiq as RutaEtiq,Articulos.TipoEtiq as TipoEtiq,Articulos.PasarAWeb as PasarAWeb,Articulos.FechaAlta as FechaAlta,Articulos.CostePeso as CostePeso,Articulos.Peso as Peso,Articulos.UsarPeso as UsarPeso,Articulos.UsarPrecios as UsarPrecios,Familias.Familia as Familia,Marcas.Marca as Marca FROM Articulos LEFT OUTER JOIN Familias ON Articulos.CodigoFam=Familias.Codigo LEFT OUTER JOIN Marcas ON Articulos.CodigoMarca=Marcas.Codigo WHERE CodArticulo='" & Replace(ListaArt.SubItems(6).Text, "'", "''") & "'", Ds)


                        If Ds.Tables(0).Rows.Count > 0 Then
                            For Each Registro In Ds.Tables(0).Rows
                                ' The fields are written in a fixed order joined by "¬'". Each is
                                ' read through ExtraeCampo with a default argument of its type
                                ' (empty string, 0, False, or the date 01/01/00). Booleans become
                                ' "1"/"0" and FechaAlta becomes dd/MM/yy. Two literal empty
                                ' fields, after CodigoFam and after PedirDescripcion, hold their
                                ' positions in the record.
                                Fichero.WriteLine(ModuloComun.ExtraeCampo(Registro.Item("CodArticulo"), "", "dd/MM/yy") & "¬'" & ModuloComun.ExtraeCampo(Registro.Item("Nombre"), "", "dd/MM/yy") & "¬'" & ModuloComun.ExtraeCampo(Registro.Item("Descripcion"), "", "dd/MM/yy") & "¬'" & ModuloComun.ExtraeCampo(Registro.Item("CodigoFam"), "", "dd/MM/yy") & "¬'" & "" & "¬'" & CStr(ModuloComun.ExtraeCampo(Registro.Item("Coste"), 0, "dd/MM/yy")) & "¬'" & CStr(ModuloComun.ExtraeCampo(Registro.Item("PVP"), 0, "dd/MM/yy")) & "¬'" & CStr(ModuloComun.ExtraeCampo(Registro.Item("Beneficio"), 0, "dd/MM/yy")) & "¬'" & CStr(ModuloComun.ExtraeCampo(Registro.Item("Impuestos"), 0, "dd/MM/yy")) & "¬'" & CStr(ModuloComun.ExtraeCampo(Registro.Item("Precio"), 0, "dd/MM/yy")) & "¬'" & IIf(ModuloComun.ExtraeCampo(Registro.Item("Compuesto"), False, "dd/MM/yy"), "1", "0") & "¬'" & ModuloComun.ExtraeCampo(Registro.Item("lstCompuesto"), "", "dd/MM/yy") & "¬'" & ModuloComun.ExtraeCampo(Registro.Item("CodigoBarras"), "", "dd/MM/yy") & "¬'" & ModuloComun.ExtraeCampo(Registro.Item("CodigoMarca"), "", "dd/MM/yy") & "¬'" & ModuloComun.ExtraeCampo(Registro.Item("RefFab"), "", "dd/MM/yy") & "¬'" & CStr(ModuloComun.ExtraeCampo(Registro.Item("PVP1"), 0, "dd/MM/yy")) & "¬'" & CStr(ModuloComun.ExtraeCampo(Registro.Item("PVP2"), 0, "dd/MM/yy")) & "¬'" & CStr(ModuloComun.ExtraeCampo(Registro.Item("PVP3"), 0, "dd/MM/yy")) & "¬'" & CStr(ModuloComun.ExtraeCampo(Registro.Item("PrecioActual"), 0, "dd/MM/yy")) & "¬'" & CStr(ModuloComun.ExtraeCampo(Registro.Item("Recargo"), 0, "dd/MM/yy")) & "¬'" & CStr(ModuloComun.ExtraeCampo(Registro.Item("ImpuestosR"), 0, "dd/MM/yy")) & "¬'" & CStr(ModuloComun.ExtraeCampo(Registro.Item("CosteR"), 0, "dd/MM/yy")) & "¬'" & IIf(ModuloComun.ExtraeCampo(Registro.Item("Descatalogado"), False, "dd/MM/yy"), "1", "0") & "¬'" & IIf(ModuloComun.ExtraeCampo(Registro.Item("PedirCantidad"), False, "dd/MM/yy"), "1", "0") & "¬'" & IIf(ModuloComun.ExtraeCampo(Registro.Item("PedirPrecio"), False, "dd/MM/yy"), "1", "0") & "¬'" & IIf(ModuloComun.ExtraeCampo(Registro.Item("PedirDescripcion"), False, "dd/MM/yy"), "1", "0") & "¬'" & "" & "¬'" & ModuloComun.ExtraeCampo(Registro.Item("GrupoTallas"), "", "dd/MM/yy") & "¬'" & IIf(ModuloComun.ExtraeCampo(Registro.Item("UsarTallas"), False, "dd/MM/yy"), "1", "0") & "¬'" & CStr(ModuloComun.ExtraeCampo(Registro.Item("CFondoBoton"), 0, "dd/MM/yy")) & "¬'" & CStr(ModuloComun.ExtraeCampo(Registro.Item("CTextoBoton"), 0, "dd/MM/yy")) & "¬'" & IIf(ModuloComun.ExtraeCampo(Registro.Item("UsarEnvases"), False, "dd/MM/yy"), "1", "0") & "¬'" & IIf(ModuloComun.ExtraeCampo(Registro.Item("ACocina"), False, "dd/MM/yy"), "1", "0") & "¬'" & ModuloComun.ExtraeCampo(Registro.Item("IAE"), "", "dd/MM/yy") & "¬'" & ModuloComun.ExtraeCampo(Registro.Item("RutaEtiq"), "", "dd/MM/yy") & "¬'" & ModuloComun.ExtraeCampo(Registro.Item("TipoEtiq"), "", "dd/MM/yy") & "¬'" & IIf(ModuloComun.ExtraeCampo(Registro.Item("PasarAWeb"), False, "dd/MM/yy"), "1", "0") & "¬'" & Format(CDate(ModuloComun.ExtraeCampo(Registro.Item("FechaAlta"), CDate("01/01/00"), "dd/MM/yy")), "dd/MM/yy") & "¬'" & CStr(ModuloComun.ExtraeCampo(Registro.Item("CostePeso"), 0, "dd/MM/yy")) & "¬'" & CStr(ModuloComun.ExtraeCampo(Registro.Item("Peso"), 0, "dd/MM/yy")) & "¬'" & IIf(ModuloComun.ExtraeCampo(Registro.Item("UsarPeso"), False, "dd/MM/yy"), "1", "0") & "¬'" & IIf(ModuloComun.ExtraeCampo(Registro.Item("UsarPrecios"), False, "dd/MM/yy"), "1", "0"))


                                ' Chequear familia
                                nomFami = ModuloComun.ExtraeCampo(Registro.Item("Familia"), "", "dd/MM/yy")
                                ' Codes come from Articulos, while the family and brand names come
                                ' from the joined tables and may be empty when no match exists.
                                codFami = ModuloComun.ExtraeCampo(Registro.Item("CodigoFam"), "", "dd/MM/yy")
                                nomMarca = ModuloComun.ExtraeCampo(Registro.Item("Marca"), "", "dd/MM/yy")
                                codMarc = ModuloComun.ExtraeCampo(Registro.Item("CodigoMarca"), "", "dd/MM/yy")
                                miFamilia = False
                                ' Articles with an empty family code add nothing. The length-1 > 0
                                ' test asks whether any family is stored yet: for an empty list
                                ' the length is 1, so the test is false and the code goes straight
                                ' into slot 0, growing the array to 2.
                                If codFami <> "" Then
                                    ' Existe
                                    If qFamilia.GetLength(0) - 1 > 0 Then
                                        ' This is a linear search over stored entries only, ending
                                        ' at the first matching code; a new code is appended after
                                        ' the loop.
                                        For uF = 0 To qFamilia.GetLength(0) - 2
                                            If qFamilia(uF).Codigo = codFami Then
                                                miFamilia = True
                                                Exit For

                                            End If

                                        Next uF
                                        If Not miFamilia Then
                                            qFamilia(qFamilia.GetLength(0) - 1).Codigo = codFami
                                            qFamilia(qFamilia.GetLength(0) - 1).Familia = nomFami
                                            ReDim Preserve qFamilia(qFamilia.GetLength(0))
                                        End If

                                    Else
                                        qFamilia(qFamilia.GetLength(0) - 1).Codigo = codFami
                                        qFamilia(qFamilia.GetLength(0) - 1).Familia = nomFami
                                        ReDim Preserve qFamilia(qFamilia.GetLength(0))
                                    End If


                                End If

                                ' Chequear marca
                                miMarca = False
                                ' Brands follow the same rules as families: an empty code is
                                ' skipped, and a code is stored only once with the name from its
                                ' first occurrence.
                                If codMarc <> "" Then
                                    ' Existe
                                    If qMarca.GetLength(0) - 1 > 0 Then
                                        For uM = 0 To qMarca.GetLength(0) - 2
                                            If qMarca(uM).Codigo = codMarc Then
                                                miMarca = True
                                                Exit For

                                            End If

                                        Next uM
                                        If Not miMarca Then
                                            qMarca(qMarca.GetLength(0) - 1).Codigo = codMarc
                                            qMarca(qMarca.GetLength(0) - 1).Marca = nomMarca
                                            ReDim Preserve qMarca(qMarca.GetLength(0))
                                        End If

                                    Else
                                        qMarca(qMarca.GetLength(0) - 1).Codigo = codMarc
                                        qMarca(qMarca.GetLength(0) - 1).Marca = nomMarca
                                        ReDim Preserve qMarca(qMarca.GetLength(0))
                                    End If


                                End If


                            Next Registro
                        End If
                    End If
                Next ListaArt

                ' Families are written in the order first met, one code and name per line,
                ' skipping the spare slot.
                Fichero.WriteLine("*#" & "FAMILIAS" & "*#")
                For i = 0 To qFamilia.GetLength(0) - 2
                    Fichero.WriteLine(qFamilia(i).Codigo & "¬'" & qFamilia(i).Familia)
                Next i

                ' Brands are written the same way, in first-seen order.
                Fichero.WriteLine("*#" & "MARCAS" & "*#")
                For i = 0 To qMarca.GetLength(0) - 2
                    Fichero.WriteLine(qMarca(i).Codigo & "¬'" & qMarca(i).Marca)
                Next i

                ' Codigos Barras
                Fichero.WriteLine("*#" & "CODIGOSBARRAS" & "*#")
                ' This second pass over the list writes every CodigosBarras row for each line's
                ' article code. Like ARTICULOS, it repeats rows for articles on several lines.
                For Each ListaArt In Tabla.Items
                    If Trim(ListaArt.SubItems(6).Text) <> "" Then
                        ModuloComun.ConsultaSQL("Select * FROM CodigosBarras WHERE CodArticulo='" & Replace(ListaArt.SubItems(6).Text, "'", "''") & "'", Ds)

                        If Ds.Tables(0).Rows.Count > 0 Then
                            For Each Registro In Ds.Tables(0).Rows
                                Fichero.WriteLine(ModuloComun.ExtraeCampo(Registro.Item("CodArticulo"), "", "dd/MM/yy") & "¬'" & ModuloComun.ExtraeCampo(Registro.Item("CodigoBarras"), "", "dd/MM/yy"))
                            Next Registro

                        End If
                    End If
                Next ListaArt


                ' Precios Articulos
                If VersionTPV = 4 Then
                    ' The PRECIOSARTICULOS section exists only when VersionTPV is 4. It covers
                    ' only lines with a value in column 10, which filters PreciosArticulos by
                    ' CodPropio together with the article code.
                    Fichero.WriteLine("*#" & "PRECIOSARTICULOS" & "*#")
                    For Each ListaArt In Tabla.Items

                        If ListaArt.SubItems(10).Text <> "" Then

                            Listado = New String(4) {}
                            ' The query is assembled from five pieces with String.Concat: pieces
                            ' 0, 2 and 4 are SQL text and quotes, and pieces 1 and 3 are list
                            ' values with single quotes doubled. A code such as O'K becomes
                            ' 'O''K'.
                            Listado(0) = "SELECT CodArticulo,Indice,NProveedor,CodPropio,PVP3,PVP2,PVP1,PVP,TipoIvaVenta,RecargoVenta,BaseImpVenta,Beneficio,BeneficioPor,PrecioIvaCompra,TipoIvaCompra,RecargoCompra,BaseImpCompra,CosteGramo,Peso FROM PreciosArticulos WHERE CodArticulo='"
                            Listado(1) = Replace(ListaArt.SubItems(6).Text, "'", "''")
                            Listado(2) = "' AND CodPropio='"
                            Listado(3) = Replace(ListaArt.SubItems(10).Text, "'", "''")
                            Listado(4) = "'"

                            ModuloComun.ConsultaSQL(String.Concat(Listado), Ds1)
                            If Ds1.Tables(0).Rows.Count > 0 Then
                                For Each Registro In Ds1.Tables(0).Rows
                                    ' Indice defaults to 1 here, while the line section below uses
                                    ' 0 as its default.
                                    Fichero.WriteLine(ModuloComun.ExtraeCampo(Registro.Item("CodArticulo"), "", "dd/MM/yy") & "¬'" & CStr(ModuloComun.ExtraeCampo(Registro.Item("Indice"), 1, "dd/MM/yy")) & "¬'" & ModuloComun.ExtraeCampo(Registro.Item("NProveedor"), "", "dd/MM/yy") & "¬'" & ModuloComun.ExtraeCampo(Registro.Item("CodPropio"), "", "dd/MM/yy") & "¬'" & CStr(ModuloComun.ExtraeCampo(Registro.Item("PVP3"), 0, "dd/MM/yy")) & "¬'" & CStr(ModuloComun.ExtraeCampo(Registro.Item("PVP2"), 0, "dd/MM/yy")) & "¬'" & CStr(ModuloComun.ExtraeCampo(Registro.Item("PVP1"), 0, "dd/MM/yy")) & "¬'" & CStr(ModuloComun.ExtraeCampo(Registro.Item("PVP"), 0, "dd/MM/yy")) & "¬'" & CStr(ModuloComun.ExtraeCampo(Registro.Item("TipoIvaVenta"), 0, "dd/MM/yy")) & "¬'" & CStr(ModuloComun.ExtraeCampo(Registro.Item("RecargoVenta"), 0, "dd/MM/yy")) & "¬'" & CStr(ModuloComun.ExtraeCampo(Registro.Item("BaseImpVenta"), 0, "dd/MM/yy")) & "¬'" & CStr(ModuloComun.ExtraeCampo(Registro.Item("Beneficio"), 0, "dd/MM/yy")) & "¬'" & CStr(ModuloComun.ExtraeCampo(Registro.Item("BeneficioPor"), 0, "dd/MM/yy")) & "¬'" & CStr(ModuloComun.ExtraeCampo(Registro.Item("PrecioIvaCompra"), 0, "dd/MM/yy")) & "¬'" & CStr(ModuloComun.ExtraeCampo(Registro.Item("TipoIvaCompra"), 0, "dd/MM/yy")) & "¬'" & CStr(ModuloComun.ExtraeCampo(Registro.Item("RecargoCompra"), 0, "dd/MM/yy")) & "¬'" & CStr(ModuloComun.ExtraeCampo(Registro.Item("BaseImpCompra"), 0, "dd/MM/yy")) & "¬'" & CStr(ModuloComun.ExtraeCampo(Registro.Item("CosteGramo"), 0, "dd/MM/yy")) & "¬'" & CStr(ModuloComun.ExtraeCampo(Registro.Item("Peso"), 0, "dd/MM/yy")))
                                Next
                            End If


                        End If


                    Next ListaArt


                End If


                ' The ALBARAN section is a single record: an empty first field, "00000", the date,
                ' two empty fields, the series plus code, and a trailing separator.
                Fichero.WriteLine("*#" & "ALBARAN" & "*#")

                Fichero.WriteLine("¬'" & "00000" & "¬'" & Format(dpFecha.Value, "dd/MM/yy") & "¬'¬'¬'" & cmbSerie.Text & lblCodigo.Text & "¬'")
                Fichero.WriteLine("*#" & "ALBARANLINEAS" & "*#")
                ' GRABAR LINEAS ALBARAN "*#ALBARAN LINEAS*#" de cada articulo

                For Each ListaArt In Tabla.Items
                    ' Lines with column 10 take their price data from the PreciosArticulos row for
                    ' that CodPropio. PVP is chosen by Articulos.PrecioActual: '1' gives PVP1, '2'
                    ' PVP2, '3' PVP3, and anything else gives PVP. BeneficioPor is read as
                    ' Beneficio.
                    If ListaArt.SubItems(10).Text <> "" Then
                        Listado = New String(4) {}
                        Listado(0) = "Select Articulos.Nombre as Nombre,PreciosArticulos.BeneficioPor as Beneficio,CASE Articulos.PrecioActual WHEN '1' THEN PreciosArticulos.PVP1 WHEN '2' THEN PreciosArticulos.PVP2 WHEN '3' THEN PreciosArticulos.PVP3 ELSE PreciosArticulos.PVP END as PVP,PreciosArticulos.Indice as Indice, PreciosArticulos.CosteGramo as CostePeso, PreciosArticulos.Peso as Peso, Articulos.UsarPeso as UsarPeso FROM Articulos LEFT OUTER JOIN PreciosArticulos ON Articulos.CodArticulo=PreciosArticulos.CodArticulo WHERE Articulos.CodArticulo='"
                        Listado(1) = Replace(ListaArt.SubItems(6).Text, "'", "''")
                        Listado(2) = "' AND PreciosArticulos.CodPropio='"
                        Listado(3) = Replace(ListaArt.SubItems(10).Text, "'", "''")
                        Listado(4) = "'"
                        ModuloComun.ConsultaSQL(String.Concat(Listado), Ds)
                        If Ds.Tables(0).Rows.Count > 0 Then
                            ' The line record holds list text, article, quantity, destination
                            ' warehouse, columns 4 and 5, an empty field, size group, size,
                            ' container, CostePeso, Peso, the UsarPeso flag, column 2, "0", "1",
                            ' Indice, column 10, Beneficio and PVP. Only the first result row is
                            ' used, and a line whose query returns nothing is omitted.
                            Fichero.WriteLine(ListaArt.Text & "¬'" & ListaArt.SubItems(6).Text & "¬'" & ListaArt.SubItems(1).Text & "¬'" & ListaArt.SubItems(8).Text & "¬'" & ListaArt.SubItems(4).Text & "¬'" & ListaArt.SubItems(5).Text & "¬'" & "" & "¬'" & ListaArt.SubItems(7).Text & "¬'" & ListaArt.SubItems(3).Text & "¬'" & ListaArt.SubItems(9).Text & "¬'" & CStr(ModuloComun.ExtraeCampo(Ds.Tables(0).Rows(0).Item("CostePeso"), 0, "dd/MM/yy")) & "¬'" & CStr(ModuloComun.ExtraeCampo(Ds.Tables(0).Rows(0).Item("Peso"), 0, "dd/MM/yy")) & "¬'" & IIf(ModuloComun.ExtraeCampo(Ds.Tables(0).Rows(0).Item("UsarPeso"), False, "dd/MM/yy"), "1", "0") & "¬'" & ListaArt.SubItems(2).Text & "¬'" & "0" & "¬'" & "1" & "¬'" & CStr(ModuloComun.ExtraeCampo(Ds.Tables(0).Rows(0).Item("Indice"), 0, "dd/MM/yy")) & "¬'" & ListaArt.SubItems(10).Text & "¬'" & CStr(ModuloComun.ExtraeCampo(Ds.Tables(0).Rows(0).Item("Beneficio"), 0, "dd/MM/yy")) & "¬'" & CStr(ModuloComun.ExtraeCampo(Ds.Tables(0).Rows(0).Item("PVP"), 0, "dd/MM/yy")) & "¬'")
                        End If

                    Else
                        ' Without column 10 the price comes from Articulos alone, and the fields
                        ' after column 2 are fixed as "0","0","0" instead of "0","1" and Indice.
                        ModuloComun.ConsultaSQL("Select Nombre,Beneficio,CASE PrecioActual WHEN '1' THEN PVP1 WHEN '2' THEN PVP2 WHEN '3' THEN PVP3 ELSE PVP END as PVP,CostePeso,Peso,UsarPeso FROM Articulos  WHERE CodArticulo='" & Replace(ListaArt.SubItems(6).Text, "'", "''") & "'", Ds)
                        If Ds.Tables(0).Rows.Count > 0 Then
                            Fichero.WriteLine(ListaArt.Text & "¬'" & ListaArt.SubItems(6).Text & "¬'" & ListaArt.SubItems(1).Text & "¬'" & ListaArt.SubItems(8).Text & "¬'" & ListaArt.SubItems(4).Text & "¬'" & ListaArt.SubItems(5).Text & "¬'" & "" & "¬'" & ListaArt.SubItems(7).Text & "¬'" & ListaArt.SubItems(3).Text & "¬'" & ListaArt.SubItems(9).Text & "¬'" & CStr(ModuloComun.ExtraeCampo(Ds.Tables(0).Rows(0).Item("CostePeso"), 0, "dd/MM/yy")) & "¬'" & CStr(ModuloComun.ExtraeCampo(Ds.Tables(0).Rows(0).Item("Peso"), 0, "dd/MM/yy")) & "¬'" & IIf(ModuloComun.ExtraeCampo(Ds.Tables(0).Rows(0).Item("UsarPeso"), False, "dd/MM/yy"), "1", "0") & "¬'" & ListaArt.SubItems(2).Text & "¬'" & "0" & "¬'" & "0" & "¬'" & "0" & "¬'" & ListaArt.SubItems(10).Text & "¬'" & CStr(ModuloComun.ExtraeCampo(Ds.Tables(0).Rows(0).Item("Beneficio"), 0, "dd/MM/yy")) & "¬'" & CStr(ModuloComun.ExtraeCampo(Ds.Tables(0).Rows(0).Item("PVP"), 0, "dd/MM/yy")) & "¬'")
                        End If
                    End If

                Next ListaArt

                ' Closing the writer flushes the buffered text to the file.
                Fichero.Close()
            End If

            ' Reached whenever the stock transaction succeeded, whether or not the user saved the
            ' file.
            Return True


        End If


    End Function

    ' Carga los parametros de la linea de stock en el comando
    Private Sub ParametrosStock(ByVal Cmd As SqlCommand, ByVal CodArticulo As String, ByVal CodAlmacen As String, ByVal Cantidad As Double, ByVal GrupoTallas As String, ByVal Talla As String, ByVal CodEnvase As String)
        ' Clear is needed because the caller reuses one SqlCommand for every statement; without it
        ' each call would add another set of the same parameter names. All eight parameters are
        ' added for both INSERT and UPDATE, although the UPDATE text references six of them. New
        ' rows get CantidadAnt 0 and CantidadMin 1.
        Cmd.Parameters.Clear()
        Cmd.Parameters.AddWithValue("@CodArticulo", CodArticulo)
        Cmd.Parameters.AddWithValue("@CodAlmacen", CodAlmacen)
        Cmd.Parameters.AddWithValue("@Cantidad", Cantidad)
        Cmd.Parameters.AddWithValue("@CantidadAnt", 0)
        Cmd.Parameters.AddWithValue("@CantidadMin", 1)
        Cmd.Parameters.AddWithValue("@GrupoTallas", GrupoTallas)
        Cmd.Parameters.AddWithValue("@Talla", Talla)
        Cmd.Parameters.AddWithValue("@CodEnvase", CodEnvase)
    End Sub

#End Region

End Class

#End Region

#Region " FIN "

' FIN: TPV - Entorno TPV

#End Region
