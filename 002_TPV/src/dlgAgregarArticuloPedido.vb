''' <summary>
''' A dialog that shows one article's colours as rows and its sizes as columns, and lets the user
''' type an ordered quantity in each cell. Load builds an in-memory table from the article's size
''' and colour groups, then PintaTallas copies it into the flex grid. The grid uses column 0 for the
''' colour code, column 1 for the colour name, and the later columns for the sizes. A floating text
''' box is placed over the selected cell for editing. On accept, GuardarCantidades copies the
''' quantities, codes and names into the public arrays and sets Ok, which the caller reads after
''' setting NArticulo and Articulo.
''' </summary>
Public Class dlgAgregarArticuloPedido
    Public NArticulo As String
    Public Articulo As String
    Public Ok As Boolean
    ''' <summary>
    ''' After GuardarCantidades both dimensions start at 1 and index 0 is left unused, for example
    ''' (ICol, ITalla) = (1, 1) is the first colour in the first size.
    ''' </summary>
    Public PedidoArticulo(0, 0) As Integer 'Colores (0), Tallas (1)
    Public CodigosColores(0) As String 'Colores (0)
    Public CodigosTallas(0) As String 'Tallas (0)
    Public NombresColores(0) As String 'Colores (0)
    ''' <summary>
    ''' GuardarCantidades stores the colour and size row counts here, as text.
    ''' </summary>
    Public Tallas, Colores As String
    Dim DatosTC, DatosTallas, DatosColores As DataSet
    Dim GrupoTallas, GrupoColores As String
    ''' <summary>
    ''' Kept False while the grid is built, so tbTallas_LeaveCell cannot copy stale editor text into
    ''' cells during that time.
    ''' </summary>
    Dim Editar As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub dlgAgregarArticuloPedigo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lbArticulo.Text = Articulo
        Editar = False
        Call CargarTabla()
        Editar = True
        ' Opens the editor over the current cell if it is a quantity cell.
        Call tbTallas_ClickEvent(sender, e)
    End Sub

    Private Sub CargarTabla()
        Dim DatosA As New DataSet, Fila As DataRow, ITalla As DataRow, ICol As DataRow
        DatosTC = New DataSet
        DatosTallas = New DataSet
        DatosColores = New DataSet
        'Obtenemos información del artículo
        ConsultaSQL("SELECT * FROM Articulos WHERE CodArticulo='" & Replace(NArticulo, "'", "''") & "'", DatosA, 20)
        'Extraer los valores necesarios
        GrupoTallas = ExtraeCampo(DatosA.Tables(0).Rows(0).Item("GrupoTallas"), "", "dd/MM/yy")
        ' Reads row 0 without a check, so NArticulo must match an existing article or this throws.
        GrupoColores = ExtraeCampo(DatosA.Tables(0).Rows(0).Item("GrupoColores"), "", "dd/MM/yy")
        'Obtener tallas del artículo
        ConsultaSQL3("SELECT Tallas.Codigo as Talla FROM Tallas WHERE  Tallas.GrupoTallas='" & Replace(GrupoTallas, "'", "''") & "' ORDER BY Orden ", DatosTallas, "Tallas")
        'Obtener colores del artículo
        ConsultaSQL3("SELECT Colores.Codigo as Color FROM Colores WHERE  Colores.GrupoColores='" & Replace(GrupoColores, "'", "''") & "' ORDER BY Colores.Codigo", DatosColores, "Colores")

        '+================================================================+
        '| LLENADO DEL DATASET   PARA  RELLENAR LA TABLA*********************************
        '+================================================================+
        'Creamos la tabla
        DatosTC.Tables.Add("TallasColores")
        'Creamos la primer columna que es la de los colores
        DatosTC.Tables("TallasColores").Columns.Add("Color", Type.GetType("System.String"))
        'Creamos las columnas de las tallas.
        '  (El nombre de las columnas sera el codigo de la talla).
        For Each ITalla In DatosTallas.Tables("Tallas").Rows
            ' Each size code becomes a column name; DataTable column names must be unique, so a
            ' repeated size code in the group would throw.
            DatosTC.Tables("TallasColores").Columns.Add(ExtraeCampo(ITalla("Talla"), "", "dd/MM/yy"), Type.GetType("System.String"))
        Next ITalla
        'Rellenamos los datos de los colores
        For Each ICol In DatosColores.Tables("Colores").Rows
            'Definimos una nueva fila en TC
            Fila = DatosTC.Tables("TallasColores").NewRow()
            '   Le agregamos el codigo del color.
            '   Codigo color
            Fila(0) = ICol("Color")
            ' Rows follow the colour-code order of the query, and the size cells are left unset.
            DatosTC.Tables("TallasColores").Rows.Add(Fila)
        Next ICol
        'Ponemos la tabla que previamente rellenamos con los datos correspondientes
        Call PintaTallas()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Ok = False
        Me.Close()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Ok = True
        Call tbTallas_LeaveCell(sender, e)
        Call GuardarCantidades()
        Me.Close()
    End Sub

    Private Sub PintaTallas()
        Dim ContC, ContR, CColor, NombreF As Integer, Buscar As New DataSet
        CColor = tbTallas.Col
        NombreF = tbTallas.Row
        tbTallas.Clear()
        ' One extra grid column holds the colour name. For example, 3 sizes give 4 table columns
        ' and 5 grid columns: code, name, then three sizes.
        tbTallas.Cols = DatosTC.Tables("TallasColores").Columns.Count + 1
        tbTallas.Rows = DatosTC.Tables("TallasColores").Rows.Count + 1
        'Ponemos los headers de las tablas
        tbTallas.TextMatrix(0, 0) = "Color"
        tbTallas.TextMatrix(0, 1) = "Nombre color"
        For ContC = 0 To DatosTC.Tables("TallasColores").Columns.Count - 1
            'Nombres columnas
            If ContC > 0 Then tbTallas.TextMatrix(0, ContC + 1) = DatosTC.Tables("TallasColores").Columns(ContC).ColumnName
            tbTallas.ColAlignment(ContC) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        Next ContC
        'Ponemos los nombres de las filas
        For ContR = 1 To DatosTC.Tables("TallasColores").Rows.Count
            ' Grid row ContR shows table row ContR - 1, because grid row 0 holds the headers.
            tbTallas.TextMatrix(ContR, 0) = ExtraeCampo(DatosTC.Tables("TallasColores").Rows(ContR - 1).Item(0), "", "dd/MM/yy")
            tbTallas.RowHeight(ContR) = 350
        Next ContR

        For ContC = 1 To DatosTC.Tables("TallasColores").Columns.Count - 1
            For ContR = 1 To DatosTC.Tables("TallasColores").Rows.Count
                tbTallas.TextMatrix(ContR, ContC + 1) = ExtraeCampo(DatosTC.Tables("TallasColores").Rows(ContR - 1).Item(ContC), "", "dd/MM/yy")
            Next ContR
        Next ContC
        ' Restores the earlier selection only if it is still inside the rebuilt grid and not on a
        ' header row or column.
        If NombreF <= tbTallas.Rows - 1 And NombreF > 0 And CColor <= tbTallas.Cols - 1 And CColor > 0 Then
            tbTallas.Row = NombreF
            tbTallas.Col = CColor
        End If

        Dim Nombre As String
        tbTallas.ColWidth(1) = 1500
        ' The loop above aligns only grid columns 0 to Count - 1, so the last size column is
        ' aligned here.
        tbTallas.ColAlignment(tbTallas.Cols - 1) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        For ContR = 1 To tbTallas.Rows - 1
            'Obtenemos el nombre
            ConsultaSQL("SELECT * FROM ColoresPropiosArticulo WHERE CodArticulo='" & Replace(NArticulo, "'", "''") & "' AND Color='" & Replace(tbTallas.TextMatrix(ContR, 0), "'", "''") & "'", Buscar, 20)
            If Buscar.Tables(0).Rows.Count > 0 Then
                Nombre = Buscar.Tables(0).Rows(0).Item("Nombre")
            Else
                ' A colour with no entry for this article gets an empty name.
                Nombre = ""
            End If
            tbTallas.TextMatrix(ContR, 1) = Nombre
        Next ContR
    End Sub

    Private Sub tbTallas_ClickEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbTallas.ClickEvent
        ' Only quantity cells (row above 0, column 2 or higher) get the editor; codes, names and
        ' headers stay read-only.
        If tbTallas.Row > 0 And tbTallas.Col > 1 Then
            txtEdicion.Visible = False
            ' The grid cell position is in twips and is divided by 15 to get pixels; the +2 and -2
            ' keep the box inside the cell border.
            txtEdicion.Left = (tbTallas.CellLeft / 15) + tbTallas.Left + 2
            txtEdicion.Top = (tbTallas.CellTop / 15) + tbTallas.Top + 2
            txtEdicion.Width = (tbTallas.CellWidth / 15) - 2
            txtEdicion.Text = tbTallas.TextMatrix(tbTallas.Row, tbTallas.Col)
            txtEdicion.Visible = True
            txtEdicion.SelectAll()
            txtEdicion.Focus()
        End If
    End Sub

    Private Sub tbTallas_LeaveCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbTallas.LeaveCell
        ' Writes the editor text back into the cell being left, but only once loading has
        ' finished.
        If tbTallas.Row > 0 And tbTallas.Col > 1 And Editar Then
            tbTallas.TextMatrix(tbTallas.Row, tbTallas.Col) = txtEdicion.Text
        End If
    End Sub

    Private Sub txtEdicion_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEdicion.KeyDown
        If e.KeyCode = Keys.Down Then
            If tbTallas.Row <> tbTallas.Rows - 1 Then
                tbTallas.Row = tbTallas.Row + 1
                Call tbTallas_ClickEvent(sender, e)
            End If
        End If
        If e.KeyCode = Keys.Up Then
            If tbTallas.Row <> 1 Then
                tbTallas.Row = tbTallas.Row - 1
                Call tbTallas_ClickEvent(sender, e)
            End If
        End If
        If e.KeyCode = Keys.Left Then
            ' Left moves only when the caret is at the start of the text, so the arrow still moves
            ' inside the text otherwise; column 2 is the first size, so it never moves into the
            ' name column.
            If tbTallas.Col > 2 And txtEdicion.SelectionStart = 0 Then
                tbTallas.Col = tbTallas.Col - 1
                Call tbTallas_ClickEvent(sender, e)
            End If
        End If
        If e.KeyCode = Keys.Right Then
            ' Right moves only when the caret is at the end of the text and a size column exists
            ' to the right.
            If tbTallas.Col < tbTallas.Cols - 1 And txtEdicion.SelectionStart = Len(txtEdicion.Text) Then
                tbTallas.Col = tbTallas.Col + 1
                Call tbTallas_ClickEvent(sender, e)
            End If
        End If

    End Sub

    Private Sub txtEdicion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEdicion.TextChanged
        Call FormatoTextBox(sender, 1)
    End Sub

    ''' <summary>
    ''' Escape acts like Cancel and Enter acts like Accept, including committing the cell that is
    ''' open.
    ''' </summary>
    Private Sub dlgAgregarArticuloPedigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Ok = False
                Me.Close()
            Case Keys.Enter
                Ok = True
                Call tbTallas_LeaveCell(sender, e)
                Call GuardarCantidades()
                Me.Close()
        End Select
    End Sub

    Private Sub GuardarCantidades()
        Dim DatosTallas As New DataSet, DatosColores As New DataSet
        Dim ITalla, ICol As Integer
        'Obtenemos el numero de tallas distintas
        ConsultaSQL("SELECT Tallas.Codigo as Talla FROM Tallas WHERE  Tallas.GrupoTallas='" & Replace(GrupoTallas, "'", "''") & "' ORDER BY Tallas.Codigo", DatosTallas, 20)
        ' Queries the counts again instead of using the loaded table; size order does not matter
        ' here because only the row count is used. The grid must still have these dimensions.
        Tallas = DatosTallas.Tables(0).Rows.Count
        'Obtenemos el numero de colores distintos
        ConsultaSQL("SELECT Colores.Codigo as Color FROM Colores WHERE  Colores.GrupoColores='" & Replace(GrupoColores, "'", "''") & "' ORDER BY Colores.Codigo", DatosColores, 20)
        Colores = DatosColores.Tables(0).Rows.Count
        ' The bounds are upper bounds. For example, 2 colours and 3 sizes give PedidoArticulo(2,
        ' 3), filled from grid rows 1 to 2 and grid columns 2 to 4.
        ReDim PedidoArticulo(Colores, Tallas)
        ReDim CodigosColores(Colores)
        ReDim NombresColores(Colores)
        ReDim CodigosTallas(Tallas)

        'Recorremos los colores y las tallas
        For ICol = 1 To Colores
            For ITalla = 1 To Tallas
                ' An empty cell counts as 0; any other text is converted implicitly to Integer.
                PedidoArticulo(ICol, ITalla) = IIf(tbTallas.TextMatrix(ICol, ITalla + 1) = "", 0, tbTallas.TextMatrix(ICol, ITalla + 1))
            Next ITalla
        Next ICol

        For ICol = 1 To Colores
            CodigosColores(ICol) = tbTallas.TextMatrix(ICol, 0) 'Nos situamos en la primera columna
        Next ICol

        For ITalla = 1 To Tallas
            ' Size codes come from the header row, offset by one for the name column, so they
            ' follow the grid's Orden order.
            CodigosTallas(ITalla) = tbTallas.TextMatrix(0, ITalla + 1) 'Nos situamos en la primera fila
        Next ITalla

        For ICol = 1 To Colores
            NombresColores(ICol) = tbTallas.TextMatrix(ICol, 1) 'Nos situamos en la segunda columna
        Next ICol

    End Sub
End Class
