''' <summary>
''' Lets the user lay out the tables and walls of the room named by cdSala on Panel3. On load it
''' reads the price-level names, then creates one table control per row of the mesas table and one
''' Muro per row of muros, passing listaMesas or listaMuros to each constructor. The buttons act on
''' tables whose MesaFinal BackColor is RoyalBlue, which every handler uses as the selection marker.
''' Add, delete, rename, group and ungroup are written to the database at once and mirrored on
''' screen, while codes starting with "G" are group rows. Positions, sizes, rotation and occupancy
''' of all tables and walls are written back only by btnCancelar_Click.
''' </summary>
Public Class dlgConfigMesasGrafico
    Dim BloqueaSeleccion As Boolean = False
    ''' <summary>
    ''' Display names of the four price levels. The PVP column and the combo indexes 0 to 3 map in
    ''' order to PVP, PVP1, PVP2 and PVP3.
    ''' </summary>
    Public Structure NomPre
        Dim PVP As String
        Dim PVP1 As String
        Dim PVP2 As String
        Dim PVP3 As String
    End Structure
    ''' <summary>
    ''' Filled by inicializaPrecios during Load. GeneraTabla embeds these names in its SQL, and the
    ''' add, edit and group dialogs list them in their price combos.
    ''' </summary>
    Dim NomPrecios As NomPre
    ''' <summary>
    ''' Passed to every table and group control created here. The handlers enumerate it through
    ''' consultarArray to find the selected tables.
    ''' </summary>
    Dim listaMesas As New TPV.ArrayMesas
    Dim listaMuros As New TPV.ArrayDecoracion
    ''' <summary>
    ''' Must be set by the caller before the form loads, because Load and every insert and save
    ''' filter or stamp rows with it.
    ''' </summary>
    Public cdSala As String
    ''' <summary>
    ''' Doubles single quotes so a value stays inside a quoted SQL literal, e.g. "a'b" becomes
    ''' "a''b". Numeric values such as price indexes and coordinates are concatenated without it.
    ''' </summary>
    Private Function TextoSQL(ByVal valor As Object) As String
        Return Replace(CStr(valor), "'", "''")
    End Function
    ''' <summary>
    ''' inicializaPrecios must run before GeneraTabla, because the table query uses the price names
    ''' to build the Precio column.
    ''' </summary>
    Private Sub dlgConfigMesas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim dtsSalas As New DataSet
        ConsultaSQL("Select * from salas where cdsala='" & TextoSQL(cdSala) & "'", dtsSalas)
        ' If the room code has no row in salas, the title omits the room name.
        If dtsSalas.Tables(0).Rows.Count > 0 Then
            Me.Text = "Configuracion de Mesas de la Sala " & ExtraeCampo(dtsSalas.Tables(0).Rows(0)("nombre"), "", "dd/MM/yy")
        Else
            Me.Text = "Configuracion de Mesas "
        End If
        inicializaPrecios()
        GeneraTabla()
        generaMuros()
    End Sub
    ''' <summary>
    ''' Creates one Muro per wall row of this room. A NULL sala is treated as '001', so walls never
    ''' saved with a room appear in room '001'.
    ''' </summary>
    Private Sub generaMuros()
        Dim dtsDeco As New DataSet
        Dim Deco As Muro
        Dim PuntoDeco As New Point
        Dim colorDeco As Color
        Dim tamanoDeco As Size
        ConsultaSQL("Select * from muros where isnull(sala,'001')='" & TextoSQL(cdSala) & "'", dtsDeco)
        For Each rowDeco As DataRow In dtsDeco.Tables(0).Rows
            Dim nombreColor As Object
            nombreColor = ExtraeCampo(rowDeco("Color"), "Negro", "dd/MM/yy")
            ' Only the five Spanish colour names below are mapped, and "Negro" is also the value
            ' used when the Color field yields nothing.
            If nombreColor = "Negro" Then
                colorDeco = Color.Black
            ElseIf nombreColor = "Blanco" Then
                colorDeco = Color.White
            ElseIf nombreColor = "Amarillo" Then
                colorDeco = Color.Yellow
            ElseIf nombreColor = "Verde" Then
                colorDeco = Color.Green
            ElseIf nombreColor = "Rojo" Then
                colorDeco = Color.Red
            End If
            ' Missing coordinates fall back to 10,10 and a missing size to 100 by 100.
            PuntoDeco = New Point(ExtraeCampo(rowDeco("x"), 10, "dd/MM/yy"), ExtraeCampo(rowDeco("y"), 10, "dd/MM/yy"))
            tamanoDeco = New Size(ExtraeCampo(rowDeco("ancho"), 100, "dd/MM/yy"), ExtraeCampo(rowDeco("alto"), 100, "dd/MM/yy"))
            Deco = New Muro(PuntoDeco, Panel3, listaMuros, ExtraeCampo(rowDeco("rotada"), False, "dd/MM/yy"), tamanoDeco, colorDeco)
            Deco.cdMuro = ExtraeCampo(rowDeco("cdMuro"), "", "dd/MM/yy")
            Deco.Editar()
        Next

    End Sub
    ''' <summary>
    ''' If NombresPrecios has several rows, each pass overwrites the fields, so the last row
    ''' returned wins. An empty table leaves the literal names PVP to PVP3.
    ''' </summary>
    Private Sub inicializaPrecios()
        Dim dtsNombresPrecios As New DataSet
        ConsultaSQL("SELECT * FROM NombresPrecios", dtsNombresPrecios)
        If dtsNombresPrecios.Tables(0).Rows.Count > 0 Then
            For Each rw As DataRow In dtsNombresPrecios.Tables(0).Rows
                NomPrecios.PVP = ExtraeCampo(rw("PVP"), "PVP", "dd/MM/yy")
                NomPrecios.PVP1 = ExtraeCampo(rw("PVP1"), "PVP1", "dd/MM/yy")
                NomPrecios.PVP2 = ExtraeCampo(rw("PVP2"), "PVP2", "dd/MM/yy")
                NomPrecios.PVP3 = ExtraeCampo(rw("PVP3"), "PVP3", "dd/MM/yy")
            Next
        Else
            NomPrecios.PVP = "PVP"
            NomPrecios.PVP1 = "PVP1"
            NomPrecios.PVP2 = "PVP2"
            NomPrecios.PVP3 = "PVP3"
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds every table and group control of the room from the mesas table. The CASE maps the
    ''' stored price index to its display name, e.g. PVP=2 gives NomPrecios.PVP2, while NULL, 0 or
    ''' any other value gives NomPrecios.PVP.
    ''' </summary>
    Private Sub GeneraTabla()
        Dim dtsMesas As New DataSet
        Dim PuntoMesa As New Point
        Dim TamMesa As New Size
        Dim mesaCuadrada As MesaCuadrada4
        ' Ordering by codMesa normally puts numeric codes before "G" codes. The GrupoMesas branch
        ' relies on this, because it can only collect member tables that were already created.
        ConsultaSQL("Select *,CASE ISNULL(PVP,0) WHEN 1 THEN '" & TextoSQL(NomPrecios.PVP1) & "' WHEN 2 THEN '" & TextoSQL(NomPrecios.PVP2) & "' WHEN 3 THEN '" & TextoSQL(NomPrecios.PVP3) & "' ELSE '" & TextoSQL(NomPrecios.PVP) & "' END as Precio from mesas where isnull(sala,'001')='" & TextoSQL(cdSala) & "' order by codMesa", dtsMesas)
        For Each row As DataRow In dtsMesas.Tables(0).Rows
            PuntoMesa = New Point(ExtraeCampo(row("x"), 5, "dd/MM/yy"), ExtraeCampo(row("y"), 5, "dd/MM/yy"))
            TamMesa = New Size(ExtraeCampo(row("ancho"), 100, "dd/MM/yy"), ExtraeCampo(row("alto"), 100, "dd/MM/yy"))
            ' A Tipo other than these three creates no control, so such a row is silently not
            ' shown.
            Select Case ExtraeCampo(row("Tipo"), "MesaCuadrada4", "dd/MM/yy")
                Case "MesaCuadrada4"
                    mesaCuadrada = New MesaCuadrada4(PuntoMesa, Panel3, listaMesas, ExtraeCampo(row("rotada"), False, "dd/MM/yy"), TamMesa)
                    mesaCuadrada.asignarNoMesa(row("CodMesa"))
                    mesaCuadrada.codVendedor = ExtraeCampo(row("CodCamarero"), "", "dd/MM/yy")
                    mesaCuadrada.nomVendedor = ExtraeCampo(row("NomCamarero"), "", "dd/MM/yy")
                    mesaCuadrada.cdMesa = ExtraeCampo(row("CodMesa"), "", "dd/MM/yy")
                    mesaCuadrada.nomMesa = ExtraeCampo(row("Nombre"), "", "dd/MM/yy")
                    mesaCuadrada.cdAgrupacion = ExtraeCampo(row("codAgrupacion"), "", "dd/MM/yy")
                    mesaCuadrada.nomAgrupacion = ExtraeCampo(row("nomAgrupacion"), "", "dd/MM/yy")
                    mesaCuadrada.cdPrecio = ExtraeCampo(row("PVP"), "0", "dd/MM/yy")
                    mesaCuadrada.nomPrecio = ExtraeCampo(row("Precio"), "0", "dd/MM/yy")
                    Dim dtsTicketActual As New DataSet
                    ' A table counts as occupied when its code has at least one ticket in either
                    ' the current or the parked ticket headers. The UNION merges both.
                    ConsultaSQL("SELECT NTicket FROM CabTicketActual WHERE CodMesa='" & TextoSQL(ExtraeCampo(row("CodMesa"), "", "dd/MM/yy")) & "' UNION SELECT NTicket FROM CabTicketAparc WHERE CodMesa='" & TextoSQL(ExtraeCampo(row("CodMesa"), "", "dd/MM/yy")) & "'", dtsTicketActual)
                    If dtsTicketActual.Tables(0).Rows.Count > 0 Then mesaCuadrada.ocupada = True
                Case "MesaRedonda4"
                    Dim mesaRedonda As New MesaRedonda4(PuntoMesa, Panel3, listaMesas, ExtraeCampo(row("rotada"), False, "dd/MM/yy"), TamMesa)
                    mesaRedonda.asignarNoMesa(row("CodMesa"))
                    mesaRedonda.codVendedor = ExtraeCampo(row("CodCamarero"), "", "dd/MM/yy")
                    mesaRedonda.nomVendedor = ExtraeCampo(row("NomCamarero"), "", "dd/MM/yy")
                    mesaRedonda.cdMesa = ExtraeCampo(row("CodMesa"), "", "dd/MM/yy")
                    mesaRedonda.nomMesa = ExtraeCampo(row("Nombre"), "", "dd/MM/yy")
                    mesaRedonda.cdAgrupacion = ExtraeCampo(row("codAgrupacion"), "", "dd/MM/yy")
                    mesaRedonda.nomAgrupacion = ExtraeCampo(row("nomAgrupacion"), "", "dd/MM/yy")
                    mesaRedonda.cdPrecio = ExtraeCampo(row("Precio"), "0", "dd/MM/yy")
                    mesaRedonda.cdPrecio = ExtraeCampo(row("PVP"), "0", "dd/MM/yy")
                    mesaRedonda.nomPrecio = ExtraeCampo(row("Precio"), "0", "dd/MM/yy")
                    Dim dtsTicketActual As New DataSet
                    ConsultaSQL("SELECT NTicket FROM CabTicketActual WHERE CodMesa='" & TextoSQL(ExtraeCampo(row("CodMesa"), "", "dd/MM/yy")) & "' UNION SELECT NTicket FROM CabTicketAparc WHERE CodMesa='" & TextoSQL(ExtraeCampo(row("CodMesa"), "", "dd/MM/yy")) & "'", dtsTicketActual)
                    If dtsTicketActual.Tables(0).Rows.Count > 0 Then mesaRedonda.ocupada = True
                ' Gathers the tables already in listaMesas whose cdAgrupacion equals this group's
                ' code. The GrupoMesas constructor then gets these tables plus the group's own
                ' code, name, price name, position and size.
                Case "GrupoMesas"
                    Dim ArrayMes As New ArrayList
                    For Each mes As Mesa In listaMesas.consultarArray()
                        If mes.cdAgrupacion = row("codMesa") Then ArrayMes.Add(mes)
                    Next
                    Dim grupo As New GrupoMesas(ArrayMes, ExtraeCampo(row("CodMesa"), "", "dd/MM/yy"), ExtraeCampo(row("Nombre"), "", "dd/MM/yy"), ExtraeCampo(row("Precio"), "0", "dd/MM/yy"), New Point(ExtraeCampo(row("x"), 10, "dd/MM/yy"), ExtraeCampo(row("y"), 10, "dd/MM/yy")), New Size(ExtraeCampo(row("ancho"), 100, "dd/MM/yy"), ExtraeCampo(row("alto"), 100, "dd/MM/yy")))
                    grupo.NuevaMesa.asignarNoMesa(row("CodMesa"))
                    grupo.NuevaMesa.codVendedor = ExtraeCampo(row("CodCamarero"), "", "dd/MM/yy")
                    grupo.NuevaMesa.nomVendedor = ExtraeCampo(row("NomCamarero"), "", "dd/MM/yy")
                    grupo.NuevaMesa.cdMesa = ExtraeCampo(row("CodMesa"), "", "dd/MM/yy")
                    grupo.NuevaMesa.nomMesa = ExtraeCampo(row("Nombre"), "", "dd/MM/yy")
                    grupo.NuevaMesa.cdAgrupacion = ExtraeCampo(row("codAgrupacion"), "", "dd/MM/yy")
                    grupo.NuevaMesa.nomAgrupacion = ExtraeCampo(row("nomAgrupacion"), "", "dd/MM/yy")
                    grupo.NuevaMesa.cdPrecio = ExtraeCampo(row("Precio"), "0", "dd/MM/yy")
                    grupo.NuevaMesa.cdPrecio = ExtraeCampo(row("PVP"), "0", "dd/MM/yy")
                    grupo.NuevaMesa.nomPrecio = ExtraeCampo(row("Precio"), "0", "dd/MM/yy")
                    Dim dtsTicketActual As New DataSet
                    ConsultaSQL("SELECT NTicket FROM CabTicketActual WHERE CodMesa='" & TextoSQL(ExtraeCampo(row("CodMesa"), "", "dd/MM/yy")) & "' UNION SELECT NTicket FROM CabTicketAparc WHERE CodMesa='" & TextoSQL(ExtraeCampo(row("CodMesa"), "", "dd/MM/yy")) & "'", dtsTicketActual)
                    If dtsTicketActual.Tables(0).Rows.Count > 0 Then grupo.NuevaMesa.ocupada = True
            End Select
        Next
    End Sub
    ''' <summary>
    ''' Proposes the next numeric code and opens dlgAñadirMesa. On accept it inserts a square table
    ''' at 10,10 and shows it.
    ''' </summary>
    Private Sub btnAñadir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAñadir.Click
        Dim dtsMesas As New DataSet
        Dim dlgNuevaMesa As New dlgAñadirMesa
        dlgNuevaMesa.Owner = Me
        ' Only purely numeric codes not starting with "G" count. For example, a highest code of 7
        ' gives 8, shown as "008", and an empty table gives 0 + 1 = 1.
        ConsultaSQL("SELECT ISNULL(MAX(CAST(CodMesa AS INT)), 0) + 1 FROM Mesas where left (codmesa,1)<>'G' and isnumeric(codmesa)=1", dtsMesas)
        If dtsMesas.Tables(0).Rows.Count > 0 Then
            For Each row As DataRow In dtsMesas.Tables(0).Rows
                dlgNuevaMesa.txtCodigo.Text = Format(ExtraeCampo(row(0), 1, "dd/MM/yy"), "000")
            Next
        Else
            dlgNuevaMesa.txtCodigo.Text = "001"
        End If
        ' The default name uses the numeric value of the code, so "008" becomes "MESA Nº 8".
        dlgNuevaMesa.txtNombre.Text = "MESA Nº " & CInt(TextoNumerico(dlgNuevaMesa.txtCodigo.Text, "1", -1))
        'PRECIOS
        dlgNuevaMesa.cmbPrecio.Items.Add(NomPrecios.PVP)
        dlgNuevaMesa.cmbPrecio.Items.Add(NomPrecios.PVP1)
        dlgNuevaMesa.cmbPrecio.Items.Add(NomPrecios.PVP2)
        dlgNuevaMesa.cmbPrecio.Items.Add(NomPrecios.PVP3)
        ' New tables default to the first price level, index 0.
        dlgNuevaMesa.cmbPrecio.SelectedIndex = 0
        'END PRECIOS
        dlgNuevaMesa.ShowDialog()
        If dlgNuevaMesa.Aceptar = True Then
            ' The selected combo index, 0 to 3, is what is stored in PVP, matching the CASE in
            ' GeneraTabla.
            Dim Nopvp As Integer = dlgNuevaMesa.cmbPrecio.SelectedIndex
            EjecutaSQL("Insert into mesas (codMesa,sala,nombre,codAgrupacion,nomAgrupacion,codCamarero,nomCamarero,Predeterminada,PVP,Rotada,X,Y,Ancho,Alto,Tipo,Ocupada) values  ('" & TextoSQL(dlgNuevaMesa.txtCodigo.Text) & "',  '" & TextoSQL(cdSala) & "',  '" & TextoSQL(dlgNuevaMesa.txtNombre.Text) & "', '','','','',0,'" & Nopvp & "',0,'10','10','100','100','MesaCuadrada4',0)", True)
            Dim Punto As New Point(10, 10)
            Dim mesaCuadrada As New MesaCuadrada4(Punto, Panel3, listaMesas, False, New Size(266, 266))
            mesaCuadrada.asignarNoMesa(dlgNuevaMesa.txtCodigo.Text)
            mesaCuadrada.codVendedor = ""
            mesaCuadrada.nomVendedor = ""
            mesaCuadrada.cdMesa = dlgNuevaMesa.txtCodigo.Text
            mesaCuadrada.nomMesa = dlgNuevaMesa.txtNombre.Text
            mesaCuadrada.cdAgrupacion = ""
            mesaCuadrada.nomAgrupacion = ""
        End If
    End Sub
    ''' <summary>
    ''' Deletes only the first selected table found. Other selected tables are left alone.
    ''' </summary>
    Private Sub btnQuitar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuitar.Click
        Dim Marcada As Boolean = False
        Dim mesa As TPV.Mesa
        For Each mesa In listaMesas.consultarArray()
            If mesa.MesaFinal.BackColor = Color.RoyalBlue Then
                Marcada = True
                Exit For
            End If
        Next
        If Marcada = False Then
            MsgBox("SELECCIONE ALGUNA MESA PARA ELIMINAR", MsgBoxStyle.Information)
        Else
            ' Group rows are refused here because their members still reference the group code.
            ' btnDesagrupar_Click removes group rows.
            If Mid(mesa.cdMesa, 1, 1) = "G" Then
                MsgBox("No puede eliminar una agrupacion. Desagrupe las mesas y eliminelas independientemente.", MsgBoxStyle.Information, Nothing)
                Exit Sub
            End If
            If MsgBox("¿SEGURO QUE DESEA QUITAR LA MESA SELECCIONADA?", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.Yes Then
                EjecutaSQL("DELETE FROM Mesas WHERE CodMesa='" & TextoSQL(mesa.cdMesa) & "'", True)
                mesa.eliminarMesa()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Groups all selected tables. It first checks each one, and aborts the whole operation if any
    ''' table is already grouped or has pending tickets.
    ''' </summary>
    Private Sub btnAgrupar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgrupar.Click
        Dim dtsGrupos As New DataSet
        Dim dlgNuevoGrupoMesas As New dlgCrearGrupo
        dlgNuevoGrupoMesas.Owner = Me
        Dim mesa As TPV.Mesa
        Dim Marcada As Boolean = False
        For Each mesa In listaMesas.consultarArray()
            If mesa.MesaFinal.BackColor = Color.RoyalBlue Then
                Marcada = True
                Exit For
            End If
        Next
        If Marcada = False Then
            MsgBox("SELECCIONE ALGUNA MESA PARA AGRUPAR", MsgBoxStyle.Information)
        Else
            ' The first selected table found supplies the price level that the group dialog
            ' preselects.
            Dim mesaSel As TPV.Mesa = mesa
            For Each mesa In listaMesas.consultarArray()
                If mesa.MesaFinal.BackColor = Color.RoyalBlue Then
                    If mesa.cdAgrupacion <> "" Then
                        MsgBox("LA MESA '" & mesa.cdMesa & " - " & mesa.nomMesa & "' YA PERTENECE A UNA AGRUPACION." & vbCrLf & "NO SE PUEDE REALIZAR LA AGRUPACION", MsgBoxStyle.Information)
                        Exit Sub
                    Else
                        ConsultaSQL("SELECT NTicket FROM CabTicketActual WHERE CodMesa='" & TextoSQL(mesa.cdMesa) & "' UNION SELECT NTicket FROM CabTicketAparc WHERE CodMesa='" & TextoSQL(mesa.cdMesa) & "'", dtsGrupos)
                        If dtsGrupos.Tables(0).Rows.Count > 0 Then
                            MsgBox("LA MESA '" & mesa.cdMesa & " - " & mesa.nomMesa & "' TIENE TIQUETS PENDIENTES DE COBRO." & vbCrLf & "CANCELE LOS TICKETS ACTUALES Y APARCADOS DE ESTA MESA PARA PODER AGRUPARLA" & vbCrLf & "NO SE PUEDE REALIZAR LA AGRUPACION", MsgBoxStyle.Information)
                            Exit Sub
                        End If
                    End If
                End If
            Next
            ' The next group number comes from the last two characters of every CodAgrupacion. For
            ' example, a highest ending of "05" gives 6, shown as "06". The dialog's lblPrefijo is
            ' prepended to form the group code.
            ConsultaSQL("SELECT ISNULL(MAX(CAST(RIGHT(CodAgrupacion,2) AS INT)), 0) + 1 FROM Mesas", dtsGrupos)
            If dtsGrupos.Tables(0).Rows.Count > 0 Then
                For Each row As DataRow In dtsGrupos.Tables(0).Rows
                    dlgNuevoGrupoMesas.txtCodigo.Text = Format(ExtraeCampo(row(0), 1, "dd/MM/yy"), "00")
                Next
            Else
                dlgNuevoGrupoMesas.txtCodigo.Text = "01"
            End If
            dlgNuevoGrupoMesas.txtNombre.Text = "GRUPO Nº " & CInt(TextoNumerico(dlgNuevoGrupoMesas.txtCodigo.Text, "1", -1))
            'PRECIOS
            dlgNuevoGrupoMesas.cmbPrecio.Items.Add(NomPrecios.PVP)
            dlgNuevoGrupoMesas.cmbPrecio.Items.Add(NomPrecios.PVP1)
            dlgNuevoGrupoMesas.cmbPrecio.Items.Add(NomPrecios.PVP2)
            dlgNuevoGrupoMesas.cmbPrecio.Items.Add(NomPrecios.PVP3)
            ' FindStringExact returns -1 when the table's price name is not in the list, which
            ' leaves the combo with no selection.
            dlgNuevoGrupoMesas.cmbPrecio.SelectedIndex = dlgNuevoGrupoMesas.cmbPrecio.FindStringExact(mesaSel.nomPrecio)
            'END PRECIOS
            dlgNuevoGrupoMesas.ShowDialog()
            If dlgNuevoGrupoMesas.Aceptar = True Then
                For Each mesa In listaMesas.consultarArray()
                    ' Each selected non-group table gets the group code, group name and the
                    ' group's price index.
                    If mesa.MesaFinal.BackColor = Color.RoyalBlue And Mid(mesa.cdMesa, 1, 1) <> "G" Then
                        EjecutaSQL("UPDATE Mesas SET CodAgrupacion='" & TextoSQL(dlgNuevoGrupoMesas.lblPrefijo.Text & dlgNuevoGrupoMesas.txtCodigo.Text) & "', NomAgrupacion='" & TextoSQL(dlgNuevoGrupoMesas.txtNombre.Text) & "',PVP='" & dlgNuevoGrupoMesas.cmbPrecio.SelectedIndex & "' WHERE CodMesa='" & TextoSQL(mesa.cdMesa) & "'", True)
                    End If
                Next
                ' The group itself is stored as its own mesas row with Tipo 'GrupoMesas', so
                ' GeneraTabla can rebuild it on the next load.
                EjecutaSQL("Insert INTO mesas (codMesa,sala,nombre,codAgrupacion,nomAgrupacion,codCamarero,nomCamarero,Predeterminada,PVP,Rotada,X,Y,Ancho,Alto,Tipo,Ocupada) values  ('" & TextoSQL(dlgNuevoGrupoMesas.lblPrefijo.Text & dlgNuevoGrupoMesas.txtCodigo.Text) & "',  '" & TextoSQL(cdSala) & "',  '" & TextoSQL(dlgNuevoGrupoMesas.txtNombre.Text) & "', '','','','',0,'" & dlgNuevoGrupoMesas.cmbPrecio.SelectedIndex & "',0,'10','10','100','100','GrupoMesas',0)", True)
                Dim ArrayMes As New ArrayList
                For Each mesa In listaMesas.consultarArray()
                    ' Only visible, selected, non-group tables are handed to the on-screen group.
                    If mesa.MesaFinal.BackColor = Color.RoyalBlue And mesa.visible = True And Mid(mesa.cdMesa, 1, 1) <> "G" Then ArrayMes.Add(mesa)
                Next
                If ArrayMes.Count > 0 Then
                    Dim grupo As New GrupoMesas(ArrayMes, dlgNuevoGrupoMesas.lblPrefijo.Text & dlgNuevoGrupoMesas.txtCodigo.Text, dlgNuevoGrupoMesas.txtNombre.Text, CStr(dlgNuevoGrupoMesas.cmbPrecio.SelectedIndex), New Point(10, 10), New Size(100, 100))
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Writes the current on-screen state of every table and wall back to the database, keyed by
    ''' table code or wall code, and stamps each row with cdSala.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
        Dim mesa As TPV.Mesa
        For Each mesa In listaMesas.consultarArray()
            ' Booleans are stored as 1 or 0. Location and size come from each control's MesaFinal,
            ' so drags and resizes made in the panel are what get saved.
            EjecutaSQL("Update mesas set sala='" & TextoSQL(cdSala) & "',x='" & mesa.MesaFinal.Location.X & "',y='" & mesa.MesaFinal.Location.Y & "',alto='" & mesa.MesaFinal.Size.Height & "',ancho='" & mesa.MesaFinal.Size.Width & "',rotada='" & IIf(mesa.consultarRotada(), 1, 0) & "',ocupada='" & IIf(mesa.consultarOcupada(), 1, 0) & "' where codMesa='" & TextoSQL(mesa.cdMesa) & "'", True)
        Next
        Dim deco As Muro
        For Each deco In listaMuros.consultarArray()
            ' The wall's colorMuro value is saved as its colour name, which generaMuros maps back
            ' to a Color on the next load.
            EjecutaSQL("Update muros set sala='" & TextoSQL(cdSala) & "', x='" & deco.DecoracionFinal.Location.X & "',y='" & deco.DecoracionFinal.Location.Y & "',alto='" & deco.DecoracionFinal.Size.Height & "',ancho='" & deco.DecoracionFinal.Size.Width & "',rotada='" & IIf(deco.consultarRotada(), 1, 0) & "',color='" & TextoSQL(deco.colorMuro) & "' where cdMuro='" & TextoSQL(deco.cdMuro) & "'", True)
        Next

    End Sub
    ''' <summary>
    ''' Ungroups the first selected group row ("G" code) that has no pending tickets. A group with
    ''' tickets stops the whole handler with a message.
    ''' </summary>
    Private Sub btnDesagrupar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDesagrupar.Click
        Dim dtsTickets As New DataSet
        For Each mesa As TPV.Mesa In Me.listaMesas.consultarArray()
            If Mid(mesa.cdMesa, 1, 1) = "G" And mesa.MesaFinal.BackColor = Color.RoyalBlue Then
                ConsultaSQL("SELECT NTicket FROM CabTicketActual WHERE CodMesa='" & TextoSQL(mesa.cdMesa) & "' UNION SELECT NTicket FROM CabTicketAparc WHERE CodMesa='" & TextoSQL(mesa.cdMesa) & "'", dtsTickets)
                If dtsTickets.Tables(0).Rows.Count > 0 Then
                    MsgBox("LA MESA '" & mesa.cdMesa & " - " & mesa.nomMesa & "' TIENE TIQUETS PENDIENTES DE COBRO." & vbCrLf & "CANCELE LOS TICKETS ACTUALES Y APARCADOS DE ESTA MESA PARA PODER DESAGRUPARLA" & vbCrLf & "NO SE PUEDE REALIZAR LA AGRUPACION", MsgBoxStyle.Information)
                    Exit Sub
                Else
                    ' The group row is deleted first, then every member whose codAgrupacion equals
                    ' the group code is cleared, before the on-screen group is dissolved.
                    EjecutaSQL("Delete from mesas where codmesa='" & TextoSQL(mesa.cdMesa) & "'", True)
                    EjecutaSQL("Update mesas set codAgrupacion='',nomAgrupacion='' where codAgrupacion='" & TextoSQL(mesa.cdMesa) & "'", True)
                    Dim grupo As TPV.GrupoMesas = mesa.Grupo
                    grupo.desagrupar()
                    Exit For
                End If
            End If
        Next

    End Sub
    ''' <summary>
    ''' Clears the selection marker on every table. Walls are not touched.
    ''' </summary>
    Private Sub btnDesmarcar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDesmarcar.Click
        Dim mesa As TPV.Mesa
        For Each mesa In listaMesas.consultarArray()
            mesa.desmarcarMesa()
        Next
    End Sub
    ''' <summary>
    ''' Opens the price-name editor. This form loads NomPrecios only during Load, so new names show
    ''' here only after the form is reopened.
    ''' </summary>
    Private Sub btnPrecios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrecios.Click
        Dim dlgOpc As New dlgNomPVP
        dlgOpc.Owner = Me
        dlgOpc.ShowDialog()
    End Sub
    ''' <summary>
    ''' Edits the name and price level of the first selected table found, reusing dlgAñadirMesa.
    ''' </summary>
    Private Sub btnModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificar.Click
        Dim Marcada As Boolean = False
        Dim mesa As TPV.Mesa
        For Each mesa In listaMesas.consultarArray()
            If mesa.MesaFinal.BackColor = Color.RoyalBlue Then
                Marcada = True
                Exit For
            End If
        Next
        If Marcada = False Then
            MsgBox("SELECCIONE ALGUNA MESA PARA MODIFICAR", MsgBoxStyle.Information)
        Else
            Dim dtsMesas As New DataSet
            Dim dlgEditarMesa As New dlgAñadirMesa
            dlgEditarMesa.Owner = Me
            dlgEditarMesa.txtCodigo.Text = mesa.cdMesa
            ' The code is locked because it is the key in the UPDATE's WHERE clause.
            dlgEditarMesa.txtCodigo.Enabled = False
            dlgEditarMesa.txtNombre.Text = mesa.nomMesa

            dlgEditarMesa.txtCodigo.ReadOnly = True
            'PRECIOS
            dlgEditarMesa.cmbPrecio.Items.Add(NomPrecios.PVP)
            dlgEditarMesa.cmbPrecio.Items.Add(NomPrecios.PVP1)
            dlgEditarMesa.cmbPrecio.Items.Add(NomPrecios.PVP2)
            dlgEditarMesa.cmbPrecio.Items.Add(NomPrecios.PVP3)
            dlgEditarMesa.cmbPrecio.SelectedIndex = dlgEditarMesa.cmbPrecio.FindStringExact(mesa.nomPrecio)
            'END PRECIOS
            dlgEditarMesa.ShowDialog()
            If dlgEditarMesa.Aceptar = True Then
                Dim Nopvp As Integer = dlgEditarMesa.cmbPrecio.SelectedIndex
                ' Only Nombre and PVP change in the database. Position and other fields are kept.
                EjecutaSQL("UPDATE Mesas SET Nombre='" & TextoSQL(dlgEditarMesa.txtNombre.Text) & "',PVP='" & Nopvp & "' WHERE CodMesa='" & TextoSQL(dlgEditarMesa.txtCodigo.Text) & "'", True)
                ' The in-memory table is updated to match the database, so the selection and later
                ' group dialogs see the new price name without a reload.
                mesa.nomMesa = dlgEditarMesa.txtNombre.Text
                mesa.cdPrecio = Nopvp
                mesa.nomPrecio = dlgEditarMesa.cmbPrecio.Text
            End If
        End If
    End Sub
    ''' <summary>
    ''' Creates a new black 100 by 50 wall at 10,10 with the next numeric code, e.g. a highest
    ''' CdMuro of 12 gives "013".
    ''' </summary>
    Private Sub btnMuro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMuro.Click
        Dim dtsDeco As New DataSet
        Dim cod As String = Nothing
        ConsultaSQL("SELECT ISNULL(MAX(CAST(CdMuro AS INT)), 0) + 1 FROM Muros ", dtsDeco)
        If dtsDeco.Tables(0).Rows.Count > 0 Then
            For Each row As DataRow In dtsDeco.Tables(0).Rows
                cod = Format(ExtraeCampo(row(0), 1, "dd/MM/yy"), "000")
            Next
        Else
            cod = "001"
        End If
        ' The insert sets no sala. Until btnCancelar_Click saves it with cdSala, generaMuros
        ' treats the NULL as room '001'.
        EjecutaSQL("Insert into muros (cdMuro,tipoMuro,Rotada,X,Y,Ancho,Alto,Color) values  ('" & cod & "',  'Muro', 0,'10','10','100','50','Negro')", True)
        Dim PuntoDeco As New Point(10, 10)
        Dim Deco As Muro = New Muro(PuntoDeco, Panel3, listaMuros, False, New Size(100, 50), Color.Black)
        Deco.cdMuro = cod
        Deco.Editar()
    End Sub

    Private Sub Panel3_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel3.Paint

    End Sub
End Class
