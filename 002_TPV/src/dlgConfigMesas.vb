''' <summary>
''' Lets the user maintain the tables stored in Mesas: list them with their group and price level,
''' add, edit, delete, group and ungroup them, and rename the price levels. Selection works as a
''' marking scheme: clicking a single row toggles a "Si"/"No" tag and a highlight colour, and the
''' real ListView selection is then cleared again. The delete, group, ungroup and modify handlers
''' therefore call SeleccionaItems first to turn the marks back into a real selection.
''' BloqueaSeleccion is raised around every selection change made by code, so that
''' lstMesas_SelectedIndexChanged ignores those events. A price level is stored as an index from 0
''' to 3 and shown as the label loaded into NomPrecios by GeneraTabla, which runs on load before any
''' dialog fills its price combo.
''' </summary>
Public Class dlgConfigMesas

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Guard flag: while it is True, lstMesas_SelectedIndexChanged returns at once, so selection
    ''' changes made by code neither toggle marks nor reset the buttons. Every place that sets it
    ''' resets it to False afterwards.
    ''' </summary>
    Private BloqueaSeleccion As Boolean = False

    ''' <summary>
    ''' Display labels for the four price levels. The Mesas.PVP column stores 0 for PVP, 1 for PVP1,
    ''' 2 for PVP2 and 3 for PVP3, which is the order in which every price combo here is filled.
    ''' </summary>
    Public Structure NomPre
        Dim PVP As String
        Dim PVP1 As String
        Dim PVP2 As String
        Dim PVP3 As String
    End Structure

    Dim NomPrecios As NomPre

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal; for example
    ''' L'AVI becomes L''AVI. Each string value built into a statement here goes through it.
    ''' </summary>
    Private Function SqlTexto(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    Private Sub dlgConfigMesas_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GeneraTabla()
    End Sub

    ''' <summary>
    ''' Reloads the price labels and rebuilds the whole list from the database. This also resets
    ''' every mark to "No" and disables the delete, group and ungroup buttons until a row is marked
    ''' again.
    ''' </summary>
    Private Sub GeneraTabla()
        Dim ds As New DataSet()
        Dim Orden As Integer
        Dim row As DataRow

        'Carga los nombres de los precios        
        ConsultaSQL("SELECT * FROM NombresPrecios", ds)
        If ds.Tables(0).Rows.Count > 0 Then
            ' Each row overwrites the labels, so with several rows the last one wins; with no rows
            ' the plain column names are used as labels.
            For Each row In ds.Tables(0).Rows
                NomPrecios.PVP = ExtraeCampo(row("PVP"), "PVP", "dd/MM/yy")
                NomPrecios.PVP1 = ExtraeCampo(row("PVP1"), "PVP1", "dd/MM/yy")
                NomPrecios.PVP2 = ExtraeCampo(row("PVP2"), "PVP2", "dd/MM/yy")
                NomPrecios.PVP3 = ExtraeCampo(row("PVP3"), "PVP3", "dd/MM/yy")
            Next
        Else
            NomPrecios.PVP = "PVP"
            NomPrecios.PVP1 = "PVP1"
            NomPrecios.PVP2 = "PVP2"
            NomPrecios.PVP3 = "PVP3"

        End If

        lstMesas.Items.Clear()

        ' The CASE turns the stored level into its label, with NULL or any value other than 1 to 3
        ' shown as the PVP label. Rows whose code starts with G are left out of the list.
        ConsultaSQL("SELECT CodMesa,Nombre,CodAgrupacion,NomAgrupacion,CASE ISNULL(PVP,0) WHEN 1 THEN '" _
                    & SqlTexto(NomPrecios.PVP1) & "' WHEN 2 THEN '" & SqlTexto(NomPrecios.PVP2) & "' WHEN 3 THEN '" & SqlTexto(NomPrecios.PVP3) & "' ELSE '" & SqlTexto(NomPrecios.PVP) & "' END as Precio FROM Mesas WHERE left(codMesa,1)<>'G' ORDER BY nombre", ds)
        Orden = 0
        For Each row In ds.Tables(0).Rows
            With lstMesas.Items.Add(ExtraeCampo(row("CodMesa"), "", "dd/MM/yy"))
                .SubItems.Add(ExtraeCampo(row("Nombre"), "", "dd/MM/yy"))
                .SubItems.Add(ExtraeCampo(row("CodAgrupacion"), "", "dd/MM/yy"))
                .SubItems.Add(ExtraeCampo(row("NomAgrupacion"), "", "dd/MM/yy"))
                .SubItems.Add(ExtraeCampo(row("Precio"), "PVP", "dd/MM/yy"))
                ' The Tag holds the mark state that SeleccionaItems reads; every row starts
                ' unmarked.
                .tag = "No"
            End With
        Next

        btnQuitar.Enabled = False
        btnAgrupar.Enabled = False
        btnDesagrupar.Enabled = False

        lstMesas.Focus()

    End Sub

    ''' <summary>
    ''' With several rows selected at once, only the buttons are updated. With exactly one, that
    ''' row's mark is toggled and its colour swapped, then the selection is cleared under the guard,
    ''' so the handler's own re-entry neither undoes the toggle nor disables the buttons. An empty
    ''' selection disables them all.
    ''' </summary>
    Private Sub lstMesas_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lstMesas.SelectedIndexChanged
        If BloqueaSeleccion = True Then Exit Sub

        If lstMesas.SelectedItems.Count > 1 Then
            btnQuitar.Enabled = True
            btnAgrupar.Enabled = True
            btnDesagrupar.Enabled = True
            btnModificar.Enabled = False
        ElseIf lstMesas.SelectedItems.Count = 1 Then

            btnQuitar.Enabled = True
            btnAgrupar.Enabled = True
            btnDesagrupar.Enabled = True
            btnModificar.Enabled = True

            If lstMesas.SelectedItems(0).Tag = "Si" Then
                lstMesas.SelectedItems(0).Tag = "No"
                lstMesas.SelectedItems(0).BackColor = Color.FromKnownColor(KnownColor.Window)
            Else
                lstMesas.SelectedItems(0).Tag = "Si"
                lstMesas.SelectedItems(0).BackColor = Color.FromKnownColor(KnownColor.Highlight)
            End If


            BloqueaSeleccion = True

            lstMesas.SelectedItems.Clear()

            BloqueaSeleccion = False

        Else
            btnQuitar.Enabled = False
            btnAgrupar.Enabled = False
            btnDesagrupar.Enabled = False
            btnModificar.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Proposes the next free numeric code and fills the price combo in stored-index order. If the
    ''' dialog is accepted, it inserts the row and appends it to the list with the chosen label.
    ''' </summary>
    Private Sub btnAñadir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAñadir.Click
        Dim ds As New DataSet()
        Dim dlgAñadir As New dlgAñadirMesa
        dlgAñadir.Owner = Me

        'Selecciona la posicion que debe ocupar el item nuevo
        'De esta forma quedara todos los items ordenados por su código
        ConsultaSQL("SELECT ISNULL(MAX(CAST(CodMesa AS INT)), 0) + 1 FROM Mesas where left (codmesa,1)<>'G' and isnumeric(codmesa)=1", ds)
        Dim row As DataRow
        ' The query adds one to the highest purely numeric code not starting with G, or yields 1
        ' if there is none. For example, a highest code of 7 gives 8, shown as 008 in the code
        ' box.
        If ds.Tables(0).Rows.Count > 0 Then
            For Each row In ds.Tables(0).Rows
                dlgAñadir.txtCodigo.Text = Format(ExtraeCampo(row.Item(0), 1, "dd/MM/yy"), "000")
            Next
        Else
            dlgAñadir.txtCodigo.Text = "001"
        End If


        ' The integer conversion drops the leading zeros, so code 008 gives the name MESA Nº 8.
        dlgAñadir.txtNombre.Text = "MESA Nº " & CInt(TextoNumerico(dlgAñadir.txtCodigo.Text, "1", -1))

        dlgAñadir.cmbPrecio.Items.Add(NomPrecios.PVP)
        dlgAñadir.cmbPrecio.Items.Add(NomPrecios.PVP1)
        dlgAñadir.cmbPrecio.Items.Add(NomPrecios.PVP2)
        dlgAñadir.cmbPrecio.Items.Add(NomPrecios.PVP3)

        dlgAñadir.cmbPrecio.SelectedIndex = 0

        dlgAñadir.ShowDialog()

        If dlgAñadir.Aceptar Then
            Dim PVP As Integer

            ' The combo index is the stored price level, because the items were added as PVP,
            ' PVP1, PVP2, PVP3.
            PVP = dlgAñadir.cmbPrecio.SelectedIndex

            EjecutaSQL("INSERT INTO Mesas (CodMesa,Nombre,CodAgrupacion,NomAgrupacion,PVP) VALUES ('" & SqlTexto(dlgAñadir.txtCodigo.Text) & "','" & SqlTexto(dlgAñadir.txtNombre.Text) & "','','','" & PVP & "')", True)

            ' The new row gets no Tag, so it counts as unmarked until it is clicked. It is
            ' appended at the end of the list rather than placed in name order.
            With lstMesas.Items.Add(dlgAñadir.txtCodigo.Text)
                .SubItems.Add(dlgAñadir.txtNombre.Text)
                .SubItems.Add("")
                .SubItems.Add("")
                .SubItems.Add(dlgAñadir.cmbPrecio.Text)
            End With
        End If

    End Sub

    ''' <summary>
    ''' Deletes every marked table from the database and from the list after confirmation.
    ''' </summary>
    Private Sub btnQuitar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQuitar.Click

        SeleccionaItems()

        BloqueaSeleccion = True

        If lstMesas.SelectedItems.Count > 0 Then
            If MsgBox("¿SEGURO QUE DESEA QUITAR LAS MESAS SELECCIONADAS?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.Yes Then
                If lstMesas.SelectedItems.Count > 0 Then
                    With lstMesas.Items
                        ' Always takes the first selected row: removing it shrinks SelectedItems,
                        ' so the loop ends once all marked rows are gone. The guard set above
                        ' keeps these removals from reaching the selection handler.
                        While Not lstMesas.SelectedItems.Count = 0
                            EjecutaSQL("DELETE FROM Mesas WHERE CodMesa='" & SqlTexto(lstMesas.SelectedItems(0).Text) & "'", True)
                            .Remove(lstMesas.SelectedItems(0))
                        End While
                    End With
                End If
            End If
        Else
            MsgBox("DEBE SELECCIONAR COMO MINIMO UNA MESA PARA PODER QUITARLA", MsgBoxStyle.Information)
        End If

        BloqueaSeleccion = False


    End Sub

    ''' <summary>
    ''' Groups two or more marked tables under a new group code. Every marked table must be
    ''' ungrouped and have no ticket in CabTicketActual or CabTicketAparc. The first failure shows a
    ''' message and returns before anything is written.
    ''' </summary>
    Private Sub btnAgrupar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgrupar.Click
        Dim ds As New DataSet()
        Dim dlgCrearGrupo As New dlgCrearGrupo
        dlgCrearGrupo.Owner = Me

        SeleccionaItems()

        Dim i As Integer
        Dim row As DataRow

        'Comprobación 01/11/2012
        'Solo se puede agrupar mesas que estén libres.
        If lstMesas.SelectedItems.Count < 2 Then
            MsgBox("DEBE SELECCIONAR COMO MINIMO DOS MESAS PARA FORMAR UNA AGRUPACION", MsgBoxStyle.Information)
            Exit Sub
        Else
            With lstMesas
                For i = 0 To .SelectedItems.Count - 1
                    If .SelectedItems.Item(i).SubItems(2).Text <> "" Then
                        MsgBox("LA MESA '" & .SelectedItems.Item(i).Text & " - " & .SelectedItems.Item(i).SubItems(2).Text & "' YA PERTENECE A UNA AGRUPACION." & vbCrLf & "NO SE PUEDE REALIZAR LA AGRUPACION", MsgBoxStyle.Information)
                        Exit Sub
                    Else
                        'Una vez validada la mesa que no pertenezca ya a una agrupación comprobamos
                        'que no tenga tickets pendientes.
                        ConsultaSQL("SELECT NTicket FROM CabTicketActual WHERE CodMesa='" & SqlTexto(.SelectedItems.Item(i).Text) & "' UNION SELECT NTicket FROM CabTicketAparc WHERE CodMesa='" & SqlTexto(.SelectedItems.Item(i).Text) & "'", ds)
                        If ds.Tables(0).Rows.Count > 0 Then
                            MsgBox("LA MESA '" & .SelectedItems.Item(i).Text & " - " & .SelectedItems.Item(i).SubItems(2).Text & "' TIENE TIQUETS PENDIENTES DE COBRO." & vbCrLf & "CANCELE LOS TICKETS ACTUALES Y APARCADOS DE ESTA MESA PARA PODER AGRUPARLA" & vbCrLf & "NO SE PUEDE REALIZAR LA AGRUPACION", MsgBoxStyle.Information)
                            Exit Sub
                        End If
                    End If
                Next
            End With
        End If

        ' The next group number is the highest value of the last two characters of any
        ' CodAgrupacion, plus one. For example, existing codes ending in 03 give 04 and the name
        ' GRUPO Nº 4.
        ConsultaSQL("SELECT ISNULL(MAX(CAST(RIGHT(CodAgrupacion,2) AS INT)), 0) + 1 FROM Mesas", ds)
        If ds.Tables(0).Rows.Count > 0 Then
            For Each row In ds.Tables(0).Rows
                dlgCrearGrupo.txtCodigo.Text = Format(ExtraeCampo(row.Item(0), 1, "dd/MM/yy"), "00")
            Next
        Else
            dlgCrearGrupo.txtCodigo.Text = "01"
        End If

        dlgCrearGrupo.txtNombre.Text = "GRUPO Nº " & CInt(TextoNumerico(dlgCrearGrupo.txtCodigo.Text, "1", -1))

        dlgCrearGrupo.cmbPrecio.Items.Add(NomPrecios.PVP)
        dlgCrearGrupo.cmbPrecio.Items.Add(NomPrecios.PVP1)
        dlgCrearGrupo.cmbPrecio.Items.Add(NomPrecios.PVP2)
        dlgCrearGrupo.cmbPrecio.Items.Add(NomPrecios.PVP3)

        ' Preselects the level shown for the first marked table. FindStringExact returns the first
        ' label that matches, or -1, which leaves no level selected, if none does.
        dlgCrearGrupo.cmbPrecio.SelectedIndex = dlgCrearGrupo.cmbPrecio.FindStringExact(lstMesas.SelectedItems(0).SubItems(4).Text)

        dlgCrearGrupo.ShowDialog()

        ' Each member gets the full code (prefix plus number), the group name and the chosen
        ' level, both in the database and in the list. A row for the group itself is then inserted
        ' into Mesas with the group code as CodMesa, type GrupoMesas and a default position and
        ' size. This is the row btnDesagrupar deletes, and its code is the one btnDesagrupar uses
        ' to look up tickets.
        If dlgCrearGrupo.Aceptar Then
            For i = 0 To lstMesas.SelectedItems.Count - 1
                EjecutaSQL("UPDATE Mesas SET CodAgrupacion='" & SqlTexto(dlgCrearGrupo.lblPrefijo.Text & dlgCrearGrupo.txtCodigo.Text) & "', NomAgrupacion='" & SqlTexto(dlgCrearGrupo.txtNombre.Text) & "',PVP='" & dlgCrearGrupo.cmbPrecio.SelectedIndex & "' WHERE CodMesa='" & SqlTexto(lstMesas.SelectedItems(i).Text) & "'", True)

                lstMesas.SelectedItems(i).SubItems(2).Text = dlgCrearGrupo.lblPrefijo.Text & dlgCrearGrupo.txtCodigo.Text
                lstMesas.SelectedItems(i).SubItems(3).Text = dlgCrearGrupo.txtNombre.Text
                lstMesas.SelectedItems(i).SubItems(4).Text = dlgCrearGrupo.cmbPrecio.Text
            Next

            'Creamos el GRUPO DE MESA
            EjecutaSQL("Insert into mesas (codMesa,nombre,codAgrupacion,nomAgrupacion,codCamarero,nomCamarero,Predeterminada,PVP,Rotada,X,Y,Ancho,Alto,Tipo,Ocupada) values  ('" & SqlTexto(dlgCrearGrupo.lblPrefijo.Text & dlgCrearGrupo.txtCodigo.Text) & "',  '" & SqlTexto(dlgCrearGrupo.txtNombre.Text) & "', '','','','',0,'" & dlgCrearGrupo.cmbPrecio.SelectedIndex & "',0,'10','10','100','100','GrupoMesas',0)", True)


        End If

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Ungroups the marked tables. For each marked row, j counts the unmarked rows that share its
    ''' group code. A grouped table is always checked for tickets stored under its group code, and
    ''' an ungrouped one is checked only when j is at most 1; any ticket aborts the whole action
    ''' before changes are made. When a group still has unmarked members, they are selected too, so
    ''' the whole group is dissolved rather than only its marked members.
    ''' </summary>
    Private Sub btnDesagrupar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDesagrupar.Click
        Dim i As Integer
        Dim z As Integer
        Dim j As Integer
        Dim ds As New DataSet()

        SeleccionaItems()

        'Para comprobar que podemos desagrupar las mesas hay una serie de validaciones que tenemos que realizar con los tickets alojados en CabTicketActual y CabTicketAparc
        If lstMesas.SelectedItems.Count > 0 Then

            'Primero recorremos todas las mesas seleccionads
            For i = 0 To lstMesas.SelectedItems.Count - 1
                j = 0
                'Para cada mesa seleccionada bucamos una agrupamiento exacto de Mesas
                For z = 0 To lstMesas.Items.Count - 1
                    If lstMesas.SelectedItems.Item(i).SubItems(2).Text = lstMesas.Items.Item(z).SubItems(2).Text And lstMesas.Items.Item(z).Selected = False Then
                        j = j + 1
                    End If
                Next

                'Si la mesa pertenece a una agrupación o no hay agrupamiento (MESA INDIVIDUAL) buscamos TIQUETS para esa MESA. En caso de encontrarlos NO DEJAMOS REALIZAR LA ACCION.
                If j <= 1 OrElse lstMesas.SelectedItems.Item(i).SubItems(2).Text <> "" Then
                    ConsultaSQL("SELECT NTicket FROM CabTicketActual WHERE CodMesa='" & SqlTexto(lstMesas.SelectedItems.Item(i).SubItems(2).Text) & "' UNION SELECT NTicket FROM CabTicketAparc WHERE CodMesa='" & SqlTexto(lstMesas.SelectedItems.Item(i).SubItems(2).Text) & "'", ds)
                    If ds.Tables(0).Rows.Count > 0 Then
                        MsgBox("LA AGRUPACION '" & lstMesas.SelectedItems.Item(i).SubItems(2).Text & " - " & lstMesas.SelectedItems.Item(i).SubItems(3).Text & "' TIENE TIQUETS PENDIENTES DE COBRO." & vbCrLf & "CANCELE LOS TICKETS ACTUALES Y APARCADOS DE ESTA AGRUPACION PARA PODER DESAGRUPAR LAS MESAS" & vbCrLf & "NO SE PUEDE REALIZAR LA DESAGRUPACION", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                End If

                'Si hay agrupamiento forzamos a que se seleccionan todas las mesas de la agrupación
                If j = 1 OrElse (j > 1 AndAlso lstMesas.SelectedItems.Item(i).SubItems(2).Text <> "") Then
                    BloqueaSeleccion = True
                    For z = 0 To lstMesas.Items.Count - 1
                        If lstMesas.SelectedItems.Item(i).SubItems(2).Text = lstMesas.Items.Item(z).SubItems(2).Text And lstMesas.Items.Item(z).Selected = False Then
                            lstMesas.Items.Item(z).Selected = True
                        End If
                    Next
                    BloqueaSeleccion = False
                End If
            Next

            ' For each selected row, deletes the group's own row from Mesas and clears the
            ' member's group fields in the database and the list. The price level and its column
            ' are left unchanged.
            For i = 0 To lstMesas.SelectedItems.Count - 1
                'Borramos la mesa GRUPO
                EjecutaSQL("Delete from mesas where codMesa='" & SqlTexto(lstMesas.SelectedItems(i).SubItems(2).Text) & "'", True)

                'Dejamos liberada la mesa
                EjecutaSQL("UPDATE Mesas SET CodAgrupacion='', NomAgrupacion='' WHERE CodMesa='" & SqlTexto(lstMesas.SelectedItems(i).Text) & "'", True)

                'Actualizamos las mesas seleccionadas (Lista de mesas)
                lstMesas.SelectedItems(i).SubItems(2).Text = ""
                lstMesas.SelectedItems(i).SubItems(3).Text = ""

            Next

        Else
            MsgBox("NO HAY SELECCIONADA NINGUNA MESA PARA SER DESAGRUPADA", MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>
    ''' Turns the marks into the real selection: rows tagged "Si" become selected and all others
    ''' unselected. This runs under the guard so the handler does not toggle the marks back. Clicks
    ''' always clear the selection, so the action handlers depend on this call to see the marked
    ''' rows.
    ''' </summary>
    Private Sub SeleccionaItems()
        Dim i As Integer

        BloqueaSeleccion = True

        For i = 0 To lstMesas.Items.Count - 1
            If lstMesas.Items(i).Tag = "Si" Then
                lstMesas.Items(i).Selected = True
            Else
                lstMesas.Items(i).Selected = False
            End If
        Next

        BloqueaSeleccion = False

    End Sub

    ''' <summary>
    ''' Clears every mark and highlight; the ListView selection itself is not touched.
    ''' </summary>
    Private Sub btnDesmarcar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDesmarcar.Click
        Dim i As Integer

        For i = 0 To lstMesas.Items.Count - 1
            lstMesas.Items(i).BackColor = Color.FromKnownColor(KnownColor.Window)
            lstMesas.Items(i).tag = "No"
        Next

    End Sub

    ''' <summary>
    ''' After the price label dialog closes, GeneraTabla reloads the labels and the list, which also
    ''' drops all current marks.
    ''' </summary>
    Private Sub btnPrecios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrecios.Click
        Dim dlgPrecios As New dlgNomPVP
        dlgPrecios.Owner = Me
        dlgPrecios.ShowDialog()

        GeneraTabla()
    End Sub

    ''' <summary>
    ''' Edits the name and price level of exactly one marked table that is not in a group; any other
    ''' case returns without a message. The code box is read-only because the code is the key of the
    ''' UPDATE.
    ''' </summary>
    Private Sub btnModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnModificar.Click

        SeleccionaItems()

        If lstMesas.SelectedItems.Count <> 1 Then
            Exit Sub
        End If

        If lstMesas.SelectedItems(0).SubItems(2).Text <> "" Then
            Exit Sub
        End If

        Dim ds As New DataSet()
        Dim dlgAñadir As New dlgAñadirMesa
        dlgAñadir.Owner = Me

        dlgAñadir.txtCodigo.Text = lstMesas.SelectedItems(0).Text
        dlgAñadir.txtNombre.Text = lstMesas.SelectedItems(0).SubItems(1).Text
        dlgAñadir.txtCodigo.ReadOnly = True

        dlgAñadir.cmbPrecio.Items.Add(NomPrecios.PVP)
        dlgAñadir.cmbPrecio.Items.Add(NomPrecios.PVP1)
        dlgAñadir.cmbPrecio.Items.Add(NomPrecios.PVP2)
        dlgAñadir.cmbPrecio.Items.Add(NomPrecios.PVP3)

        dlgAñadir.cmbPrecio.SelectedIndex = dlgAñadir.cmbPrecio.FindStringExact(lstMesas.SelectedItems(0).SubItems(4).Text)

        dlgAñadir.ShowDialog()

        If dlgAñadir.Aceptar Then
            Dim PVP As Integer

            ' The same mapping from combo index to stored level is used as when adding a table.
            PVP = dlgAñadir.cmbPrecio.SelectedIndex

            EjecutaSQL("UPDATE Mesas SET Nombre='" & SqlTexto(dlgAñadir.txtNombre.Text) & "',PVP='" & PVP & "' WHERE CodMesa='" & SqlTexto(dlgAñadir.txtCodigo.Text) & "'", True)

            With lstMesas.SelectedItems(0)
                .SubItems(1).Text = dlgAñadir.txtNombre.Text
                .SubItems(4).Text = dlgAñadir.cmbPrecio.Text
            End With
        End If
    End Sub
End Class
