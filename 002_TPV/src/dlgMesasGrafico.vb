' Shows a room's floor plan of tables and walls so the user can pick a table, assign or clear its
' waiter, mark it as the default table, or switch to another room. Form_Load loads the price-level
' labels first, resolves the room into cdSala, then rebuilds the tables with generaTabla and the
' walls with generaMuros. Every action that changes data calls that same pair again, in that
' order. A table counts as selected when its MesaFinal background is RoyalBlue, and the chosen
' code and name leave the dialog through the public NomMesa and CodMesa fields. All database reads
' and writes go through ConsultaSQL and EjecutaSQL, with SQL text built by string concatenation.
Imports System.Windows.Forms.Control 'Para poder usar ControlCollection
Friend Class dlgMesasGrafico
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the tables on screen. generaTabla replaces it with a new, empty instance on every
    ''' rebuild, so any Mesa reference kept across a rebuild points at a table that is no longer
    ''' drawn.
    ''' </summary>
    Dim listaMesas As ArrayMesas = New ArrayMesas
    Dim listaMuros As ArrayDecoracion = New ArrayDecoracion
    Dim editando As Boolean = True
    ''' <summary>
    ''' Display labels for the four price levels. inicializaPrecios fills them and generaTabla reads
    ''' them, so they must be loaded before the first table rebuild.
    ''' </summary>
    Dim NomPrecios As NomPre
    Dim pruebaGrupo As GrupoMesas


    ''' <summary>
    ''' Result of the dialog for the caller. btnAceptar sets both fields to the selected table, and
    ''' btnCancelar sets both to empty strings.
    ''' </summary>
    Public NomMesa, CodMesa As String
    Private Sub CmdSalir_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Makes a value fit inside a single-quoted SQL literal by doubling each quote, so a'b becomes
    ''' a''b. Concatenating with "" first turns Nothing into an empty string.
    ''' </summary>
    Private Function TextoSQL(ByVal valor As Object) As String
        Return CStr(valor & "").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Deletes every row of mesas, then inserts one row per table in listaMesas with its rotation,
    ''' position, size, type and occupied flag.
    ''' </summary>
    Private Sub guardarPosiciones()
        EjecutaSQL("Delete from mesas", True)
        For Each unaMesa As Mesa In listaMesas.consultarArray
            Dim x, y As Double
            If unaMesa.consultarRotada Then
                x = unaMesa.consultarTamano.Width
                y = unaMesa.consultarTamano.Height
            Else
                x = unaMesa.consultarTamano.Height
                y = unaMesa.consultarTamano.Width
            End If
            EjecutaSQL("Insert into mesas(rotada,x,y,ancho,alto,tipo,ocupada) values ('" & unaMesa.consultarRotada & "','" & unaMesa.consultarPosicion.X & "','" & unaMesa.consultarPosicion.Y & "','" & unaMesa.consultarTamano.Width & "','" & unaMesa.consultarTamano.Height & "','" & unaMesa.consultarTipo & "','" & unaMesa.consultarOcupada & "')", True)
        Next
    End Sub
    ''' <summary>
    ''' One label per price level. The level numbers 1 to 3 map to PVP1 to PVP3, and any other value
    ''' maps to PVP, as used by the CASE in generaTabla.
    ''' </summary>
    Structure NomPre
        Dim PVP As String
        Dim PVP1 As String
        Dim PVP2 As String
        Dim PVP3 As String
    End Structure
    ''' <summary>
    ''' The order matters: the price labels are needed by the query in generaTabla. generaTabla
    ''' clears Panel3 entirely, so generaMuros has to run after it or the walls would be removed.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        inicializaPrecios()

        Dim dsSala As New DataSet
        ' The room flagged predefinida wins. If none is flagged, room '001' is used, and the title
        ' is left without a room name when '001' does not exist either.
        ConsultaSQL("Select * from salas where predefinida=1", dsSala)
        If dsSala.Tables(0).Rows.Count > 0 Then
            cdSala = ExtraeCampo(dsSala.Tables(0).Rows(0).Item("cdsala"), "001", "dd/MM/yy")
            Me.Text = "SELECCIONAR MESA DE LA SALA " & ExtraeCampo(dsSala.Tables(0).Rows(0).Item("nombre"), "", "dd/MM/yy")
        Else
            cdSala = "001"
            ConsultaSQL("Select * from salas where cdsala='" & cdSala & "'", dsSala)
            If dsSala.Tables(0).Rows.Count > 0 Then
                Me.Text = "SELECCIONAR MESA DE LA SALA " & ExtraeCampo(dsSala.Tables(0).Rows(0).Item("nombre"), "", "dd/MM/yy")
            Else
                Me.Text = "SELECCIONAR MESA "
            End If
        End If

        generaTabla()
        generaMuros()

    End Sub


    ''' <summary>
    ''' Draws each wall of the current room on Panel3. Walls whose sala column is null are treated
    ''' as belonging to room '001'.
    ''' </summary>
    Private Sub generaMuros()
        Dim dsMuros As New DataSet
        ConsultaSQL("Select * from muros where isnull(sala,'001')='" & TextoSQL(cdSala) & "'", dsMuros)

        For Each mw As DataRow In dsMuros.Tables(0).Rows

            ' Color is a structure, so a colour name not listed below leaves colorMuro at its
            ' default value, Color.Empty.
            Dim colorMuro As Color
            Select Case ExtraeCampo(mw.Item("Color"), "Negro", "dd/MM/yy")
                Case "Negro"
                    colorMuro = Color.Black
                Case "Blanco"
                    colorMuro = Color.White
                Case "Amarillo"
                    colorMuro = Color.Yellow
                Case "Verde"
                    colorMuro = Color.Green
                Case "Rojo"
                    colorMuro = Color.Red
            End Select

            Dim Muro As New Muro(New Point(ExtraeCampo(mw.Item("x"), 10, "dd/MM/yy"), ExtraeCampo(mw.Item("y"), 10, "dd/MM/yy")), Me.Panel3, listaMuros, ExtraeCampo(mw.Item("rotada"), False, "dd/MM/yy"), New Size(ExtraeCampo(mw.Item("ancho"), 100, "dd/MM/yy"), ExtraeCampo(mw.Item("alto"), 100, "dd/MM/yy")), colorMuro)
            Muro.cdMuro = ExtraeCampo(mw.Item("cdMuro"), "", "dd/MM/yy")
            ' Removing the context menu keeps walls from being edited from this selection view.
            Muro.DecoracionFinal.ContextMenuStrip = Nothing
        Next


    End Sub

    ''' <summary>
    ''' The first table whose background is RoyalBlue is taken as the selection. Its waiter
    ''' overwrites CodVendedor and NomVendedor only when one is set; otherwise the previous values
    ''' stay.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        For Each Mesa As Mesa In listaMesas.consultarArray

            If Mesa.MesaFinal.BackColor = Color.RoyalBlue Then
                CodMesa = Mesa.cdMesa
                NomMesa = Mesa.nomMesa
                If Mesa.codVendedor <> "" Then
                    CodVendedor = Mesa.codVendedor
                    NomVendedor = Mesa.nomVendedor
                End If

                Me.Close()
            End If
        Next

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        CodMesa = ""
        NomMesa = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' Finds the selected table, then lets the user pick a waiter for it. A table that already has
    ''' a waiter can only be reassigned when it has no tickets in either CabTicketActual or
    ''' CabTicketAparc.
    ''' </summary>
    Private Sub btnAsignarCamarero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAsignarCamarero.Click
        Dim elemento As Mesa
        Dim existeMesa As Boolean = False
        For Each Mesa As Mesa In listaMesas.consultarArray

            If Mesa.MesaFinal.BackColor = Color.RoyalBlue Then
                elemento = Mesa
                existeMesa = True
                Exit For
            End If
        Next
        If Not existeMesa Then 'Si no ha seleccionado ninguna mesa
            MsgBox("SELECCIONE UNA MESA PARA ASIGNAR CAMARERO", MsgBoxStyle.Information)
            Exit Sub


        Else 'Si ha seleccionado mesa

            If elemento.codVendedor <> "" Then 'COMPROBAMOS QUE NO TIENE UN CAMARERO PREVIAMENTE ASIGNADO

                Dim ds As New DataSet
                ' A code starting with "G" marks a group of tables; only the wording of the
                ' messages differs from the single-table case.
                If Mid(elemento.cdMesa, 1, 1) = "G" Then 'Es un grupo
                    ConsultaSQL("SELECT * FROM CabTicketActual WHERE CodMesa='" & TextoSQL(elemento.cdMesa) & "'", ds)
                    If ds.Tables(0).Rows.Count > 0 Then
                        MsgBox("EL GRUPO SELECCIONADA TIENE TICKETS PENDIENTES DE COBRO." & Chr(13) & Chr(10) & "REALICE EL COBRO DE LOS TICKETS O ELIMINELOS PARA ASIGNAR UN NUEVO CAMARERO", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                    ConsultaSQL("SELECT * FROM CabTicketAparc WHERE CodMesa='" & TextoSQL(elemento.cdMesa) & "'", ds)
                    If ds.Tables(0).Rows.Count > 0 Then
                        MsgBox("EL GRUPO SELECCIONADA TIENE TICKETS PENDIENTES DE COBRO." & Chr(13) & Chr(10) & "REALICE EL COBRO DE LOS TICKETS O ELIMINELOS PARA ASIGNAR UN NUEVO CAMARERO", MsgBoxStyle.Information)
                        Exit Sub
                    End If

                Else

                    ConsultaSQL("SELECT * FROM CabTicketActual WHERE CodMesa='" & TextoSQL(elemento.cdMesa) & "'", ds)
                    If ds.Tables(0).Rows.Count > 0 Then
                        MsgBox("LA MESA SELECCIONADA TIENE TICKETS PENDIENTES DE COBRO." & Chr(13) & Chr(10) & "REALICE EL COBRO DE LOS TICKETS O ELIMINELOS PARA ASIGNAR UN NUEVO CAMARERO", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                    ConsultaSQL("SELECT * FROM CabTicketAparc WHERE CodMesa='" & TextoSQL(elemento.cdMesa) & "'", ds)
                    If ds.Tables(0).Rows.Count > 0 Then
                        MsgBox("LA MESA SELECCIONADA TIENE TICKETS PENDIENTES DE COBRO." & Chr(13) & Chr(10) & "REALICE EL COBRO DE LOS TICKETS O ELIMINELOS PARA ASIGNAR UN NUEVO CAMARERO", MsgBoxStyle.Information)
                        Exit Sub
                    End If

                End If

            End If

            Dim dlg As New dlgAsignarCamarero
            dlg.Owner = Me
            dlg.ShowDialog()
            ' When the dialog is accepted, the waiter is written to the Mesas row with the same
            ' CodMesa and copied onto the in-memory table. Both branches run the same statement.
            If dlg.Aceptar Then
                If Mid(elemento.cdMesa, 1, 1) = "G" Then 'Si es un grupo

                    EjecutaSQL("UPDATE Mesas SET CodCamarero='" & TextoSQL(dlg.CodCamarero) & "', NomCamarero='" & TextoSQL(dlg.NomCamarero) & "' WHERE CodMesa='" & TextoSQL(elemento.cdMesa) & "'", True)
                    elemento.codVendedor = dlg.CodCamarero
                    elemento.nomVendedor = dlg.NomCamarero

                Else 'Si no es un grupo

                    EjecutaSQL("UPDATE Mesas SET CodCamarero='" & TextoSQL(dlg.CodCamarero) & "', NomCamarero='" & TextoSQL(dlg.NomCamarero) & "' WHERE CodMesa='" & TextoSQL(elemento.cdMesa) & "'", True)
                    elemento.codVendedor = dlg.CodCamarero
                    elemento.nomVendedor = dlg.NomCamarero

                End If

            End If

        End If

        ' The table list is rebuilt from the database after the change, so the in-memory edits
        ' above are replaced by what was stored.
        generaTabla()
        generaMuros()
    End Sub

    ''' <summary>
    ''' Clears the waiter of the selected table, both in Mesas and in memory, with no ticket check.
    ''' The views are then rebuilt.
    ''' </summary>
    Private Sub btnDesasignar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDesasignar.Click

        Dim elemento As Mesa
        Dim existeMesa As Boolean = False
        For Each Mesa As Mesa In listaMesas.consultarArray

            If Mesa.MesaFinal.BackColor = Color.RoyalBlue Then
                elemento = Mesa
                existeMesa = True
                Exit For
            End If
        Next
        If Not existeMesa Then 'Si no ha seleccionado ninguna mesa
            MsgBox("SELECCIONE UNA MESA PARA ASIGNAR CAMARERO", MsgBoxStyle.Information)
            Exit Sub

        Else 'Si ha seleccionado mesa

            If Mid(elemento.cdMesa, 1, 1) = "G" Then 'Si es un grupo

                EjecutaSQL("UPDATE Mesas SET CodCamarero='', NomCamarero='' WHERE CodMesa='" & TextoSQL(elemento.cdMesa) & "'", True)
                elemento.codVendedor = ""
                elemento.nomVendedor = ""
            Else 'Si no es un grupo

                EjecutaSQL("UPDATE Mesas SET CodCamarero='', NomCamarero='' WHERE CodMesa='" & TextoSQL(elemento.cdMesa) & "'", True)
                elemento.codVendedor = ""
                elemento.nomVendedor = ""
            End If

        End If

        generaTabla()
        generaMuros()

    End Sub

    ''' <summary>
    ''' Lets the user edit the layout of the current room, then redraws it from the database, since
    ''' the editor may have changed tables or walls.
    ''' </summary>
    Private Sub btnConfigMesas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfigMesas.Click
        Dim dlg As New dlgConfigMesasGrafico
        dlg.cdSala = cdSala
        dlg.Owner = Me
        dlg.ShowDialog()

        generaTabla()
        generaMuros()

    End Sub

    ''' <summary>
    ''' Fills NomPrecios from NombresPrecios. With several rows, the last row read wins. With no
    ''' rows, each label defaults to its own column name.
    ''' </summary>
    Private Sub inicializaPrecios()
        Dim ds As New DataSet
        ConsultaSQL("SELECT * FROM NombresPrecios", ds)
        If ds.Tables(0).Rows.Count > 0 Then
            For Each dr As DataRow In ds.Tables(0).Rows
                NomPrecios.PVP = ExtraeCampo(dr.Item("PVP"), "PVP", "dd/MM/yy")
                NomPrecios.PVP1 = ExtraeCampo(dr.Item("PVP1"), "PVP1", "dd/MM/yy")
                NomPrecios.PVP2 = ExtraeCampo(dr.Item("PVP2"), "PVP2", "dd/MM/yy")
                NomPrecios.PVP3 = ExtraeCampo(dr.Item("PVP3"), "PVP3", "dd/MM/yy")
            Next
        Else
            NomPrecios.PVP = "PVP"
            NomPrecios.PVP1 = "PVP1"
            NomPrecios.PVP2 = "PVP2"
            NomPrecios.PVP3 = "PVP3"
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the tables of the current room from scratch. It disposes every control on Panel3,
    ''' walls included, so callers must run generaMuros afterwards.
    ''' </summary>
    Private Sub generaTabla()
        listaMesas = New ArrayMesas()
        While Me.Panel3.Controls.Count > 0
            Dim ctlQuitado As System.Windows.Forms.Control = Me.Panel3.Controls(0)
            Me.Panel3.Controls.RemoveAt(0)
            ctlQuitado.Dispose()
        End While

        Dim ds As New DataSet
        ' The computed Precio column gives each table the label of its price level. For example,
        ' PVP=2 yields NomPrecios.PVP2, while a null PVP becomes 0 and falls to the ELSE branch,
        ' giving NomPrecios.PVP. The order by codMesa fixes the order in which rows are built
        ' below.
        ConsultaSQL("Select *,CASE ISNULL(PVP,0) WHEN 1 THEN '" & TextoSQL(NomPrecios.PVP1) & "' WHEN 2  THEN '" & TextoSQL(NomPrecios.PVP2) & "' WHEN 3 THEN '" & TextoSQL(NomPrecios.PVP3) & "' ELSE '" & TextoSQL(NomPrecios.PVP) & "' END as  Precio from mesas where isnull(sala,'001')='" & TextoSQL(cdSala) & "' order by codMesa", ds)

        For Each MesaSel As DataRow In ds.Tables(0).Rows
            ' Missing coordinates fall back to 5,5 and missing sizes to 100×100 in the arguments
            ' given to ExtraeCampo.
            Dim Ubicacion As Point = New Point(ExtraeCampo(MesaSel.Item("x"), 5, "dd/MM/yy"), ExtraeCampo(MesaSel.Item("y"), 5, "dd/MM/yy"))
            Dim Tamano As Size = New Size(ExtraeCampo(MesaSel.Item("ancho"), 100, "dd/MM/yy"), ExtraeCampo(MesaSel.Item("alto"), 100, "dd/MM/yy"))
            Select Case ExtraeCampo(MesaSel.Item("Tipo"), "MesaCuadrada4", "dd/MM/yy")
                Case "MesaCuadrada4"
                    Dim MesaP As New MesaCuadrada4(Ubicacion, Me.Panel3, listaMesas, ExtraeCampo(MesaSel.Item("rotada"), False, "dd/MM/yy"), Tamano)

                    MesaP.codVendedor = ExtraeCampo(MesaSel.Item("CodCamarero"), "", "dd/MM/yy")
                    MesaP.nomVendedor = ExtraeCampo(MesaSel.Item("NomCamarero"), "", "dd/MM/yy")
                    MesaP.cdMesa = ExtraeCampo(MesaSel.Item("CodMesa"), "", "dd/MM/yy")
                    MesaP.nomMesa = ExtraeCampo(MesaSel.Item("Nombre"), "", "dd/MM/yy")
                    MesaP.cdAgrupacion = ExtraeCampo(MesaSel.Item("codAgrupacion"), "", "dd/MM/yy")
                    MesaP.nomAgrupacion = ExtraeCampo(MesaSel.Item("nomAgrupacion"), "", "dd/MM/yy")
                    MesaP.cdPrecio = ExtraeCampo(MesaSel.Item("PVP"), "0", "dd/MM/yy")
                    MesaP.nomPrecio = ExtraeCampo(MesaSel.Item("Precio"), "0", "dd/MM/yy")
                    ' Disabling the context menu and calling DejarDeEditar put the table in
                    ' selection mode rather than layout editing.
                    MesaP.MesaFinal.ContextMenuStrip = Nothing
                    MesaP.DejarDeEditar()
                    Dim ds2 As New DataSet
                    ' A table is marked occupied if its code has at least one ticket in either the
                    ' current or the parked ticket headers; UNION merges both lists.
                    ConsultaSQL("SELECT NTicket FROM CabTicketActual WHERE CodMesa='" & TextoSQL(ExtraeCampo(MesaSel.Item("CodMesa"), "", "dd/MM/yy")) & "' UNION SELECT NTicket FROM CabTicketAparc WHERE CodMesa='" & TextoSQL(ExtraeCampo(MesaSel.Item("CodMesa"), "", "dd/MM/yy")) & "'", ds2)
                    If ds2.Tables(0).Rows.Count > 0 Then
                        MesaP.ocupada = True
                    End If
                    MesaP.asignarNoMesa(MesaSel.Item("CodMesa"))
                    MesaP.MesaFinal.ContextMenuStrip = Nothing

                Case "MesaRedonda4"
                    Dim MesaP As New MesaRedonda4(Ubicacion, Me.Panel3, listaMesas, ExtraeCampo(MesaSel.Item("rotada"), False, "dd/MM/yy"), Tamano)
                    MesaP.codVendedor = ExtraeCampo(MesaSel.Item("CodCamarero"), "", "dd/MM/yy")
                    MesaP.nomVendedor = ExtraeCampo(MesaSel.Item("NomCamarero"), "", "dd/MM/yy")
                    MesaP.cdMesa = ExtraeCampo(MesaSel.Item("CodMesa"), "", "dd/MM/yy")
                    MesaP.nomMesa = ExtraeCampo(MesaSel.Item("Nombre"), "", "dd/MM/yy")
                    MesaP.cdAgrupacion = ExtraeCampo(MesaSel.Item("codAgrupacion"), "", "dd/MM/yy")
                    MesaP.nomAgrupacion = ExtraeCampo(MesaSel.Item("nomAgrupacion"), "", "dd/MM/yy")
                    MesaP.cdPrecio = ExtraeCampo(MesaSel.Item("PVP"), "0", "dd/MM/yy")
                    MesaP.nomPrecio = ExtraeCampo(MesaSel.Item("Precio"), "0", "dd/MM/yy")
                    MesaP.MesaFinal.ContextMenuStrip = Nothing
                    MesaP.DejarDeEditar()
                    Dim ds2 As New DataSet
                    ConsultaSQL("SELECT NTicket FROM CabTicketActual WHERE CodMesa='" & TextoSQL(ExtraeCampo(MesaSel.Item("CodMesa"), "", "dd/MM/yy")) & "' UNION SELECT NTicket FROM CabTicketAparc WHERE CodMesa='" & TextoSQL(ExtraeCampo(MesaSel.Item("CodMesa"), "", "dd/MM/yy")) & "'", ds2)
                    If ds2.Tables(0).Rows.Count > 0 Then
                        MesaP.ocupada = True
                    End If
                    MesaP.asignarNoMesa(MesaSel.Item("CodMesa"))
                    MesaP.MesaFinal.ContextMenuStrip = Nothing

                ' A group row is built from the tables already in listaMesas whose cdAgrupacion
                ' equals the group code. Only tables from rows processed earlier in this ordered
                ' loop can be found, so the codMesa ordering decides which members a group sees.
                Case "GrupoMesas"

                    Dim listaMesasGrupo As New ArrayList
                    For Each unaMesa As Mesa In listaMesas.consultarArray
                        If unaMesa.cdAgrupacion = MesaSel!codMesa Then
                            listaMesasGrupo.Add(unaMesa)
                        End If
                    Next

                    ' The group's own Mesa, NuevaMesa, then gets the same fields, occupancy check
                    ' and menu removal as a single table.
                    Dim pruebaGrupo As New GrupoMesas(listaMesasGrupo, ExtraeCampo(MesaSel!CodMesa, "", "dd/MM/yy"), ExtraeCampo(MesaSel!Nombre, "", "dd/MM/yy"), 0, New Point(MesaSel!x, MesaSel!y), New Size(MesaSel!ancho, MesaSel!alto))
                    pruebaGrupo.NuevaMesa.codVendedor = ExtraeCampo(MesaSel.Item("CodCamarero"), "", "dd/MM/yy")
                    pruebaGrupo.NuevaMesa.nomVendedor = ExtraeCampo(MesaSel.Item("NomCamarero"), "", "dd/MM/yy")
                    pruebaGrupo.NuevaMesa.cdMesa = ExtraeCampo(MesaSel.Item("CodMesa"), "", "dd/MM/yy")
                    pruebaGrupo.NuevaMesa.nomMesa = ExtraeCampo(MesaSel.Item("Nombre"), "", "dd/MM/yy")
                    pruebaGrupo.NuevaMesa.cdAgrupacion = ExtraeCampo(MesaSel.Item("codAgrupacion"), "", "dd/MM/yy")
                    pruebaGrupo.NuevaMesa.nomAgrupacion = ExtraeCampo(MesaSel.Item("nomAgrupacion"), "", "dd/MM/yy")
                    pruebaGrupo.NuevaMesa.cdPrecio = ExtraeCampo(MesaSel.Item("PVP"), "0", "dd/MM/yy")
                    pruebaGrupo.NuevaMesa.nomPrecio = ExtraeCampo(MesaSel.Item("Precio"), "0", "dd/MM/yy")
                    pruebaGrupo.NuevaMesa.MesaFinal.ContextMenuStrip = Nothing
                    pruebaGrupo.NuevaMesa.DejarDeEditar()
                    Dim ds2 As New DataSet
                    ConsultaSQL("SELECT NTicket FROM CabTicketActual WHERE CodMesa='" & TextoSQL(ExtraeCampo(MesaSel.Item("CodMesa"), "", "dd/MM/yy")) & "' UNION SELECT NTicket FROM CabTicketAparc WHERE CodMesa='" & TextoSQL(ExtraeCampo(MesaSel.Item("CodMesa"), "", "dd/MM/yy")) & "'", ds2)
                    If ds2.Tables(0).Rows.Count > 0 Then
                        pruebaGrupo.NuevaMesa.ocupada = True
                    End If
                    pruebaGrupo.NuevaMesa.asignarNoMesa(MesaSel.Item("CodMesa"))
                    pruebaGrupo.NuevaMesa.MesaFinal.ContextMenuStrip = Nothing
            End Select

        Next

    End Sub

    ''' <summary>
    ''' Toggles the default flag of the selected table. All tables are set to 0, then the selected
    ''' one is set to the opposite of its previous value: a default table becomes non-default and
    ''' any other becomes the only default.
    ''' </summary>
    Private Sub btnPredeterminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPredeterminar.Click

        Dim unaMesa As Mesa
        Dim dsMesa As DataSet
        Dim existeMesa As Boolean = False
        ' unaMesa is declared outside the loop, so after Exit For it still refers to the matched
        ' table used below.
        For Each unaMesa In listaMesas.consultarArray

            If unaMesa.MesaFinal.BackColor = Color.RoyalBlue Then
                existeMesa = True
                Exit For
            End If
        Next

        If Not existeMesa Then 'Si no ha seleccionado ninguna mesa
            MsgBox("SELECCIONE UNA MESA PARA ASIGNAR CAMARERO", MsgBoxStyle.Information)
            Exit Sub
        Else
            'Averiguamos si la mesa está predefinida o no
            dsMesa = New DataSet
            Dim dr As DataRow
            ' Starts as True so that a table with no row in Mesas is set as default. For example,
            ' a stored Predeterminada of True gives bPred False and the table ends up as 0.
            Dim bPred As Boolean = True
            ConsultaSQL("SELECT Predeterminada FROM Mesas WHERE CodMesa='" & TextoSQL(unaMesa.cdMesa) & "'", dsMesa)
            If dsMesa.Tables(0).Rows.Count > 0 Then
                For Each dr In dsMesa.Tables(0).Rows
                    bPred = Not (ExtraeCampo(dr.Item(0), False, "dd/MM/yy"))
                Next
            End If


            'Ponemos a 0 la predeterminada de todas la mesas
            EjecutaSQL("UPDATE Mesas SET Predeterminada='0'", True)

            'Predeterminamos la mesa seleccionada
            EjecutaSQL("UPDATE Mesas SET Predeterminada='" & IIf(bPred, "1", "0") & "' WHERE CodMesa='" & TextoSQL(unaMesa.cdMesa) & "'", True)
        End If
    End Sub

    ''' <summary>
    ''' Code of the room being shown. It is set by Form_Load and Button1_Click, used to filter
    ''' tables and walls, and passed to the layout editor.
    ''' </summary>
    Dim cdSala As String
    ''' <summary>
    ''' Lets the user choose another room. An empty cdSala from the dialog means nothing was chosen,
    ''' so the current room and its drawing stay as they were.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim dlg As New dlgConfigSalas
        dlg.ShowDialog()
        If dlg.cdSala <> "" Then
            cdSala = dlg.cdSala

            Dim dsSala As New DataSet
            ' The title falls back to the plain text when the chosen room code has no row in
            ' salas; tables and walls are still rebuilt for that code.
            ConsultaSQL("Select * from salas where cdsala='" & TextoSQL(cdSala) & "'", dsSala)
            If dsSala.Tables(0).Rows.Count > 0 Then
                Me.Text = "SELECCIONAR MESA DE LA SALA " & ExtraeCampo(dsSala.Tables(0).Rows(0).Item("nombre"), "", "dd/MM/yy")
            Else
                Me.Text = "SELECCIONAR MESA "
            End If

            generaTabla()
            generaMuros()
        End If

    End Sub


End Class
