' A Windows Forms dialog that defines label sheets. It stores the sheet layout in the Etiquetas
' table under a code: paper size, margins, label size, gaps, rows, columns and default font. It
' stores the fields printed on each label in DetalleEtiquetas under the same code, each field with
' its own offset and font. The toolbar drives an edit cycle: Nuevo or Modificar unlock the
' controls, Guardar validates and rewrites header and detail rows in one transaction, Cancelar
' reloads or clears, and Abrir loads an existing code through RellenaTipo. Field rows live in the
' Impresion table of Etiqueta, which the Tabla grid shows; Previsualizar and Imprimir both draw
' through Documento_PrintPage, and Validar returns the chosen code through NEtiqueta and Ok.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient

Public Class dlgConfigEtiqueta

    ''' <summary>
    ''' Multiplier applied in Documento_PrintPage to each summed coordinate (sheet margin + label
    ''' step + field offset) before the position is passed to DrawString.
    ''' </summary>
    Private Const APulgada As Double = 3.94
    Private printButton As System.Windows.Forms.Button
    Private printFont As System.Drawing.Font
    Private streamToPrint As System.IO.StreamReader
    ''' <summary>
    ''' Impresion holds one row per label field. RenumeraTabla keeps its Indice values at 1..n, and
    ''' PrintPage, CompruebaTabla and Guardar all walk it in row order.
    ''' </summary>
    Private Etiqueta As New DatosImp   'dataset de las líneas de impresión de la etiqueta
    ''' <summary>
    ''' Page counter for the current print job. Previsualizar and Imprimir set it to 0 before and
    ''' after each job, and each PrintPage call adds one, so every job starts counting from zero.
    ''' </summary>
    Private Hoja As Integer
    ''' <summary>
    ''' True while an existing label is being edited (set by Modificar). In that case Guardar skips
    ''' the duplicate-name check, and Cancelar reloads the stored values instead of clearing the
    ''' form.
    ''' </summary>
    Private Modif As Boolean = False
    ''' <summary>
    ''' Brushes used by FormatGridRow: white for ordinary rows, DodgerBlue for the grid's current
    ''' row. Both are assigned in the Load handler.
    ''' </summary>
    Private NoBackBrush As Brush
    Private currentRowBackBrush As Brush

    ''' <summary>
    ''' Results read by the caller after the dialog closes. Validar sets Ok to True and copies the
    ''' code into NEtiqueta; the toolbar's close button sets Ok to False.
    ''' </summary>
    Public NEtiqueta As String
    Public Ok As Boolean

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Applies the form style, points Documento at the label printer and fills the paper combo with
    ''' that printer's sizes. It then locks the controls and binds the grid to the Impresion table.
    ''' </summary>
    Private Sub frmImpresionAlbaran_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CambiarEstilo(Me) 'Cambiar el estilo del formulario

        'Color de la celda seleccionada
        NoBackBrush = System.Drawing.Brushes.White
        currentRowBackBrush = System.Drawing.Brushes.DodgerBlue
        cFuente.Width = 150
        cPrefijo.Width = 150

        Dim i As Integer
        Try
            ' A failure anywhere in this block is swallowed. The paper combo then keeps whatever
            ' items were added before the failure, possibly none, and Previsualizar and Guardar
            ' will refuse to run without a selected size.
            Documento.PrinterSettings.PrinterName = ImpresorasDef.ImpresoraEtiq
            cmbTamañoPapel.Items.Clear()
            cmbTamañoPapel.DisplayMember = "PaperName"
            For i = 0 To Documento.PrinterSettings.PaperSizes.Count - 1
                cmbTamañoPapel.Items.Add(Documento.PrinterSettings.PaperSizes.Item(i))
            Next
            ' Selecting the first size also updates the printer's default page settings, so
            ' Documento has a valid paper size before any preview.
            If cmbTamañoPapel.Items.Count > 0 Then
                cmbTamañoPapel.SelectedIndex = 0
                Documento.PrinterSettings.DefaultPageSettings.PaperSize = CType(cmbTamañoPapel.SelectedItem, System.Drawing.Printing.PaperSize)
            End If
        Catch ex As Exception

        End Try

        'Seleccionamos el primer campo disponible del combo para evitar fallos
        If cmbDisponibles.Items.Count > 0 Then
            cmbDisponibles.SelectedIndex = 0
        End If

        ' Bloquear runs first so the form opens read-only. GeneraTabla then loads the detail rows
        ' for the code currently in txtCodigo.
        Bloquear()
        GeneraTabla()
    End Sub

    ''' <summary>
    ''' Draws one page of labels. For every row and column of the sheet, it draws every Impresion
    ''' field at the label's origin plus the field's own offset. The loop limits and spacing come
    ''' from the form's text boxes, not from the database, so the preview reflects unsaved edits.
    ''' </summary>
    Private Sub Documento_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles Documento.PrintPage
        Dim Texto As String
        Dim Caracteres As Integer
        Dim InFuente As System.Drawing.Font
        Dim InFila As Integer
        Dim InColumna As Integer
        Dim LeftMargin As Single = 0 'en eje X
        Dim TopMargin As Single = 0 'En el eje Y
        Dim Hueco As Single = 0
        Dim ImpresionsPorPagina As Single
        Dim Pag As System.Data.DataRow
        Dim Valor As String
        Dim PosX As Single
        Dim PosY As Single
        Dim MaxHojas As Integer


        LeftMargin = e.MarginBounds.Left
        TopMargin = e.MarginBounds.Top
        Texto = Nothing
        Caracteres = 0

        'estampados por hoja de impresión
        MaxHojas = 2

        ' lblFuente.Text has the form "Name; Size". If it cannot be parsed, the page falls back to
        ' Arial 10, which then also serves as the fallback for fields whose own font fails.
        printFont = LeerFuente(lblFuente.Text)
        If printFont Is Nothing Then
            printFont = New System.Drawing.Font("Arial", 10)
        End If

        ' Calcula el número de impresions que caben en cada página
        ImpresionsPorPagina = e.MarginBounds.Height / printFont.GetHeight(e.Graphics)

        ' The sheet's margins and the step from one label to the next (label size plus gap) are
        ' read once per page, not once per field.
        Dim MargenX As Double = TextoNumerico(txtMargenX.Text, "0", -1)
        Dim MargenY As Double = TextoNumerico(txtMargenY.Text, "0", -1)
        Dim PasoX As Double = TextoNumerico(txtEtiquetaX.Text, "0", -1) + TextoNumerico(txtSeparacionX.Text, "0", -1)
        Dim PasoY As Double = TextoNumerico(txtEtiquetaY.Text, "0", -1) + TextoNumerico(txtSeparacionY.Text, "0", -1)

        ' Sheet rows are the outer loop and columns the inner one, so labels are drawn left to
        ' right, then top to bottom. A row or column count of 0 draws nothing on the page.
        For InFila = 0 To CInt(TextoNumerico(txtFilas.Text, "0", -1)) - 1 Step 1
            For InColumna = 0 To CInt(TextoNumerico(txtColumnas.Text, "0", -1)) - 1 Step 1
                For Each Pag In Etiqueta.Impresion.Rows
                    Valor = ExtraeCampo(Pag("Nombre"), "", "dd/MM/yy")
                    ' Example: MargenX 5, label width 40, gap 2 (PasoX 42), column 1, field PosX
                    ' 10 gives (5 + 42 + 10) * 3.94 = 224.58. CInt rounds this to 225. PosY below
                    ' follows the same formula with rows.
                    PosX = CInt((MargenX + InColumna * PasoX + CDbl(ExtraeCampo(Pag("PosX"), 1, "dd/MM/yy"))) * APulgada)
                    PosY = CInt((MargenY + InFila * PasoY + CDbl(ExtraeCampo(Pag("PosY"), 1, "dd/MM/yy"))) * APulgada)
                    ' Each field may name its own font in the same "Name; Size" form. If parsing
                    ' fails, the page-wide printFont is used instead.
                    InFuente = LeerFuente(ExtraeCampo(Pag("Fuente"), lblFuente.Text, "dd/MM/yy"))
                    If InFuente Is Nothing Then
                        InFuente = printFont
                    End If
                    Texto = TextoCampo(Valor)
                    e.Graphics.DrawString(Texto, InFuente, System.Drawing.Brushes.Black, PosX, PosY, New StringFormat)
                    ' Only fonts created for a single field are disposed. printFont is shared by
                    ' every field on the page and must stay alive.
                    If InFuente IsNot printFont Then
                        InFuente.Dispose()
                    End If
                Next
            Next
        Next
        ' Texto holds the text of the last field drawn, and it is forced to Nothing once Hoja
        ' reaches MaxHojas. With MaxHojas 2, the first page sets Hoja to 1 and asks for another
        ' page; the second sets Hoja to 2 and stops. If no field was drawn, or the last field's
        ' text was Nothing, the job ends after one page.
        Hoja = Hoja + 1
        If Hoja >= MaxHojas Then
            Texto = Nothing
        End If

        If Texto IsNot Nothing Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
    End Sub

    ''' <summary>
    ''' Shows the print preview only if a label printer is set, a paper size is selected, the
    ''' default font parses and every field row passes CompruebaTabla. Otherwise it shows a general
    ''' error message.
    ''' </summary>
    Private Sub Previsualizar()
        pdImpresora.PrinterSettings = New System.Drawing.Printing.PrinterSettings
        cPosX.ColumnTexto.Hide()
        cPosY.ColumnTexto.Hide()
        cFuente.ColumnBoton.Hide()
        ' VB's And evaluates every operand. CompruebaTabla therefore always runs and can show its
        ' own message even when an earlier test already failed, followed by the general message
        ' below.
        If ImpresorasDef.ImpresoraEtiq <> "" And cmbTamañoPapel.SelectedIndex >= 0 And CompruebaFuente(lblFuente.Text) And CompruebaTabla() Then
            Try
                Documento.PrinterSettings.PrinterName = ImpresorasDef.ImpresoraEtiq
                Documento.DefaultPageSettings.PaperSize = CType(cmbTamañoPapel.SelectedItem, System.Drawing.Printing.PaperSize)
                ' Hoja restarts at 0 so the preview begins with the first page. It is reset again
                ' after the dialog closes, so a later Imprimir is not cut short.
                Hoja = 0
                ppdImpresion.Document = Documento
                ppdImpresion.Refresh()            'Esta instrucción es muy importante para desbloquear la previs
                ppdImpresion.ShowInTaskbar = False
                'Forzoso, sino, no se ve el form al presentarlo!!!
                ppdImpresion.WindowState = FormWindowState.Maximized
                ppdImpresion.StartPosition = FormStartPosition.CenterScreen
                ppdImpresion.ShowDialog()
            Catch ex As Exception
                MsgBox("No se ha podido realizar la previsualización: " & ex.Message, MsgBoxStyle.Critical)
            End Try
            Hoja = 0
        Else
            MsgBox("No se ha podido realizar la previsualización. Revise los datos introducidos", MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub btnFuente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFuente.Click
        If FontDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try
                ' Stores the font as "Name; Size", the text format CompruebaFuente and LeerFuente
                ' split at the first ';'. Example: Arial at 10 points becomes "Arial; 10".
                lblFuente.Text = FontDialog1.Font.Name & "; " & FontDialog1.Font.Size
                lblFuente.Font = New System.Drawing.Font(FontDialog1.Font.Name, FontDialog1.Font.Size)
            Catch ex As Exception
                MsgBox("La fuente no es válida, seleccione una fuente válida", MsgBoxStyle.Critical)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Appends a field chosen in cmbDisponibles with offset 0,0, the current default font and an
    ''' empty sixth value. Its Indice is count + 1, which is unique only because removals renumber
    ''' the table.
    ''' </summary>
    Private Sub btnAñadir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAñadir.Click
        If cmbDisponibles.SelectedIndex >= 0 Then
            Tabla.SetDataBinding(Nothing, "")
            ' Example: with rows indexed 1 and 2, the new row gets Indice 3.
            Etiqueta.Impresion.AddImpresionRow(Etiqueta.Impresion.Rows.Count + 1, cmbDisponibles.Text, 0, 0, lblFuente.Text, "")
            Tabla.SetDataBinding(Etiqueta, "Impresion")
            If Etiqueta.Impresion.Rows.Count > 0 Then
                btnQuitar.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' After confirmation, finds the Impresion row whose Indice equals column 0 of the grid's
    ''' current row, removes it, renumbers the remaining rows and rebinds the grid.
    ''' </summary>
    Private Sub btnQuitar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuitar.Click
        Dim Res As MsgBoxResult
        Dim Pag As DataRow
        Res = MsgBox("¿Desea eliminar el campo seleccionado de la etiqueta?", MsgBoxStyle.YesNo)
        If Res = MsgBoxResult.Yes Then
            If Etiqueta.Impresion.Rows.Count > 0 Then
                For Each Pag In Etiqueta.Impresion.Rows
                    ' The grid value and the row's Indice are compared with VB's loose equality,
                    ' since Option Strict is off.
                    If ExtraeCampo(Pag("Indice"), -1, "dd/MM/yy") = Tabla(Tabla.CurrentCell.RowNumber, 0) Then
                        Exit For
                    End If
                Next
                Tabla.SetDataBinding(Nothing, "")
                Etiqueta.Impresion.RemoveImpresionRow(CType(Pag, DatosImp.ImpresionRow))
            End If
            ' Remove is disabled once the table is empty. Renumbering then closes the gap:
            ' removing index 2 from 1, 2, 3 leaves 1, 3, which becomes 1, 2.
            If Etiqueta.Impresion.Rows.Count <= 0 Then
                btnQuitar.Enabled = False
            End If
            'renumeramos la tabla
            RenumeraTabla()
            Tabla.SetDataBinding(Etiqueta, "Impresion")
        End If
    End Sub


    ''' <summary>
    ''' Rewrites Indice as 1, 2, 3… in current row order. btnAñadir relies on this to give each new
    ''' row a unique Indice.
    ''' </summary>
    Private Sub RenumeraTabla()
        'renumeramos la tabla
        Dim Cont As Integer = 1
        Dim Pag As DataRow
        If Etiqueta.Impresion.Rows.Count > 0 Then
            For Each Pag In Etiqueta.Impresion.Rows
                Pag.Item("Indice") = Cont
                ' Marks each renumbered row unchanged, so the renumbering itself is not treated as
                ' a pending edit.
                Pag.AcceptChanges()
                Cont = Cont + 1
            Next
        End If
    End Sub


    ''' <summary>
    ''' Loads the detail rows stored under the code in txtCodigo into Impresion, replacing what it
    ''' held. Unlike RellenaTipo, this query does not select TextoPrevio.
    ''' </summary>
    Private Sub GeneraTabla()
        Dim Ds As New System.Data.DataSet
        'Rellenamos el 'dataset' inicial

        Etiqueta.Impresion.Rows.Clear()
        ' Single quotes in the code are doubled so the value stays inside the SQL string literal.
        ConsultaSQL4("SELECT Indice,Nombre,PosX,PosY,Fuente FROM DetalleEtiquetas WHERE Codigo='" & Replace(txtCodigo.Text, "'", "''") & "'", Etiqueta, "Impresion")
        ' From here on Tabla shows Etiqueta.Impresion. The add and remove buttons, Limpiar and
        ' RellenaTipo change this same table with Tabla unbound, and bind it again after: Mono's
        ' read-only DataGrid, bound while a first row goes in, can no longer move its current row.
        Tabla.SetDataBinding(Etiqueta, "Impresion")
    End Sub

    ''' <summary>
    ''' Validates the whole form and then replaces the stored label in one transaction. It deletes
    ''' the Etiquetas row, inserts it again from the form, deletes all DetalleEtiquetas rows for the
    ''' code and inserts one per Impresion row. Any validation failure shows a message and returns
    ''' before the database is touched.
    ''' </summary>
    Private Sub Guardar()
        Dim Cons As SqlCommand
        Dim Ds As New System.Data.DataSet
        Dim Pag As System.Data.DataRow
        Dim Trans As SqlTransaction
        Dim i As Integer
        Dim Resp As MsgBoxResult
        If Etiqueta.Impresion.Rows.Count <= 0 Then
            Resp = MsgBox("No hay configurado ningún campo para la etiqueta. ¿Desea Continuar?", MsgBoxStyle.YesNo)
            If Resp = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        If Trim(txtNombre.Text) = "" Then
            MsgBox("El nombre de la etiqueta no puede estar en blanco", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' For a new label only: the name must not match any existing label's name, compared
        ' case-insensitively after trimming.
        If Not Modif Then
            ConsultaSQL("SELECT * FROM Etiquetas WHERE UPPER(Nombre) = UPPER('" & Replace(Trim(txtNombre.Text), "'", "''") & "')", Ds)
            If Ds.Tables(0).Rows.Count > 0 Then
                MsgBox("El nombre de la etiqueta especificado ya se utiliza para otra etiqueta." & vbCrLf & "Cambie el nombre para poder guardar", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If

        For Each Pag In Etiqueta.Impresion.Rows
            With Pag
                ' Columns 1 to 4 are, in order: field name, X offset, Y offset and font. Other
                ' column positions fall through the Select and are not checked.
                For i = 0 To Etiqueta.Impresion.Columns.Count - 1
                    Select Case i
                        Case 1
                            If cmbDisponibles.FindStringExact(ExtraeCampo(Pag("Nombre"), "", "dd/MM/yy")) < 0 Then
                                MsgBox("No exíste el campo de datos seleccionado en el indice '" & CStr(ExtraeCampo(Pag("Indice"), "", "dd/MM/yy")) & "'", MsgBoxStyle.Information)
                                Exit Sub
                            End If

                        Case 2
                            If Not IsNumeric(ExtraeCampo(Pag("PosX"), 0, "dd/MM/yy")) Then
                                MsgBox("El valor indicado como Posición X para el indice '" & CStr(ExtraeCampo(Pag("Indice"), "", "dd/MM/yy")) & "' no es un entero válido", MsgBoxStyle.Information)
                                Exit Sub
                            End If
                        Case 3
                            If Not IsNumeric(ExtraeCampo(Pag("PosY"), 0, "dd/MM/yy")) Then
                                MsgBox("El valor indicado como Posición Y para el indice '" & CStr(ExtraeCampo(Pag("Indice"), "", "dd/MM/yy")) & "' no es un entero válido", MsgBoxStyle.Information)
                                Exit Sub
                            End If

                        Case 4
                            Try
                                Dim A As Integer = InStr(ExtraeCampo(Pag("Fuente"), "", "dd/MM/yy"), ";")
                                ' Building the Font is the test. A font text without ';' makes Mid
                                ' receive a negative length and throw, which is reported here like
                                ' an unknown font name.
                                Dim InFuente As New System.Drawing.Font(Mid(ExtraeCampo(Pag("Fuente"), "", "dd/MM/yy"), 1, A - 1), CDbl(TextoNumerico(Mid(ExtraeCampo(Pag("Fuente"), "", "dd/MM/yy"), A + 1), "10", -1)))
                            Catch ex As Exception
                                MsgBox("La fuente indicada para el Indice '" & CStr(ExtraeCampo(Pag("Indice"), "", "dd/MM/yy")) & "' no es válida seleccione otra fuente", MsgBoxStyle.Information)
                                Exit Sub
                            End Try
                    End Select
                Next
            End With
        Next

        ' The sheet layout checks follow. Each check moves focus to the first empty or non-numeric
        ' box and stops.
        If cmbTamañoPapel.SelectedIndex < 0 Then
            MsgBox("No se ha indicado ningun tamaño de papel", MsgBoxStyle.Exclamation)
            SetFocus2(cmbTamañoPapel)
            Exit Sub
        End If

        If Not IsNumeric(txtMargenY.Text) Then
            MsgBox("Indique el margen superior de la hoja de etiquetas", MsgBoxStyle.Exclamation)
            SetFocus2(txtMargenY)
            Exit Sub
        End If

        If Not IsNumeric(txtMargenX.Text) Then
            MsgBox("Indique el margen izquierdo de la hoja de etiquetas", MsgBoxStyle.Exclamation)
            SetFocus2(txtMargenX)
            Exit Sub
        End If

        If Not IsNumeric(txtEtiquetaY.Text) Then
            MsgBox("Indique el alto de la etiqueta", MsgBoxStyle.Exclamation)
            SetFocus2(txtEtiquetaY)
            Exit Sub
        End If

        If Not IsNumeric(txtEtiquetaX.Text) Then
            MsgBox("Indique el ancho de la etiqueta", MsgBoxStyle.Exclamation)
            SetFocus2(txtEtiquetaX)
            Exit Sub
        End If

        If Not IsNumeric(txtFilas.Text) Then
            MsgBox("Indique el número de etiquetas por fila en la hoja de etiquetas", MsgBoxStyle.Exclamation)
            SetFocus2(txtFilas)
            Exit Sub
        End If
        If Not IsNumeric(txtColumnas.Text) Then
            MsgBox("Indique el número de etiquetas por columna en la hoja de etiquetas", MsgBoxStyle.Exclamation)
            SetFocus2(txtColumnas)
            Exit Sub
        End If

        If Not IsNumeric(txtSeparacionY.Text) Then
            MsgBox("Indique la separación vertical entre etiquetas", MsgBoxStyle.Exclamation)
            SetFocus2(txtSeparacionY)
            Exit Sub
        End If

        If Not IsNumeric(txtSeparacionX.Text) Then
            MsgBox("Indique la separación horizontal entre etiquetas", MsgBoxStyle.Exclamation)
            SetFocus2(txtSeparacionX)
            Exit Sub
        End If

        If Len(lblFuente.Text) < 3 Then
            MsgBox("No se ha indicado una fuente por defecto", MsgBoxStyle.Exclamation)
            SetFocus2(btnFuente)
            Exit Sub
        End If


        ' Open and BeginTransaction come before the Try. The four statements inside share one
        ' command object enlisted in this transaction, so they commit or roll back together.
        Cons = Conexion.CreateCommand
        'Iniciar conexion y obtener conexión.
        Conexion.Open()
        'Iniciar transacción de comandos
        Trans = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
        Cons.Connection = Conexion
        Cons.Transaction = Trans
        Try
            Dim Orden As String
            Orden = "DELETE FROM Etiquetas WHERE Codigo=@Codigo"
            Cons.Parameters.Clear()
            ' @Codigo is added once here and deliberately not cleared before the header INSERT
            ' below, which reuses it alongside the new parameters.
            Cons.Parameters.AddWithValue("@Codigo", txtCodigo.Text)
            Cons.CommandText = Orden
            Cons.ExecuteNonQuery()

            Orden = "INSERT INTO Etiquetas (Codigo,Nombre,Papel,MargenY,MargenX,EtiquetaY,EtiquetaX,Filas,Columnas,SeparacionY,SeparacionX,Fuente) " & _
                    "VALUES (@Codigo,@Nombre,@Papel,@MargenY,@MargenX,@EtiquetaY,@EtiquetaX,@Filas,@Columnas,@SeparacionY,@SeparacionX,@Fuente)"
            Cons.Parameters.AddWithValue("@Nombre", Trim(txtNombre.Text))
            Cons.Parameters.AddWithValue("@Papel", cmbTamañoPapel.Text)
            ' CDbl reads the box using the current culture, and Str writes the number with a
            ' period and a leading space for positive values. Example: "2,5" under a Spanish
            ' culture is stored as " 2.5".
            Cons.Parameters.AddWithValue("@MargenY", Str(CDbl(txtMargenY.Text)))
            Cons.Parameters.AddWithValue("@MargenX", Str(CDbl(txtMargenX.Text)))
            Cons.Parameters.AddWithValue("@EtiquetaY", Str(CDbl(txtEtiquetaY.Text)))
            Cons.Parameters.AddWithValue("@EtiquetaX", Str(CDbl(txtEtiquetaX.Text)))
            ' Rows and columns are passed as the raw box text, unlike the measurements, which are
            ' reformatted.
            Cons.Parameters.AddWithValue("@Filas", txtFilas.Text)
            Cons.Parameters.AddWithValue("@Columnas", txtColumnas.Text)
            Cons.Parameters.AddWithValue("@SeparacionY", Str(CDbl(txtSeparacionY.Text)))
            Cons.Parameters.AddWithValue("@SeparacionX", Str(CDbl(txtSeparacionX.Text)))
            Cons.Parameters.AddWithValue("@Fuente", lblFuente.Text)
            Cons.CommandText = Orden
            Cons.ExecuteNonQuery()

            ' Parameters are cleared here because each detail INSERT sets its full parameter set
            ' anew.
            Orden = "DELETE FROM DetalleEtiquetas WHERE Codigo=@Codigo"
            Cons.Parameters.Clear()
            Cons.Parameters.AddWithValue("@Codigo", txtCodigo.Text)
            Cons.CommandText = Orden
            Cons.ExecuteNonQuery()

            cPosX.ColumnTexto.Hide()
            cPosY.ColumnTexto.Hide()
            cFuente.ColumnBoton.Hide()
            Dim Campo As String
            If Etiqueta.Impresion.Rows.Count > 0 Then
                For Each Pag In Etiqueta.Impresion.Rows
                    ' Campo is the internal name mapped from the display name. Names CampoDatos
                    ' does not list give Nothing, which is stored as an empty string.
                    Campo = CampoDatos(ExtraeCampo(Pag("Nombre"), "", "dd/MM/yy"))
                    Orden = "INSERT INTO DetalleEtiquetas (Codigo,Indice,Campo,Nombre,PosX,PosY,Fuente,TextoPrevio) " & _
                            "VALUES (@Codigo,@Indice,@Campo,@Nombre,@PosX,@PosY,@Fuente,@TextoPrevio)"
                    Cons.Parameters.Clear()
                    Cons.Parameters.AddWithValue("@Codigo", txtCodigo.Text)
                    Cons.Parameters.AddWithValue("@Indice", CStr(ExtraeCampo(Pag("Indice"), "", "dd/MM/yy")))
                    Cons.Parameters.AddWithValue("@Campo", If(Campo, ""))
                    Cons.Parameters.AddWithValue("@Nombre", CStr(ExtraeCampo(Pag("Nombre"), "", "dd/MM/yy")))
                    Cons.Parameters.AddWithValue("@PosX", CStr(ExtraeCampo(Pag("PosX"), 0, "dd/MM/yy")))
                    Cons.Parameters.AddWithValue("@PosY", CStr(ExtraeCampo(Pag("PosY"), 0, "dd/MM/yy")))
                    Cons.Parameters.AddWithValue("@Fuente", CStr(ExtraeCampo(Pag("Fuente"), "", "dd/MM/yy")))
                    Cons.Parameters.AddWithValue("@TextoPrevio", CStr(ExtraeCampo(Pag("TextoPrevio"), "", "dd/MM/yy")))
                    Cons.CommandText = Orden
                    Cons.ExecuteNonQuery()
                Next
            End If

            ' Only after commit does the form return to read-only, with Delete, Modify and
            ' Validate enabled for the saved code.
            Trans.Commit()
            Bloquear()
            btnEliminar.Enabled = True
            btnModificar.Enabled = True
            btnValidar.Enabled = True

        Catch ex As Exception
            Try
                ' Rollback is named after the transaction started above. A rollback SqlException
                ' is reported only while the transaction still has a connection. The save error
                ' itself is always shown after that.
                Trans.Rollback("Transaccion")
            Catch ex1 As SqlException
                If Not (Trans.Connection Is Nothing) Then
                    MsgBox("Hubo el siguiente error deshaciendo los cambios: " & ex1.Message, MsgBoxStyle.Critical)
                End If
            End Try
            MsgBox("Ha ocurrido el siguiente error: " & ex.Message & vbCrLf & "No se han podido guardar los datos en la base de datos", MsgBoxStyle.Critical)
        Finally
            ' The connection is closed whether the save committed or failed.
            Conexion.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Maps a field's display name to the internal name stored in DetalleEtiquetas.Campo. An
    ''' unlisted name returns the unassigned Resp, which is Nothing.
    ''' </summary>
    Private Function CampoDatos(ByVal Texto As String) As String
        Dim Resp As String
        Select Case Texto
            Case "Fecha Vencimiento" : Return "FechaVencim"
            Case "Dia Vencimiento" : Return "DiaVencim"
            Case "Dia Vencimiento (Texto)" : Return "DiaVencimT"
            Case "Mes Vencimiento (Numero)" : Return "MesVencimN"
            Case "Mes Vencimiento (Texto)" : Return "MesVencimT"
            Case "Año Vencimiento" : Return "AñoVencim"
            Case "Fecha" : Return "Fecha"
            Case "Dia" : Return "Dia"
            Case "Dia (Texto)" : Return "DiaT"
            Case "Mes (Numero)" : Return "MesN"
            Case "Mes (Texto)" : Return "MesT"
            Case "Año" : Return "Año"
            Case "Cliente" : Return "Cliente"
            Case "Cantidad (Numero)" : Return "CantidadN"
            Case "Cantidad (Texto)" : Return "CantidadT"
        End Select
        Return Resp
    End Function

    ''' <summary>
    ''' Enter in the field combo behaves like the Add button.
    ''' </summary>
    Private Sub cmbDisponibles_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbDisponibles.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnAñadir.PerformClick()
        End If
    End Sub

    Private Sub txtLineas_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        FormatoTextBox(sender, 1)
    End Sub

    ''' <summary>
    ''' Reports whether a "Name; Size" text builds a Font. A missing or unparsable size becomes 10.
    ''' A missing ';' makes Mid throw, which yields False.
    ''' </summary>
    Private Function CompruebaFuente(ByVal Texto As String) As Boolean
        Try
            Dim A As Integer = InStr(Texto, ";")
            ' Example: "Arial; 12" splits at position 6 into "Arial" and " 12". IsNumeric accepts
            ' " 12", giving Arial at 12 points.
            Dim InFuente As New System.Drawing.Font(Mid(Texto, 1, A - 1), CDbl(IIf(IsNumeric(Mid(Texto, A + 1)), Mid(Texto, A + 1), "10")))
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same parsing as CompruebaFuente, but returns the built Font, or Nothing when it fails. The
    ''' caller owns the returned Font.
    ''' </summary>
    Private Function LeerFuente(ByVal Texto As String) As System.Drawing.Font
        Try
            Dim A As Integer = InStr(Texto, ";")
            Dim InFuente As New System.Drawing.Font(Mid(Texto, 1, A - 1), CDbl(IIf(IsNumeric(Mid(Texto, A + 1)), Mid(Texto, A + 1), "10")))
            Return InFuente
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Preview-time version of Guardar's row checks. It rejects an empty table and stops at the
    ''' first row whose field name, X or Y offset, or font is invalid. Each failure gets its own
    ''' message.
    ''' </summary>
    Private Function CompruebaTabla() As Boolean
        If Etiqueta.Impresion.Rows.Count <= 0 Then
            MsgBox("No existen campos en la tabla a mostrar en el listado", MsgBoxStyle.Exclamation)
            Return False
        End If
        Dim PosX As Integer
        Dim PosY As Integer
        Dim A As Integer
        Dim InFuente As System.Drawing.Font

        For Each Pag As DataRow In Etiqueta.Impresion.Rows

            ' Starting at 1 skips the Indice column; only positions 1 to 4 are checked.
            For PosX = 1 To Etiqueta.Impresion.Columns.Count - 1 Step 1
                Select Case PosX
                    Case 1
                        If cmbDisponibles.FindStringExact(ExtraeCampo(Pag("Nombre"), "", "dd/MM/yy")) < 0 Then
                            MsgBox("No exíste el campo de datos seleccionado para el indice '" & ExtraeCampo(Pag("Indice"), "", "dd/MM/yy") & "'", MsgBoxStyle.Information)
                            Return False
                        End If

                    Case 2
                        If Not IsNumeric(ExtraeCampo(Pag("PosX"), "", "dd/MM/yy")) Then
                            MsgBox("El valor indicado como Posición X para el indice '" & ExtraeCampo(Pag("Indice"), "", "dd/MM/yy") & "' no es un entero válido", MsgBoxStyle.Information)
                            Return False
                        End If
                    Case 3
                        If Not IsNumeric(ExtraeCampo(Pag("PosY"), "", "dd/MM/yy")) Then
                            MsgBox("El valor indicado como Posición Y para el indice '" & ExtraeCampo(Pag("Indice"), "", "dd/MM/yy") & "' no es un entero válido", MsgBoxStyle.Information)
                            Return False
                        End If

                    Case 4
                        Try
                            A = InStr(ExtraeCampo(Pag("Fuente"), "", "dd/MM/yy"), ";")
                            InFuente = New System.Drawing.Font(Mid(ExtraeCampo(Pag("Fuente"), "", "dd/MM/yy"), 1, A - 1), CDbl(TextoNumerico(Mid(ExtraeCampo(Pag("Fuente"), "", "dd/MM/yy"), A + 1), "10", -1)))
                        Catch ex As Exception
                            MsgBox("La fuente indicada para el Indice '" & ExtraeCampo(Pag("Indice"), "", "dd/MM/yy") & "' no es válida seleccione otra fuente", MsgBoxStyle.Critical)
                            Return False
                        End Try
                End Select
            Next
        Next
        Return True
    End Function

    ''' <summary>
    ''' Returns the fixed literal drawn for a field name on printed and previewed sheets. Names not
    ''' listed, including the date, customer and quantity names handled by CampoDatos, return
    ''' Nothing.
    ''' </summary>
    Private Function TextoCampo(ByVal Campo As String) As String
        Select Case Campo
            Case "Codigo de Articulo" : Return "000001"
            Case "Familia" : Return "XXXXXXXXXXXXXXXXXXXXXXXXXXXXX"
            Case "Marca" : Return "XXXXXXXXXXXXXXXXXXXXXXXXXXXXX"
            Case "Nombre" : Return "XXXXXXXXXXXXXXXXXXXXXXXXX"
            Case "Descripcion" : Return "XXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXX"
            Case "Referencia del Fabricante" : Return "XXXXXXXXXXXXXXX"
            Case "Codigo Propio" : Return "XXXXXXXXXXXXXXX"
            Case "Codigo Propio (Codigo Barras)" : Return "XXXXXXXXXXXXXXX"
            Case "Coste Sin Iva" : Return "0,00"
            Case "Coste Iva Incluido" : Return "0,00"
            Case "Tipo de Iva de Compra" : Return "0,00"
            Case "Beneficio (%)" : Return "0"
            Case "Beneficio (€)" : Return "0,00"
            Case "Precio Sin Iva" : Return "0,00"
            Case "Tipo de Iva de Venta" : Return "0,00"
            Case "PVP" : Return "0,00"
            Case "PVP1" : Return "0,00"
            Case "PVP2" : Return "0,00"
            Case "PVP3" : Return "0,00"
            Case "Grupo de Tallas" : Return "001"
            Case "Nombre del Grupo de Tallas" : Return "XXXXXXXXXXXXXXXXXXXXXX"
            Case "Grupo de Colores" : Return "001"
            Case "Nombre del Grupo de Colores" : Return "XXXXXXXXXXXXXXXXXXXXXX"
            Case "Talla" : Return "XXX"
            Case "Color" : Return "XXX"
        End Select
    End Function

    Private Sub txtAlto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        FormatoTextBox(sender, 1)
    End Sub

    Private Sub txtAncho_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        FormatoTextBox(sender, 1)
    End Sub

    ''' <summary>
    ''' Sends the sheet straight to the label printer with the selected paper size, with the same
    ''' drawing as the preview but without CompruebaTabla's checks.
    ''' </summary>
    Private Sub Imprimir()
        cPosX.ColumnTexto.Hide()
        cPosY.ColumnTexto.Hide()
        cFuente.ColumnBoton.Hide()
        Documento.PrinterSettings.PrinterName = ImpresorasDef.ImpresoraEtiq
        Documento.DefaultPageSettings.PaperSize = CType(cmbTamañoPapel.SelectedItem, System.Drawing.Printing.PaperSize)
        Hoja = 0
        ' Print runs all PrintPage calls before returning, so resetting Hoja afterwards leaves the
        ' counter clean for the next job.
        Documento.Print()
        Hoja = 0
    End Sub

    ''' <summary>
    ''' Dispatches by button position in the toolbar. Positions not listed do nothing.
    ''' </summary>
    Private Sub Barra_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles Barra.ButtonClick
        Select Case Barra.Buttons.IndexOf(e.Button)
            Case 1 : Ok = False : Me.Close()
            Case 3 : Nuevo()
            Case 4 : Modificar()
            Case 5 : Guardar()
            Case 6 : Cancelar()
            Case 7 : Eliminar()
            Case 9 : Abrir()
            Case 11 : Previsualizar()
            Case 13 : Validar()
        End Select
    End Sub

    ''' <summary>
    ''' Returns the code currently in txtCodigo to the caller and closes the dialog.
    ''' </summary>
    Private Sub Validar()
        Ok = True
        NEtiqueta = txtCodigo.Text
        Me.Close()
    End Sub

    Private Sub txtCaracter_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        FormatoTextBox(sender, 55)
    End Sub

    Private Sub txtNombre_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    ''' <summary>
    ''' Read-only state: only New and Open stay enabled, and the general group box is disabled.
    ''' Callers re-enable Delete, Modify or Validate when a stored label is showing.
    ''' </summary>
    Private Sub Bloquear()
        btnNuevo.Enabled = True
        btnModificar.Enabled = False
        btnDeshacer.Enabled = False
        btnGuardar.Enabled = False
        btnEliminar.Enabled = False
        btnValidar.Enabled = False
        gbGeneral.Enabled = False
        btnAñadir.Enabled = False
        btnQuitar.Enabled = False
        btnAbrir.Enabled = True
    End Sub

    ''' <summary>
    ''' Edit state: Undo and Save are enabled, New and Open are disabled. Remove is enabled only if
    ''' Impresion has rows at the moment of the call.
    ''' </summary>
    Private Sub Desbloquear()
        btnNuevo.Enabled = False
        btnModificar.Enabled = False
        btnDeshacer.Enabled = True
        btnGuardar.Enabled = True
        btnEliminar.Enabled = False
        btnValidar.Enabled = False
        gbGeneral.Enabled = True
        btnAñadir.Enabled = True
        If Etiqueta.Impresion.Rows.Count > 0 Then
            btnQuitar.Enabled = True
        Else
            btnQuitar.Enabled = False
        End If
        btnAbrir.Enabled = False

    End Sub

    ''' <summary>
    ''' Empties every box and the field table. The first paper size and first available field are
    ''' selected again when the combos have items.
    ''' </summary>
    Private Sub Limpiar()
        'limpiamos todos los controles
        txtCodigo.Text = ""
        txtNombre.Text = ""
        If cmbTamañoPapel.Items.Count > 0 Then
            cmbTamañoPapel.SelectedIndex = 0
        End If

        txtMargenY.Text = ""
        txtMargenX.Text = ""
        txtEtiquetaY.Text = ""
        txtEtiquetaX.Text = ""
        txtFilas.Text = ""
        txtColumnas.Text = ""
        txtSeparacionY.Text = ""
        txtSeparacionX.Text = ""
        If cmbDisponibles.Items.Count > 0 Then
            cmbDisponibles.SelectedIndex = 0
        End If
        lblFuente.Text = ""
        Tabla.SetDataBinding(Nothing, "")
        Etiqueta.Impresion.Rows.Clear()
        Tabla.SetDataBinding(Etiqueta, "Impresion")
    End Sub


    ''' <summary>
    ''' Starts a new label. The form is unlocked and cleared, and the next code is taken as the
    ''' highest stored code plus one.
    ''' </summary>
    Private Sub Nuevo()
        Desbloquear()
        Dim Ds As System.Data.DataSet
        Ds = New System.Data.DataSet
        Limpiar()
        Modif = False
        ConsultaSQL("SELECT max(Codigo) from Etiquetas", Ds)
        ' Example: a stored maximum of "000041" gives CDbl 41 + 1 = 42, passed as "42" to
        ' RellenaCar with length 6 and "0". Abrir accepts only codes of length 6.
        txtCodigo.Text = RellenaCar(CStr(CDbl(ExtraeCampo(Ds.Tables(0).Rows(0).Item(0), "000000", "dd/MM/yy")) + 1), 6, "0")
        Ds.Clear()
        'pasamos el foco al campo Nombre
        SetFocus2(txtNombre)
    End Sub

    ''' <summary>
    ''' Unlocks the loaded label for editing. Modif makes Guardar skip the duplicate-name check, and
    ''' makes Cancelar reload from the database.
    ''' </summary>
    Private Sub Modificar()
        Desbloquear()
        Modif = True
        SetFocus2(txtNombre)
    End Sub

    ''' <summary>
    ''' After confirmation, an edit of a stored label is reverted by reloading it, and a new label
    ''' is discarded by clearing the form. Both paths lock the form first.
    ''' </summary>
    Private Sub Cancelar()
        If MsgBox("¿Desea cancelar los cambios efectuados?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            If Modif Then 'Está modificando un tipo de etiqueta existente
                Bloquear() 'bloquea los datos
                RellenaTipo() 'vuelve a poner los valores originales
                Modif = False
            Else 'está creando un tipo de etiqueta nuevo
                Bloquear() 'bloquea los datos
                Limpiar() 'limpia los datos
                Modif = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes the detail rows first and then the header row. The two statements run as separate
    ''' calls, not in one transaction.
    ''' </summary>
    Private Sub Eliminar()
        If MsgBox("¿Está seguro de eliminar el tipo de etiqueta?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            EjecutaSQL("delete from DetalleEtiquetas where Codigo='" & Replace(txtCodigo.Text, "'", "''") & "'", True)
            EjecutaSQL("delete from Etiquetas where Codigo='" & Replace(txtCodigo.Text, "'", "''") & "'", True)
            Limpiar()
            btnValidar.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the label chooser. A returned code of exactly six characters counts as a selection,
    ''' and the label is then loaded and can be validated.
    ''' </summary>
    Private Sub Abrir()
        Dim f As New dlgAbrirTipo
        f.Owner = Me
        f.ShowDialog()
        If Len(f.Codigo) = 6 Then 'se ha seleccionado un tipo de etiqueta
            Limpiar()
            txtCodigo.Text = f.Codigo
            RellenaTipo()
            btnValidar.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Loads the Etiquetas row for txtCodigo into the form, then reloads Impresion from
    ''' DetalleEtiquetas, including TextoPrevio.
    ''' </summary>
    Private Sub RellenaTipo()
        Dim Pag As DataRow
        Dim Ds As New DataSet
        Dim InFuente As System.Drawing.Font

        ConsultaSQL("SELECT * FROM Etiquetas WHERE Codigo='" & Replace(txtCodigo.Text, "'", "''") & "'", Ds)
        If Ds.Tables(0).Rows.Count > 0 Then
            For Each Pag In Ds.Tables(0).Rows
                txtNombre.Text = ExtraeCampo(Pag("Nombre"), "", "dd/MM/yy")
                ' The stored paper name is matched exactly against the current printer's sizes. If
                ' there is no match, the first size is used.
                cmbTamañoPapel.SelectedIndex = cmbTamañoPapel.FindStringExact(ExtraeCampo(Pag("Papel"), "", "dd/MM/yy"))
                If cmbTamañoPapel.SelectedIndex < 0 And cmbTamañoPapel.Items.Count > 0 Then
                    cmbTamañoPapel.SelectedIndex = 0
                End If

                txtMargenY.Text = ExtraeCampo(Pag("MargenY"), 0, "dd/MM/yy")
                txtMargenX.Text = ExtraeCampo(Pag("MargenX"), 0, "dd/MM/yy")
                txtEtiquetaY.Text = ExtraeCampo(Pag("EtiquetaY"), 0, "dd/MM/yy")
                txtEtiquetaX.Text = ExtraeCampo(Pag("EtiquetaX"), 0, "dd/MM/yy")
                txtFilas.Text = ExtraeCampo(Pag("Filas"), 0, "dd/MM/yy")
                txtColumnas.Text = ExtraeCampo(Pag("Columnas"), 0, "dd/MM/yy")
                txtSeparacionY.Text = ExtraeCampo(Pag("SeparacionY"), 0, "dd/MM/yy")
                txtSeparacionX.Text = ExtraeCampo(Pag("SeparacionX"), 0, "dd/MM/yy")
                ' The stored default font is applied only if it parses. Otherwise lblFuente keeps
                ' its previous text.
                If CompruebaFuente(ExtraeCampo(Pag("Fuente"), "", "dd/MM/yy")) Then
                    lblFuente.Text = ExtraeCampo(Pag("Fuente"), "", "dd/MM/yy")
                    InFuente = LeerFuente(lblFuente.Text)
                    If InFuente IsNot Nothing Then
                        lblFuente.Font = New System.Drawing.Font(InFuente.Name, InFuente.Size)
                    End If
                End If
            Next
            btnEliminar.Enabled = True
            btnModificar.Enabled = True
        End If
        Tabla.SetDataBinding(Nothing, "")
        Etiqueta.Impresion.Rows.Clear()
        ' With no header row found, this still runs and leaves the grid with whatever detail rows
        ' exist for the code.
        ConsultaSQL4("SELECT Indice, Nombre, PosX, PosY, Fuente, TextoPrevio FROM DetalleEtiquetas WHERE Codigo='" & Replace(txtCodigo.Text, "'", "''") & "'", Etiqueta, "Impresion")
        Tabla.SetDataBinding(Etiqueta, "Impresion")
    End Sub

    Private Sub cmbImpresoras_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        cmbTamañoPapel.Items.Clear()
    End Sub

    ''' <summary>
    ''' Keeps the printer's default page size in step with the combo, so Documento always uses the
    ''' visible choice.
    ''' </summary>
    Private Sub cmbTamañoPapel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTamañoPapel.SelectedIndexChanged
        If cmbTamañoPapel.SelectedIndex >= 0 Then
            Documento.PrinterSettings.DefaultPageSettings.PaperSize = CType(cmbTamañoPapel.SelectedItem, System.Drawing.Printing.PaperSize)
        End If
    End Sub


    ''' <summary>
    ''' Paints the cells of the grid's current row DodgerBlue and all other rows white, for every
    ''' column that raises SetCellFormat.
    ''' </summary>
    Private Sub FormatGridRow(ByVal sender As Object, ByVal e As DataGridFormatCellEventArgs) Handles cIndice.SetCellFormat, cNombre.SetCellFormat, cPosX.SetCellFormat, cPosY.SetCellFormat, cFuente.SetCellFormat
        If e.Row = Tabla.CurrentRowIndex Then
            e.BackBrush = currentRowBackBrush
        Else
            e.BackBrush = NoBackBrush
        End If
    End Sub

    ''' <summary>
    ''' When the current cell lands in the Indice or Nombre column, its edit box is hidden. Those
    ''' two columns are changed only through the Add and Remove buttons.
    ''' </summary>
    Private Sub Tabla_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.CurrentCellChanged
        If Tabla.CurrentCell.ColumnNumber = 0 Then
            cIndice.TextBox.Hide()
        End If
        If Tabla.CurrentCell.ColumnNumber = 1 Then
            cNombre.TextBox.Hide()
        End If
    End Sub

    Private Sub cmbDisponibles_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDisponibles.SelectedIndexChanged

    End Sub

    Private Sub Tabla_Navigate(ByVal sender As Object, ByVal ne As System.Windows.Forms.NavigateEventArgs) Handles Tabla.Navigate

    End Sub

    Private Sub ppdImpresion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ppdImpresion.Load

    End Sub

    ''' <summary>
    ''' The six layout boxes all pass 6 to FormatoTextBox. Guardar separately requires each of them
    ''' to pass IsNumeric.
    ''' </summary>
    Private Sub txtSeparacionY_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSeparacionY.TextChanged
        FormatoTextBox(sender, 6)
    End Sub

    Private Sub txtMargenY_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMargenY.TextChanged
        FormatoTextBox(sender, 6)
    End Sub

    Private Sub txtMargenX_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMargenX.TextChanged
        FormatoTextBox(sender, 6)
    End Sub

    Private Sub txtEtiquetaY_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEtiquetaY.TextChanged
        FormatoTextBox(sender, 6)
    End Sub

    Private Sub txtEtiquetaX_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEtiquetaX.TextChanged
        FormatoTextBox(sender, 6)
    End Sub

    Private Sub txtSeparacionX_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSeparacionX.TextChanged
        FormatoTextBox(sender, 6)
    End Sub

End Class
