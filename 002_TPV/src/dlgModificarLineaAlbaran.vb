''' <summary>
''' Dialog for editing one delivery-note line: the caller fills the public fields, shows the form
''' modally, then reads Ok and the same fields back. On load, the fields are copied into the
''' controls. Changing the article code looks the article up and reloads its size and colour lists.
''' Accepting checks the input, resolves the chosen warehouse name to its code and writes every
''' value back to the fields. Cancelling or pressing Escape leaves Ok False, so callers must test Ok
''' before using the other fields.
''' </summary>
Public Class dlgModificarLineaAlbaran
    Inherits System.Windows.Forms.Form

    Public Ok As Boolean
    Public Cantidad As Integer
    Public NArticulo As String
    Public Articulo As String
    Public Talla As String
    Public Color As String
    Public Precio As Double
    Public Descuento As Double
    Public UsarTallas As Boolean
    Public GrupoTallas As String
    Public GrupoColores As String
    Public NAlmacen As String
    Public Almacen As String

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        'Cierra el formulario
        Ok = False
        ' Ok stays False, so the caller discards the fields even if the user edited the controls.
        Close()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        'Comprobamos datos
        Dim ds As New DataSet

        ' Only an empty box or the literal text "0" is rejected here; any other text passes on to
        ' the conversion below.
        If txtCantidad.Text = "" Or txtCantidad.Text = "0" Then
            MsgBox("Debe introducir una cantidad", MsgBoxStyle.Exclamation)
            txtCantidad.Focus()
            Exit Sub
        End If

        If txtPrecio.Text = "" Then
            MsgBox("Debe introducir un precio", MsgBoxStyle.Exclamation)
            txtPrecio.Focus()
            Exit Sub
        End If

        '// Obtenemos CodAlmacen para String conexión //
        ConsultaSQL("select * from almacenes where nombre='" & SQLstr(cbAlmacen.Text) & "'", ds, 20)
        ' The warehouse combo accepts typed text, so the name is checked against the table. An
        ' unknown name keeps the dialog open and Ok unchanged.
        If ds.Tables(0).Rows.Count = 0 Then
            MsgBox("El almacen seleccionado no es correcto", MsgBoxStyle.Exclamation)
            cbAlmacen.Focus()
            Exit Sub
        End If
        ' NAlmacen is set only on a successful accept, from the first row that matches the name.
        NAlmacen = ds.Tables(0).Rows(0).Item("Codigo")

        '// Si llega a este punto, todo es correcto //
        Ok = True
        Cantidad = txtCantidad.Text
        NArticulo = lblCodArticulo.Text
        Articulo = lblCdArticulo.Text
        ' When the article has no sizes, Talla and Color are returned blank whatever the combos
        ' hold.
        Talla = IIf(UsarTallas, cmbTalla.Text, "")
        Color = IIf(UsarTallas, cmbColor.Text, "")
        Almacen = cbAlmacen.Text
        Precio = TextoNumerico(txtPrecio.Text, "0", -1)
        Descuento = TextoNumerico(txtDescuento.Text, "0", -1)
        Close()
    End Sub

    Private Sub txtCantidad_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCantidad.TextChanged
        FormatoTextBox(sender, 1)
    End Sub

    Private Sub txtPrecio_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrecio.TextChanged
        FormatoTextBox(sender, 5)
    End Sub

    Private Sub dlgModificarLineaPedido_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Datos iniciales
        RellenaAlmacen()
        txtCantidad.Text = Cantidad
        ' Setting this label fires lblCodArticulo_TextChanged. For a six-character code, that
        ' handler reloads UsarTallas and the size and colour lists and writes the article cost
        ' into txtPrecio. The line's own Precio is therefore assigned after it, and the UsarTallas
        ' test below sees the article's value.
        lblCodArticulo.Text = NArticulo
        lblCdArticulo.Text = Articulo
        cbAlmacen.Text = Almacen
        txtPrecio.Text = Precio
        txtDescuento.Text = Descuento
        If UsarTallas Then
            cmbTalla.Visible = True
            cmbColor.Visible = True
            Label3.Visible = True
            Label4.Visible = True
            cmbTalla.Text = Talla
            cmbColor.Text = Color
        End If
    End Sub

    Sub RellenaAlmacen()
        '//Carga los almacenes existentes en el combo//
        Dim ds As New DataSet

        ConsultaSQL("SELECT Nombre FROM Almacenes ORDER BY Nombre", ds, 20)
        cbAlmacen.Items.Clear()
        Dim g As DataRow
        For Each g In ds.Tables(0).Rows
            cbAlmacen.Items.Add(ExtraeCampo(g.Item("Nombre"), "", "dd/MM/yy"))
        Next
        '// Si existe algún almacén coge el almacén por defecto //
        If cbAlmacen.Items.Count > 0 Then
            ' FindStringExact returns -1 when the default warehouse code has no matching name. The
            ' next line then falls back to the first entry.
            cbAlmacen.SelectedIndex = cbAlmacen.FindStringExact(SeleccionaAlmacen(AlmacenDefecto))
        End If
        If cbAlmacen.Items.Count > 0 And cbAlmacen.SelectedIndex < 0 Then cbAlmacen.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Returns the name of the last row matching the code, or an empty string when none matches.
    ''' </summary>
    Private Function SeleccionaAlmacen(ByVal CodAlmacen As String) As String
        'Función que busca el nombre del almacen mediante el codigo para el string de conexión
        Dim ds As New DataSet

        ConsultaSQL("SELECT Nombre FROM Almacenes  WHERE Codigo='" & SQLstr(CodAlmacen) & "'", ds, 20)

        If ds.Tables(0).Rows.Count > 0 Then
            Dim g As DataRow
            For Each g In ds.Tables(0).Rows
                SeleccionaAlmacen = ExtraeCampo(g.Item(0), "", "dd/MM/yy")
            Next
        Else
            Return ""
        End If
    End Function

    Private Sub btnBuscarArticulo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarArticulo.Click
        BuscarArticulo()
    End Sub

    Sub BuscarArticulo()
        'Localiza un artículo
        Dim dlg As New frmBusArt1
        dlg.Owner = Me
        dlg.ShowDialog()
        ' The search form hands back its choice through the shared BuscaArticulo fields. An empty
        ' code means nothing was chosen, so the current article is kept.
        If BuscaArticulo.CodArticulo <> "" Then
            lblCodArticulo.Text = BuscaArticulo.CodArticulo
            lblCdArticulo.Text = BuscaArticulo.Nombre
        End If
        ' The shared code is reset so a later search that is closed without a choice is not
        ' mistaken for a new selection.
        BuscaArticulo.CodArticulo = ""
        ' UsarTallas has just been refreshed by the label's TextChanged handler, so the size and
        ' colour controls follow the newly picked article.
        If UsarTallas Then
            cmbTalla.Visible = True
            cmbColor.Visible = True
            Label3.Visible = True
            Label4.Visible = True
        Else
            cmbTalla.Visible = False
            cmbColor.Visible = False
            Label3.Visible = False
            Label4.Visible = False
        End If
    End Sub

    Private Sub lblCodArticulo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCodArticulo.TextChanged
        'Busca los datos del artículo
        Dim dr As DataRow
        Dim rsArt As DataSet
        ' A lookup runs only when the code is exactly six characters. Shorter or longer text
        ' leaves UsarTallas and the lists as they were.
        If Len(lblCodArticulo.Text) = 6 Then
            rsArt = New DataSet
            ConsultaSQL("SELECT UsarTallas,GrupoTallas,GrupoColores,CosteR FROM Articulos WHERE CodArticulo='" & SQLstr(lblCodArticulo.Text) & "'", rsArt, 20)
            If rsArt.Tables(0).Rows.Count > 0 Then
                For Each dr In rsArt.Tables(0).Rows
                    UsarTallas = ExtraeCampo(dr.Item("Usartallas"), False, "dd/MM/yy")
                    GrupoTallas = ExtraeCampo(dr.Item("GrupoTallas"), "", "dd/MM/yy")
                    GrupoColores = ExtraeCampo(dr.Item("GrupoColores"), "", "dd/MM/yy")
                Next

                If UsarTallas Then
                    ComboSQL3("SELECT Codigo FROM Tallas WHERE GrupoTallas='" & SQLstr(GrupoTallas) & "'", cmbTalla, "")
                    ' The first size and first colour are preselected, so a newly chosen article
                    ' never starts with an empty size or colour.
                    If cmbTalla.Items.Count > 0 Then cmbTalla.SelectedIndex = 0

                    ComboSQL3("SELECT Codigo FROM Colores WHERE GrupoColores='" & SQLstr(GrupoColores) & "'", cmbColor, "")
                    If cmbColor.Items.Count > 0 Then cmbColor.SelectedIndex = 0
                End If

                ' dr still holds the last row read in the loop above, and its cost becomes the
                ' suggested price, for example 12.5 shows as "12.50".
                txtPrecio.Text = Format(ExtraeCampo(dr.Item("CosteR"), 0, "dd/MM/yy"), "0.00")
            Else
                GrupoTallas = ""
                ' For an unknown six-character code, sizes are turned off, but the price and combo
                ' contents are left untouched.
                UsarTallas = False
            End If
        End If
    End Sub

    Private Sub dlgModificarLineaPedido_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        '//Pasa el foco a otro componente cuando se pulsa intro, o sale del formulario al pulsar escape//
        If e.KeyCode = Keys.Enter Then
            SendEnter(Me)
        ElseIf e.KeyCode = Keys.Escape Then
            ' Escape behaves exactly like the cancel button.
            Ok = False
            Close()
        End If
    End Sub

    Private Sub txtDescuento_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescuento.TextChanged
        FormatoTextBox(sender, 6)
    End Sub
End Class
