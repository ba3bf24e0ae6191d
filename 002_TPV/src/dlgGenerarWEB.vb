' Edits the settings for the online shop and exports catalogue data to it. On load, the form
' restores the saved text and options from the current user's WEB registry subkey. It then fills
' the lists of shipping costs, payment methods, home-page articles, the starred article, and the
' families and brands that may be exported. The shipping, payment and article lists are edited
' through child dialogs and direct updates to the main database, and each list is reloaded after a
' change. Accepting saves the settings back to the registry and copies the contents of the
' application's WEB folder to the destination. It then empties the Access database under Datos in
' the destination and refills it from the main database. Finally it writes the stored images there
' as JPEG files.
Option Explicit On 
Imports System.Runtime
Imports System.Data.OleDb
Imports TPV.ModuloComun
Imports Microsoft.Win32
Imports System.IO

Public Class dlgGenerarWEB
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    ''' <summary>
    ''' Opens the add dialog with the next free shipping-cost code already filled in; the list is
    ''' reloaded only if the dialog reports Aceptar.
    ''' </summary>
    Private Sub btnAñadir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAñadir.Click
        Dim DLG As New dlgAñadirGastoWeb
        Dim DS As New DataSet
        ' The aggregate always yields one row; on an empty table MAX is NULL, and the
        ' code-below-one check further down turns that into code 1.
        ConsultaSQL("SELECT MAX(CAST(Codigo AS Int))+1 FROM GastosEnvioWeb", DS)
        Dim i As Integer = 0
        If DS.Tables(0).Rows.Count > 0 Then
            Dim FilaDatos As DataRow, Codigo As Integer = 0
            ' There is only one row, so the loop just reads the single computed value.
            For Each FilaDatos In DS.Tables(0).Rows
                Codigo = ExtraeCampo(FilaDatos(0), 0, "dd/MM/yy")
            Next
            ' Covers the NULL/empty-table case and any zero or negative code, so numbering starts
            ' at 1.
            If Codigo <= 0 Then Codigo = 1
            ' Pads to three digits, e.g. a highest existing code of "007" gives 7+1 = 8, shown as
            ' "008"; values from 1000 up print with four digits.
            DLG.lblCodigo.Text = Format(Codigo, "000")
            DLG.Owner = Me
            DLG.ShowDialog()
            If DLG.Aceptar Then
                GeneraTabla()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected shipping cost together with its rate bands, after confirmation by name.
    ''' </summary>
    Private Sub btnEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminar.Click
        If Tabla.SelectedItems.Count <= 0 Then Exit Sub
        Dim Resp As Object
        Resp = MsgBox("¿Desea eliminar el gasto de envío '" & Tabla.SelectedItems(0).SubItems(1).Text & "'?", MsgBoxStyle.YesNo)
        If Resp = MsgBoxResult.Yes Then
            ' The code is in the item's main text and the name in SubItems(1); single quotes are
            ' doubled so the code can sit inside a SQL literal.
            EjecutaSQL("DELETE FROM GastosEnvioWeb WHERE Codigo='" & Replace(Tabla.SelectedItems(0).Text, "'", "''") & "'", True)
            ' Rate bands reference the shipping cost through CodGasto, so they are removed in the
            ' same step to leave no orphan bands behind.
            EjecutaSQL("DELETE FROM BaremosGastosWeb WHERE CodGasto='" & Replace(Tabla.SelectedItems(0).Text, "'", "''") & "'", True)
            GeneraTabla()
        End If
    End Sub

    ''' <summary>
    ''' Reuses the add dialog in edit mode, pre-filled from the selected row; the code label is
    ''' passed as-is, not recomputed.
    ''' </summary>
    Private Sub btnModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificar.Click
        If Tabla.SelectedItems.Count <= 0 Then Exit Sub
        Dim DLG As New dlgAñadirGastoWeb
        DLG.Owner = Me
        DLG.lblCodigo.Text = Tabla.SelectedItems(0).Text
        DLG.txtNombre.Text = Tabla.SelectedItems(0).SubItems(1).Text
        DLG.Modificar = True
        DLG.ShowDialog()
        If DLG.Aceptar Then
            GeneraTabla()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the shipping-cost list from GastosEnvioWeb sorted by name, with the code as item
    ''' text and the name as its first subitem.
    ''' </summary>
    Private Sub GeneraTabla()
        Dim DS As New DataSet
        ConsultaSQL("SELECT Codigo,Nombre FROM GastosEnvioWeb ORDER BY Nombre", DS)
        Dim i As Integer = 0
        Tabla.Items.Clear()

        If DS.Tables(0).Rows.Count > 0 Then
            Dim FilaDatos As DataRow
            For Each FilaDatos In DS.Tables(0).Rows
                ' The counter i tracks the index of the item just added so its name subitem can be
                ' attached to it.
                Tabla.Items.Add(ExtraeCampo(FilaDatos(0), "", "dd/MM/yy"))
                Tabla.Items(i).SubItems.Add(ExtraeCampo(FilaDatos(1), "", "dd/MM/yy"))
                i = i + 1
            Next
        End If
        ' Clearing the list drops any selection, so the edit and delete buttons are disabled until
        ' SelectedIndexChanged enables them again.
        btnModificar.Enabled = False
        btnEliminar.Enabled = False
        SetFocus2(Tabla)
    End Sub

    ''' <summary>
    ''' Loads the families that may go to the web, where a NULL PasarAWeb counts as allowed, and
    ''' checks every one by default.
    ''' </summary>
    Private Sub GeneraTablaFam()
        Dim DS As New DataSet
        ConsultaSQL("SELECT Codigo, Familia FROM Familias WHERE isnull(PasarAWeb,1)=1", DS)
        ListaDataSinNum(DS, lstFamilias, 0, False)
        Dim Item As ListViewItem
        For Each Item In lstFamilias.Items
            Item.Checked = True
        Next
    End Sub

    ''' <summary>
    ''' Same as the family list but for brands; all are checked on load, so by default the export
    ''' includes every allowed brand.
    ''' </summary>
    Private Sub GeneraTablaMarc()
        Dim DS As New DataSet
        ConsultaSQL("SELECT Codigo, Marca FROM Marcas WHERE isnull(PasarAWeb,1)=1", DS)
        ListaDataSinNum(DS, lstMarcas, 0, False)
        Dim Item As ListViewItem
        For Each Item In lstMarcas.Items
            Item.Checked = True
        Next
    End Sub

    ''' <summary>
    ''' Edit and delete act on SelectedItems(0), so they are only enabled when exactly one row is
    ''' selected.
    ''' </summary>
    Private Sub Tabla_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.SelectedIndexChanged
        If Tabla.SelectedItems.Count = 1 Then
            btnModificar.Enabled = True
            btnEliminar.Enabled = True
        Else
            btnModificar.Enabled = False
            btnEliminar.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Restores the last saved export settings, creating the registry subkey on first use so that
    ''' btnAceptar can later open it for writing.
    ''' </summary>
    Private Sub dlgGenerarWEB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CambiarEstilo(Me)
        Dim Reg As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\WEB", True)
        If Reg Is Nothing Then Reg = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\WEB")

        If Not Reg Is Nothing Then
            ' Each GetValue supplies a default for a missing value. Out of the box, families are
            ' shown rather than brands, and prices include VAT.
            txtTitulo.Text = Reg.GetValue("Titulo", "")
            txtRutaWeb.Text = Reg.GetValue("RutaWeb", "")
            txtEmail.Text = Reg.GetValue("EMail", "")
            opFamilias.Checked = Reg.GetValue("VerFamilias", True)
            opMarcas.Checked = Reg.GetValue("VerMarcas", False)
            txtCondiciones.Text = Reg.GetValue("Condiciones", "")
            txtContacto.Text = Reg.GetValue("Contacto", "")
            opIvaInc.Checked = Reg.GetValue("VerIvaInc", True)
            opSinIva.Checked = Reg.GetValue("VerSinIva", False)
            txtPVP.Text = Reg.GetValue("PVP", "")
            txtPVP1.Text = Reg.GetValue("PVP1", "")
            txtPVP2.Text = Reg.GetValue("PVP2", "")
            txtPVP3.Text = Reg.GetValue("PVP3", "")
        End If
        Reg.Close()

        ' Fills every list on the form: shipping costs, payment methods, starred article,
        ' home-page articles, then the family and brand check lists.
        GeneraTabla()
        GeneraTabla2()
        GeneraEstrella()
        GeneraTabla3()
        GeneraTablaFam()
        GeneraTablaMarc()
    End Sub

    Private Sub btnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Validates the form, saves settings, copies the site template, rebuilds the destination
    ''' database and writes image files, showing progress throughout.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If EnBlanco(txtTitulo, "el titulo de la WEB") Then Exit Sub
        If EnBlanco(txtRutaWeb, "la carpeta de destino") Then Exit Sub
        If EnBlanco(txtEmail, "el E-Mail para recibir pedidos") Then Exit Sub
        ' The article query below builds an OR list from the checked families and brands, so at
        ' least one must be checked or that list would be empty.
        If lstFamilias.CheckedItems.Count <= 0 And lstMarcas.CheckedItems.Count <= 0 Then
            MsgBox("Debe seleccionar una familia o marca como mínimo para poder generar la web", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Shows the progress panel and disables Accept and Close so the export cannot be started
        ' twice or the form closed during the DoEvents calls.
        Barra.Value = 0
        PanelProgreso.Visible = True
        lblProgreso.Text = ""
        btnAceptar.Enabled = False
        btnCerrar.Enabled = False

        ' Opens the key that the Load handler created. Settings are saved before the folder
        ' checks, so they persist even if the export later stops.
        Dim Reg As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\WEB", True)
        Reg.SetValue("Titulo", txtTitulo.Text)
        Reg.SetValue("RutaWeb", txtRutaWeb.Text)
        Reg.SetValue("EMail", txtEmail.Text)
        Reg.SetValue("VerFamilias", opFamilias.Checked)
        Reg.SetValue("VerMarcas", opMarcas.Checked)
        Reg.SetValue("Condiciones", txtCondiciones.Text)
        Reg.SetValue("Contacto", txtContacto.Text)
        Reg.SetValue("VerIvaInc", opIvaInc.Checked)
        Reg.SetValue("VerSinIva", opSinIva.Checked)
        Reg.SetValue("PVP", txtPVP.Text)
        Reg.SetValue("PVP1", txtPVP1.Text)
        Reg.SetValue("PVP2", txtPVP2.Text)
        Reg.SetValue("PVP3", txtPVP3.Text)
        ' If the user declines to create the folder, only the UI is reset; the Exists check below
        ' then fails and nothing more is done.
        If Not IO.Directory.Exists(txtRutaWeb.Text) Then
            If MsgBox("No existe la carpeta especificada." & vbCrLf & "¿Desea crearla?", MsgBoxStyle.Information Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Dim Err As Exception
                Try
                    IO.Directory.CreateDirectory(txtRutaWeb.Text)
                Catch Err
                    MsgBox("No se ha podido crear la carpeta. Compruebe que la ruta especificada sea válida", MsgBoxStyle.Critical)
                    Barra.Value = 0
                    PanelProgreso.Visible = False
                    lblProgreso.Text = ""
                    btnAceptar.Enabled = True
                    btnCerrar.Enabled = True
                    Exit Sub
                End Try

            Else
                PanelProgreso.Visible = False
                lblProgreso.Text = ""
                btnAceptar.Enabled = True
                btnCerrar.Enabled = True
            End If
        End If

        ' Everything from here on runs only when the destination folder exists, either from the
        ' start or after being created above.
        If IO.Directory.Exists(txtRutaWeb.Text) Then
            Dim RutaFic As String, DirText() As String, Fichero As String
            lblProgreso.Text = "Copiando archivos en la carpeta de destino..."
            Application.DoEvents()
            ' Copies every top-level file in the WEB folder under the program's start-up path into
            ' the destination.
            Dim TextFiles() As String = IO.Directory.GetFiles(Application.StartupPath & "\WEB")
            For Each RutaFic In TextFiles
                Try
                    ' Takes the last path segment as the file name, e.g. "...\WEB\index.htm" gives
                    ' "index.htm". A trailing separator leaves an empty last segment, so the one
                    ' before it is used.
                    DirText = RutaFic.Split("\"c, "/"c)
                    Fichero = DirText(DirText.GetUpperBound(0))
                    If Fichero = "" Then
                        Fichero = DirText(DirText.GetUpperBound(0) - 1)
                    End If
                Catch
                    MsgBox("Hubo un error copiando los datos a la carpeta de destino, revise la ruta de la carpeta de destino")
                    Barra.Value = 0
                    PanelProgreso.Visible = False
                    lblProgreso.Text = ""
                    btnAceptar.Enabled = True
                    btnCerrar.Enabled = True
                    Exit Sub
                End Try
                ' File.Copy without the overwrite flag throws when the target exists, so an
                ' existing copy is deleted first.
                If IO.File.Exists(txtRutaWeb.Text & "\" & Fichero) Then
                    IO.File.Delete(txtRutaWeb.Text & "\" & Fichero)
                End If
                IO.File.Copy(Application.StartupPath & "\WEB\" & Fichero, txtRutaWeb.Text & "\" & Fichero)
            Next

            Dim DirCarp() As String
            ' Each subfolder of WEB is recreated under the destination and its contents are copied
            ' by CopiarCarpeta; a False result aborts the whole export.
            TextFiles = IO.Directory.GetDirectories(Application.StartupPath & "\WEB")
            For Each RutaFic In TextFiles
                Try
                    DirCarp = RutaFic.Split("\"c, "/"c)
                    Fichero = DirCarp(DirCarp.GetUpperBound(0))
                    If Fichero = "" Then
                        Fichero = DirCarp(DirCarp.GetUpperBound(0) - 1)
                    End If
                Catch
                    MsgBox("Hubo un error copiando los datos a la carpeta de destino, revise la ruta de la carpeta de destino")
                    Barra.Value = 0
                    PanelProgreso.Visible = False
                    lblProgreso.Text = ""
                    btnAceptar.Enabled = True
                    btnCerrar.Enabled = True
                    Exit Sub
                End Try
                If Not IO.Directory.Exists(txtRutaWeb.Text & "\" & Fichero) Then
                    IO.Directory.CreateDirectory(txtRutaWeb.Text & "\" & Fichero)
                End If
                If Not CopiarCarpeta(Application.StartupPath & "\WEB\" & Fichero, txtRutaWeb.Text & "\" & Fichero) Then
                    Barra.Value = 0
                    PanelProgreso.Visible = False
                    lblProgreso.Text = ""
                    btnAceptar.Enabled = True
                    btnCerrar.Enabled = True
                    Exit Sub
                End If
            Next


            Dim cn As New OleDbConnection
            ' Opens the Access database at Datos\Datos.mdb under the destination folder through
            ' the Jet OLE DB provider.
            cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data source=" & txtRutaWeb.Text & "\Datos\Datos.mdb"

            Dim DSArti As New DataSet, SQL As String
            Dim DSGastos As New DataSet
            Dim DSBGastos As New DataSet
            Dim DSFPago As New DataSet
            Dim DSFamilias As New DataSet
            Dim DSMarca As New DataSet
            Dim DSImagenesArt As New DataSet, DSImagenesFam As New DataSet, DSImagenesMarca As New DataSet
            ' All source data is read into DataSets before the destination connection is opened;
            ' any exception from here on goes to the Catch below.
            Try
                lblProgreso.Text = "Leyendo datos a introducir en la web..."
                Application.DoEvents()
                ' Exports only articles allowed for the web (a NULL PasarAWeb counts as allowed)
                ' and belonging to a checked family or brand. NULL web fields are read as 0.
                SQL = "SELECT CodArticulo,Nombre,Descripcion,CodigoFam,CodigoMarca,CodigoBarras,RefFab,Detalle,Precio,PVP,PVP1,PVP2,PVP3," & _
                "isnull(PrecioWeb,0) as PrecioWeb,IsNull(AlInicioWeb,0) as AlInicioWeb,IsNull(EstrellaWeb,0) as EstrellaWeb FROM " & _
                "Articulos WHERE ISNULL(PasarAWeb,1)=1 AND ("
                Dim Item As ListViewItem
                For Each Item In lstFamilias.CheckedItems
                    SQL = SQL & "CodigoFam='" & Replace(Item.Text, "'", "''") & "' OR "
                Next
                For Each Item In lstMarcas.CheckedItems
                    SQL = SQL & "CodigoMarca='" & Replace(Item.Text, "'", "''") & "' OR "
                Next
                ' Strips the trailing " OR " (4 characters). For example, with family 01 and brand
                ' M1 checked, "(CodigoFam='01' OR CodigoMarca='M1' OR " becomes "(CodigoFam='01'
                ' OR CodigoMarca='M1')".
                SQL = Mid(SQL, 1, Len(SQL) - 4) & ")"
                ConsultaSQL(SQL, DSArti)
                ConsultaSQL("SELECT Codigo,Nombre FROM GastosEnvioWeb", DSGastos)
                ConsultaSQL("SELECT Codigo,CodGasto,Desde,Hasta,Precio FROM BaremosGastosWeb", DSBGastos)
                ConsultaSQL("SELECT Codigo,Nombre FROM FormasPagoWeb", DSFPago)

                ' Images are read for every row in the image tables, not only for the articles,
                ' families and brands selected above.
                ConsultaSQL("SELECT CodArticulo,Imagen FROM ImagenesArt", DSImagenesArt)
                ConsultaSQL("SELECT CodFamilia,Imagen FROM ImagenesFam", DSImagenesFam)
                ConsultaSQL("SELECT CodMarca,Imagen FROM ImagenesMarca", DSImagenesMarca)

                ' The command starts with the article query as its text, but every use below sets
                ' CommandText first, so only the later statements run against Datos.mdb.
                Dim cm As New OleDbCommand(SQL, cn)
                cn.Open()

                ' Every destination table is emptied before it is refilled, so each export fully
                ' replaces the previous data. The bar has 9 steps for 7 deletes and jumps from 6
                ' to 9 after the last one.
                Barra.Maximum = 9
                Barra.Value = 0
                Application.DoEvents()
                SQL = "DELETE FROM Articulos"
                cm.CommandText = SQL
                cm.ExecuteNonQuery()
                Barra.Value = 1
                Application.DoEvents()
                SQL = "DELETE FROM BaremosGastos"
                cm.CommandText = SQL
                cm.ExecuteNonQuery()
                Barra.Value = 2
                Application.DoEvents()
                SQL = "DELETE FROM Configuracion"
                cm.CommandText = SQL
                cm.ExecuteNonQuery()
                Barra.Value = 3
                Application.DoEvents()
                SQL = "DELETE FROM Familias"
                cm.CommandText = SQL
                cm.ExecuteNonQuery()
                Barra.Value = 4
                Application.DoEvents()
                SQL = "DELETE FROM GastosEnvio"
                cm.CommandText = SQL
                cm.ExecuteNonQuery()
                Barra.Value = 5
                Application.DoEvents()
                SQL = "DELETE FROM FormasPago"
                cm.CommandText = SQL
                cm.ExecuteNonQuery()
                Barra.Value = 6
                Application.DoEvents()
                SQL = "DELETE FROM Marcas"
                cm.CommandText = SQL
                cm.ExecuteNonQuery()
                Barra.Value = 9
                Application.DoEvents()
                Dim FilaDatos As DataRow, Lect As Long = 0
                Barra.Maximum = DSArti.Tables(0).Rows.Count
                Barra.Value = Lect
                lblProgreso.Text = "Generando tabla de articulos..."
                Application.DoEvents()
                ' Some columns change names on the way: CodigoBarras goes to CodPropio, Detalle to
                ' Observaciones and PrecioWeb to PrecioActual. The two web flags become "1" or
                ' "0".
                For Each FilaDatos In DSArti.Tables(0).Rows
                    SQL = "INSERT INTO Articulos (CodArticulo,Nombre,Descripcion,CodigoFam,CodigoMarca,CodPropio,RefFab,Observaciones," & _
                    "Precio,PVP,PVP1,PVP2,PVP3,PrecioActual,AlInicio,Estrella) VALUES ('" & _
                    Replace(ExtraeCampo(FilaDatos("CodArticulo"), "", "dd/MM/yy"), "'", "''") & "','" & _
                    Replace(ExtraeCampo(FilaDatos("Nombre"), "", "dd/MM/yy"), "'", "''") & "','" & _
                    Replace(ExtraeCampo(FilaDatos("Descripcion"), "", "dd/MM/yy"), "'", "''") & "','" & _
                    Replace(ExtraeCampo(FilaDatos("CodigoFam"), "", "dd/MM/yy"), "'", "''") & "','" & _
                    Replace(ExtraeCampo(FilaDatos("CodigoMarca"), "", "dd/MM/yy"), "'", "''") & "','" & _
                    Replace(ExtraeCampo(FilaDatos("CodigoBarras"), "", "dd/MM/yy"), "'", "''") & "','" & _
                    Replace(ExtraeCampo(FilaDatos("RefFab"), "", "dd/MM/yy"), "'", "''") & "','" & _
                    Replace(ExtraeCampo(FilaDatos("Detalle"), "", "dd/MM/yy"), "'", "''") & "','" & _
                    ExtraeCampo(FilaDatos("Precio"), "", "dd/MM/yy") & "','" & _
                    ExtraeCampo(FilaDatos("PVP"), "", "dd/MM/yy") & "','" & _
                    ExtraeCampo(FilaDatos("PVP1"), "", "dd/MM/yy") & "','" & _
                    ExtraeCampo(FilaDatos("PVP2"), "", "dd/MM/yy") & "','" & _
                    ExtraeCampo(FilaDatos("PVP3"), "", "dd/MM/yy") & "','" & _
                    ExtraeCampo(FilaDatos("PrecioWeb"), 0, "dd/MM/yy") & "','" & _
                    IIf(ExtraeCampo(FilaDatos("AlInicioWeb"), False, "dd/MM/yy"), "1", "0") & "','" & _
                    IIf(ExtraeCampo(FilaDatos("EstrellaWeb"), False, "dd/MM/yy"), "1", "0") & "')"
                    cm.CommandText = SQL
                    cm.ExecuteNonQuery()
                    Lect = Lect + 1
                    Barra.Value = Lect
                    Application.DoEvents()
                Next
                'Familias
                Lect = 0
                Barra.Maximum = lstFamilias.CheckedItems.Count
                Barra.Value = Lect
                lblProgreso.Text = "Generando tabla de Familias..."
                Application.DoEvents()
                ' Families are written from the checked list items rather than from the database,
                ' so unchecked families are left out. The code is the item text and the name is
                ' SubItems(1).
                For Each Item In lstFamilias.CheckedItems
                    SQL = "INSERT INTO Familias (Codigo,Familia) VALUES ('" & _
                    Replace(Item.Text, "'", "''") & "','" & _
                    Replace(Item.SubItems(1).Text, "'", "''") & "')"
                    cm.CommandText = SQL
                    cm.ExecuteNonQuery()

                    Lect = Lect + 1
                    Barra.Value = Lect
                    Application.DoEvents()

                Next
                'Marcas
                Lect = 0
                Barra.Maximum = lstMarcas.CheckedItems.Count
                Barra.Value = Lect
                lblProgreso.Text = "Generando tabla de Marcas..."
                Application.DoEvents()
                ' Brands are written from the checked items in the same way as families.
                For Each Item In lstMarcas.CheckedItems

                    SQL = "INSERT INTO Marcas (Codigo,Marca) VALUES ('" & _
                    Replace(Item.Text, "'", "''") & "','" & _
                    Replace(Item.SubItems(1).Text, "'", "''") & "')"
                    cm.CommandText = SQL
                    cm.ExecuteNonQuery()

                    Lect = Lect + 1
                    Barra.Value = Lect
                    Application.DoEvents()

                Next
                'Gastos
                Lect = 0
                Barra.Maximum = DSGastos.Tables(0).Rows.Count
                Barra.Value = Lect
                lblProgreso.Text = "Generando tabla de Gastos de Envio..."
                Application.DoEvents()
                For Each FilaDatos In DSGastos.Tables(0).Rows
                    SQL = "INSERT INTO GastosEnvio (Codigo,Nombre) VALUES ('" & _
                    Replace(ExtraeCampo(FilaDatos("Codigo"), "", "dd/MM/yy"), "'", "''") & "','" & _
                    Replace(ExtraeCampo(FilaDatos("Nombre"), "", "dd/MM/yy"), "'", "''") & "')"
                    cm.CommandText = SQL
                    cm.ExecuteNonQuery()
                    Lect = Lect + 1
                    Barra.Value = Lect
                    Application.DoEvents()
                Next
                'Baremos
                Lect = 0
                ' The progress label is not changed for the rate bands, so it still shows the
                ' shipping-cost message during this step.
                Barra.Maximum = DSBGastos.Tables(0).Rows.Count
                Barra.Value = Lect
                Application.DoEvents()
                For Each FilaDatos In DSBGastos.Tables(0).Rows
                    SQL = "INSERT INTO BaremosGastos (Codigo,CodGasto,Desde,Hasta,Precio) VALUES ('" & _
                    Replace(ExtraeCampo(FilaDatos("Codigo"), "", "dd/MM/yy"), "'", "''") & "','" & _
                    Replace(ExtraeCampo(FilaDatos("CodGasto"), "", "dd/MM/yy"), "'", "''") & "','" & _
                    ExtraeCampo(FilaDatos("Desde"), 0, "dd/MM/yy") & "','" & _
                    ExtraeCampo(FilaDatos("Hasta"), 0, "dd/MM/yy") & "','" & _
                    ExtraeCampo(FilaDatos("Precio"), 0, "dd/MM/yy") & "')"
                    cm.CommandText = SQL
                    cm.ExecuteNonQuery()
                    Lect = Lect + 1
                    Barra.Value = Lect
                    Application.DoEvents()
                Next

                'formas de pago
                Lect = 0
                Barra.Maximum = DSFPago.Tables(0).Rows.Count
                Barra.Value = Lect
                lblProgreso.Text = "Generando tabla de formas de pago..."
                Application.DoEvents()
                For Each FilaDatos In DSFPago.Tables(0).Rows
                    SQL = "INSERT INTO FormasPago (Codigo,Nombre) VALUES ('" & _
                    Replace(ExtraeCampo(FilaDatos("Codigo"), "", "dd/MM/yy"), "'", "''") & "','" & _
                    Replace(ExtraeCampo(FilaDatos("Nombre"), "", "dd/MM/yy"), "'", "''") & "')"
                    cm.CommandText = SQL
                    cm.ExecuteNonQuery()
                    Lect = Lect + 1
                    Barra.Value = Lect
                    Application.DoEvents()
                Next

                'Crear Tabla Configuración
                SQL = "INSERT INTO Configuracion (Titulo,FamMarc,Iva,PVP,PVP1,PVP2,PVP3,Condiciones,Contacto,Email) VALUES ('" & _
                SQLstr(txtTitulo.Text) & "','" & _
                IIf(opFamilias.Checked, "1", "0") & "','" & _
                IIf(opIvaInc.Checked, "1", "0") & "','" & _
                SQLstr(txtPVP.Text) & "','" & _
                SQLstr(txtPVP1.Text) & "','" & _
                SQLstr(txtPVP2.Text) & "','" & _
                SQLstr(txtPVP3.Text) & "','" & _
                SQLstr(txtCondiciones.Text) & "','" & _
                SQLstr(txtContacto.Text) & "','" & _
                SQLstr(txtEmail.Text) & "')"
                cm.CommandText = SQL
                cm.ExecuteNonQuery()


                'imagenes articulos
                Lect = 0
                ' Each stored image is decoded and saved as <code>.jpg. The Imagenes subfolders
                ' must already exist, because FileStream does not create folders.
                Barra.Maximum = DSImagenesArt.Tables(0).Rows.Count
                Barra.Value = Lect
                lblProgreso.Text = "Generando Carpeta de Imagenes de Articulos..."
                Application.DoEvents()
                For Each FilaDatos In DSImagenesArt.Tables(0).Rows
                    Dim ImagenBytes() As Byte = Nothing
                    ' CType requires the column to hold a byte array; any other value throws and
                    ' is handled by the Catch.
                    ImagenBytes = CType(FilaDatos("Imagen"), Byte())
                    Dim Tamaño As Integer = Nothing
                    Tamaño = ImagenBytes.GetUpperBound(0)
                    GuardarJpeg(ImagenBytes, txtRutaWeb.Text & "\Imagenes\Articulos\" & ExtraeCampo(FilaDatos("CodArticulo"), "", "dd/MM/yy") & ".jpg")
                    Lect = Lect + 1
                    Barra.Value = Lect
                    Application.DoEvents()
                Next

                'imagenes familias
                Lect = 0
                Barra.Maximum = DSImagenesFam.Tables(0).Rows.Count
                Barra.Value = Lect
                lblProgreso.Text = "Generando Carpeta de Imagenes de Familias..."
                Application.DoEvents()
                For Each FilaDatos In DSImagenesFam.Tables(0).Rows
                    Dim ImagenBytes() As Byte = Nothing
                    ImagenBytes = CType(FilaDatos("Imagen"), Byte())
                    Dim Tamaño As Integer = Nothing
                    Tamaño = ImagenBytes.GetUpperBound(0)
                    GuardarJpeg(ImagenBytes, txtRutaWeb.Text & "\Imagenes\Familias\" & ExtraeCampo(FilaDatos("CodFamilia"), "", "dd/MM/yy") & ".jpg")
                    Lect = Lect + 1
                    Barra.Value = Lect
                    Application.DoEvents()
                Next


                'imagenes marcas
                Lect = 0
                Barra.Maximum = DSImagenesMarca.Tables(0).Rows.Count
                Barra.Value = Lect
                lblProgreso.Text = "Generando Carpeta de Marcas de Articulos..."
                Application.DoEvents()
                For Each FilaDatos In DSImagenesMarca.Tables(0).Rows
                    Dim ImagenBytes() As Byte = Nothing
                    ImagenBytes = CType(FilaDatos("Imagen"), Byte())
                    Dim Tamaño As Integer = Nothing
                    Tamaño = ImagenBytes.GetUpperBound(0)
                    GuardarJpeg(ImagenBytes, txtRutaWeb.Text & "\Imagenes\Marcas\" & ExtraeCampo(FilaDatos("CodMarca"), "", "dd/MM/yy") & ".jpg")
                    Lect = Lect + 1
                    Barra.Value = Lect
                    Application.DoEvents()
                Next


            Catch err As Exception
                MsgBox("Error generando los datos a mostrar en la web:" & vbCrLf & err.Message, MsgBoxStyle.Critical)
                Barra.Value = 0
                PanelProgreso.Visible = False
                lblProgreso.Text = ""
                btnAceptar.Enabled = True
                btnCerrar.Enabled = True
                Exit Sub
            Finally
                ' Runs on success and on failure, closing the Jet connection and putting the form
                ' back into its idle state.
                cn.Close()
                Barra.Value = 0
                PanelProgreso.Visible = False
                lblProgreso.Text = ""
                btnAceptar.Enabled = True
                btnCerrar.Enabled = True
            End Try

        End If


    End Sub


    ''' <summary>
    ''' The four price-label boxes all pass the same argument, 55, to the shared formatting routine.
    ''' </summary>
    Private Sub txtPVP_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPVP.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub txtPVP1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPVP1.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub txtPVP2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPVP2.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub txtPVP3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPVP3.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    ''' <summary>Decodes a stored image and writes it as a JPEG file, replacing any earlier file of that name.</summary>
    Private Sub GuardarJpeg(ByVal ImagenBytes() As Byte, ByVal Ruta As String)
        ' Image.FromStream needs its stream to stay open for the image's lifetime, so the
        ' MemoryStream's Using block encloses the image's.
        Using ImagenStream As New MemoryStream(ImagenBytes)
            Using ImagenFoto As Image = Image.FromStream(ImagenStream)
                ' FileMode.Create truncates an existing file of the same name, and the Using
                ' blocks release the file, image and stream even if Save throws.
                Using FS As New FileStream(Ruta, IO.FileMode.Create, IO.FileAccess.Write)
                    ImagenFoto.Save(FS, Drawing.Imaging.ImageFormat.Jpeg)
                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' The box only receives SelectedPath when the dialog is accepted. After Cancel, the typed
    ''' path is kept.
    ''' </summary>
    Private Sub btnExaminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExaminar.Click
        ' The dialog only starts at the typed path when that folder exists; otherwise it opens at
        ' its own previous or default location.
        If IO.Directory.Exists(txtRutaWeb.Text) Then fdRuta.SelectedPath = txtRutaWeb.Text
        If fdRuta.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtRutaWeb.Text = fdRuta.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Like the shipping-cost list, edit and delete work on SelectedItems(0), so they are only
    ''' enabled with exactly one row selected.
    ''' </summary>
    Private Sub lstFPago_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstFPago.SelectedIndexChanged
        If lstFPago.SelectedItems.Count = 1 Then
            btnModFPago.Enabled = True
            btnElimFPago.Enabled = True
        Else
            btnModFPago.Enabled = False
            btnElimFPago.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the shipping-cost add: next code from MAX+1 over FormasPagoWeb, 1 when the table is
    ''' empty, padded to three digits.
    ''' </summary>
    Private Sub btnAñaFpago_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAñaFpago.Click
        Dim DLG As New dlgAñadirFPagoWeb
        Dim DS As New DataSet
        ConsultaSQL("SELECT MAX(CAST(Codigo AS Int))+1 FROM FormasPagoWeb", DS)
        Dim i As Integer = 0
        If DS.Tables(0).Rows.Count > 0 Then
            Dim FilaDatos As DataRow, Codigo As Integer = 0
            For Each FilaDatos In DS.Tables(0).Rows
                Codigo = ExtraeCampo(FilaDatos(0), 0, "dd/MM/yy")
            Next
            If Codigo <= 0 Then Codigo = 1
            DLG.lblCodigo.Text = Format(Codigo, "000")
            DLG.Owner = Me
            DLG.ShowDialog()
            If DLG.Aceptar Then
                GeneraTabla2()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes one payment method after confirmation by name; no other table is touched here.
    ''' </summary>
    Private Sub btnElimFPago_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnElimFPago.Click
        If lstFPago.SelectedItems.Count <= 0 Then Exit Sub
        Dim Resp As Object
        Resp = MsgBox("¿Desea eliminar la forma de pago '" & lstFPago.SelectedItems(0).SubItems(1).Text & "'?", MsgBoxStyle.YesNo)
        If Resp = MsgBoxResult.Yes Then
            EjecutaSQL("DELETE FROM FormasPagoWeb WHERE Codigo='" & Replace(lstFPago.SelectedItems(0).Text, "'", "''") & "'", True)
            GeneraTabla2()
        End If
    End Sub

    ''' <summary>
    ''' Opens the payment-method dialog in edit mode, pre-filled with the selected code and name.
    ''' </summary>
    Private Sub btnModFPago_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModFPago.Click
        If lstFPago.SelectedItems.Count <= 0 Then Exit Sub
        Dim DLG As New dlgAñadirFPagoWeb
        DLG.Owner = Me
        DLG.lblCodigo.Text = lstFPago.SelectedItems(0).Text
        DLG.txtNombre.Text = lstFPago.SelectedItems(0).SubItems(1).Text
        DLG.Modificar = True
        DLG.ShowDialog()
        If DLG.Aceptar Then
            GeneraTabla2()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the payment-method list sorted by name and disables the buttons, because clearing
    ''' the list drops the selection.
    ''' </summary>
    Private Sub GeneraTabla2()
        Dim DS As New DataSet
        ConsultaSQL("SELECT Codigo,Nombre FROM FormasPagoWeb ORDER BY Nombre", DS)
        Dim i As Integer = 0
        lstFPago.Items.Clear()
        If DS.Tables(0).Rows.Count > 0 Then
            Dim FilaDatos As DataRow
            For Each FilaDatos In DS.Tables(0).Rows
                lstFPago.Items.Add(ExtraeCampo(FilaDatos(0), "", "dd/MM/yy"))
                lstFPago.Items(i).SubItems.Add(ExtraeCampo(FilaDatos(1), "", "dd/MM/yy"))
                i = i + 1
            Next
        End If
        btnModFPago.Enabled = False
        btnElimFPago.Enabled = False
        SetFocus2(lstFPago)
    End Sub

    ''' <summary>
    ''' The search form returns its choice through the shared BuscaArticulo.CodArticulo; an empty
    ''' value means nothing was chosen.
    ''' </summary>
    Private Sub btnAñaArticulo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAñaArticulo.Click
        Dim DLG As New frmBusArt1
        DLG.Owner = Me
        DLG.Descatalogados = False
        DLG.ShowDialog()
        If BuscaArticulo.CodArticulo <> "" Then
            ' Marks the chosen article for the home page and reloads the list. Marking an article
            ' that is already listed just sets the flag to 1 again.
            EjecutaSQL("UPDATE Articulos SET AlInicioWeb=1 WHERE CodArticulo='" & Replace(BuscaArticulo.CodArticulo, "'", "''") & "'", True)
            GeneraTabla3()
        End If
        ' Resets the shared result so that a later search that is cancelled is not read as this
        ' article.
        BuscaArticulo.CodArticulo = ""
    End Sub

    ''' <summary>
    ''' Removes every selected article from the home-page list, clearing its flag in the database
    ''' one item at a time.
    ''' </summary>
    Private Sub btnElimArticulo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnElimArticulo.Click
        If lstArticulos.SelectedItems.Count <= 0 Then Exit Sub
        If MsgBox("¿Desea quitar de esta lista los articulos seleccionados?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Each Remove shrinks SelectedItems, so the loop always works on index 0 until no
            ' selection is left; the list is not reloaded from the database.
            Do While lstArticulos.SelectedItems.Count > 0
                EjecutaSQL("UPDATE Articulos SET AlInicioWeb=0 WHERE CodArticulo='" & Replace(lstArticulos.SelectedItems(0).Text, "'", "''") & "'", True)
                lstArticulos.Items.Remove(lstArticulos.SelectedItems(0))
            Loop
        End If
    End Sub

    ''' <summary>
    ''' Shows the starred article in the two labels. If no article is flagged the labels are left
    ''' unchanged; if several are, the last one by name wins.
    ''' </summary>
    Private Sub GeneraEstrella()
        Dim DS As New DataSet
        ConsultaSQL("SELECT CodArticulo,Nombre FROM Articulos WHERE isnull(EstrellaWeb,0)=1 ORDER BY Nombre", DS)
        Dim FilaDatos As DataRow
        For Each FilaDatos In DS.Tables(0).Rows
            Me.lblCodArticulo.Text = ExtraeCampo(FilaDatos("CodArticulo"), "", "dd/MM/yy")
            Me.lblCdArticulo.Text = ExtraeCampo(FilaDatos("Nombre"), "", "dd/MM/yy")
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the home-page article list from the AlInicioWeb flag, sorted by name.
    ''' </summary>
    Private Sub GeneraTabla3()
        Dim DS As New DataSet
        ConsultaSQL("SELECT CodArticulo,Nombre FROM Articulos WHERE isnull(AlInicioWeb,0)=1 ORDER BY Nombre", DS)
        Dim i As Integer = 0
        lstArticulos.Items.Clear()
        If DS.Tables(0).Rows.Count > 0 Then
            Dim FilaDatos As DataRow
            For Each FilaDatos In DS.Tables(0).Rows
                lstArticulos.Items.Add(ExtraeCampo(FilaDatos(0), "", "dd/MM/yy"))
                lstArticulos.Items(i).SubItems.Add(ExtraeCampo(FilaDatos(1), "", "dd/MM/yy"))
                i = i + 1
            Next
        End If
        btnElimArticulo.Enabled = False
        SetFocus2(lstArticulos)
    End Sub

    Private Sub dlgGenerarWEB_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' 27 is the Escape key code, so Escape acts like the Close button.
        If e.KeyCode = 27 Then
            btnCerrar.PerformClick()
        End If
    End Sub

    Private Sub lstArticulos_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstArticulos.SelectedIndexChanged
        ' Unlike the other lists, deleting here works on several rows, so one or more selected
        ' rows enable the button.
        If lstArticulos.SelectedItems.Count > 0 Then
            btnElimArticulo.Enabled = True
        Else
            btnElimArticulo.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The four select and deselect buttons only change check marks; the checked items are what
    ''' btnAceptar exports.
    ''' </summary>
    Private Sub btnSelFamilias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelFamilias.Click
        Dim Item As ListViewItem
        For Each Item In lstFamilias.Items
            Item.Checked = True
        Next
    End Sub

    Private Sub btnDeSelFamilias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeSelFamilias.Click
        Dim Item As ListViewItem
        For Each Item In lstFamilias.Items
            Item.Checked = False
        Next
    End Sub

    Private Sub btnSelMarcas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelMarcas.Click
        Dim Item As ListViewItem
        For Each Item In lstMarcas.Items
            Item.Checked = True
        Next
    End Sub

    Private Sub btnDeSelMarcas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeSelMarcas.Click
        Dim Item As ListViewItem
        For Each Item In lstMarcas.Items
            Item.Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Chooses the single starred article via the shared search result and updates both labels.
    ''' </summary>
    Private Sub btnBuscarCodigo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarCodigo.Click
        Dim BusArt As New frmBusArt1
        BusArt.Owner = Me
        BusArt.Descatalogados = False
        BusArt.ShowDialog()
        If BuscaArticulo.CodArticulo <> "" Then
            ' Clears the flag on every article before setting it on the chosen one, so at most one
            ' article is starred after this step.
            EjecutaSQL("UPDATE Articulos SET EstrellaWeb=0", True)
            EjecutaSQL("UPDATE Articulos SET EstrellaWeb=1 WHERE CodArticulo='" & Replace(BuscaArticulo.CodArticulo, "'", "''") & "'", True)
            Me.lblCodArticulo.Text = BuscaArticulo.CodArticulo
            Me.lblCdArticulo.Text = BuscaArticulo.Nombre
        End If
        ' Resets the shared search result so that it does not carry over to the next search.
        BuscaArticulo.CodArticulo = ""
    End Sub
End Class
