''' <summary>
''' Manages the brand records in the Marcas table through a list view, with add, modify and delete
''' actions that write to the database straight away, and an optional picture per brand kept in
''' ImagenesMarca. When VersionTPV is 3, 5 or 6, add and modify use dlgAñadirMarcaPubs and store
''' button colours and a MostrarTPV flag; otherwise they use dlgAñadirMarca and store a PasarAWeb
''' flag. The Imagen1 field carries the picture: CargarImagen fills it before a modify dialog opens,
''' the add and modify handlers replace it with the dialog's choice, and GuardarImagen writes it
''' out. GeneraTabla rebuilds the list and disables Quitar and Modificar until
''' lstMarcas_SelectedIndexChanged sees a selection.
''' </summary>
Public Class frmMarcas
    Inherits System.Windows.Forms.Form
#Region " Código generado por el Diseñador de Windows Forms "

    ''' <summary>
    ''' Picture shared across calls. GuardarImagen saves whatever it holds, so the add and modify
    ''' handlers always assign it before calling GuardarImagen.
    ''' </summary>
    Private Imagen1 As Image

#End Region

    ''' <summary>
    ''' Every action has already run its SQL, so closing the form has nothing left to save.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' A width of zero hides the cPasarAWeb column, though GeneraTabla still fills that sub-item
    ''' for each row.
    ''' </summary>
    Private Sub frmMarcas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.cPasarAWeb.Width = 0
        CambiarEstilo(Me)
        GeneraTabla()
    End Sub

    ''' <summary>
    ''' The proposed code is MAX+1 shown as four digits, for example a highest code of 0041 gives 42
    ''' and then "0042". An aggregate query returns one row even on an empty table, so the Else
    ''' branch runs only if no row comes back. A code of zero or less is then reset to "0001".
    ''' </summary>
    Private Sub btnAñadir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAñadir.Click
        If VersionTPV = 3 Or VersionTPV = 5 Or VersionTPV = 6 Then
            Dim rs As New DataSet
            Dim DAñadirMarca As New dlgAñadirMarcaPubs
            Dim fila As DataRow
            Dim TamañoImagen1 As Long
            Dim TamañoImagen2 As Long
            DAñadirMarca.Owner = Me
            'Buscamos el ultimo código de Marca
            ConsultaSQL("SELECT MAX(CAST(Codigo as INT))+1 FROM Marcas", rs)
            If rs.Tables(0).Rows.Count > 0 Then
                For Each fila In rs.Tables(0).Rows
                    DAñadirMarca.lblCodigo.Text = Format(ExtraeCampo(fila(0), 0, "dd/MM/yy"), "0000")
                Next
            Else
                DAñadirMarca.lblCodigo.Text = "0001"
            End If
            If CInt(DAñadirMarca.lblCodigo.Text) <= 0 Then DAñadirMarca.lblCodigo.Text = "0001"
            ' Codes past 9999 format as five digits, for example 10000 gives "10000", and the add
            ' then stops without a message.
            If Len(DAñadirMarca.lblCodigo.Text) <> 4 Then Exit Sub
            DAñadirMarca.Modificar = False
            DAñadirMarca.ShowDialog()
            If DAñadirMarca.Aceptar Then
                ' When the dialog has a second picture, both are compared by pixel area and the
                ' smaller is kept. For example, 800×600 gives 480000 against 200×150 gives 30000,
                ' so the 200×150 picture shown in the dialog is chosen. On a tie Imagen1 wins.
                If Not DAñadirMarca.Imagen1 Is Nothing Then
                    TamañoImagen1 = (DAñadirMarca.Imagen1.Size.Height * DAñadirMarca.Imagen1.Size.Width)
                    TamañoImagen2 = (DAñadirMarca.Imagen.Image.Size.Height * DAñadirMarca.Imagen.Image.Size.Width)
                    If TamañoImagen1 > TamañoImagen2 Then
                        Imagen1 = DAñadirMarca.Imagen.Image
                    Else
                        Imagen1 = DAñadirMarca.Imagen1
                    End If
                Else
                    Imagen1 = DAñadirMarca.Imagen.Image
                End If
                ' Colours are stored as their ToArgb integers written as text, the flag as '1' or
                ' '0', and apostrophes in the name are doubled. The brand row must exist before
                ' GuardarImagen adds its picture.
                EjecutaSQL("INSERT INTO Marcas(Codigo,Marca,MostrarTPV,CFondoBoton,CTextoBoton) " & _
                            "VALUES('" & DAñadirMarca.lblCodigo.Text & "','" & Replace(Trim(DAñadirMarca.txtMarca.Text), "'", "''") & "','" & IIf(DAñadirMarca.ckMostrarEnTpv.Checked, "1", "0") & "','" & DAñadirMarca.lblColorFondo.BackColor.ToArgb & "','" & DAñadirMarca.lblColorTexto.BackColor.ToArgb & "')", True)
                'Guardar Imagen
                GuardarImagen(DAñadirMarca.lblCodigo.Text)
                ' The list is rebuilt from the database, so the new row appears in order.
                GeneraTabla()
                Me.lstMarcas.Sort()
            End If
        Else
            ' Same code numbering and picture choice as above, but this dialog edits only the name
            ' and the web flag.
            Dim rs As New DataSet
            Dim DAñadirMarca As New dlgAñadirMarca
            Dim fila As DataRow
            Dim TamañoImagen1 As Long
            Dim TamañoImagen2 As Long
            DAñadirMarca.Owner = Me
            'Buscamos el ultimo código de Marca
            ConsultaSQL("SELECT MAX(CAST(Codigo as INT))+1 FROM Marcas", rs)
            If rs.Tables(0).Rows.Count > 0 Then
                For Each fila In rs.Tables(0).Rows
                    DAñadirMarca.lblCodigo.Text = Format(ExtraeCampo(fila(0), 0, "dd/MM/yy"), "0000")
                Next
            Else
                DAñadirMarca.lblCodigo.Text = "0001"
            End If
            If CInt(DAñadirMarca.lblCodigo.Text) <= 0 Then DAñadirMarca.lblCodigo.Text = "0001"
            If Len(DAñadirMarca.lblCodigo.Text) <> 4 Then Exit Sub
            DAñadirMarca.Modificar = False
            DAñadirMarca.ShowDialog()
            If DAñadirMarca.Aceptar Then
                If Not DAñadirMarca.Imagen1 Is Nothing Then
                    TamañoImagen1 = (DAñadirMarca.Imagen1.Size.Height * DAñadirMarca.Imagen1.Size.Width)
                    TamañoImagen2 = (DAñadirMarca.Imagen.Image.Size.Height * DAñadirMarca.Imagen.Image.Size.Width)
                    If TamañoImagen1 > TamañoImagen2 Then
                        Imagen1 = DAñadirMarca.Imagen.Image
                    Else
                        Imagen1 = DAñadirMarca.Imagen1
                    End If
                Else
                    Imagen1 = DAñadirMarca.Imagen.Image
                End If
                EjecutaSQL("INSERT INTO Marcas(Codigo,Marca,PasarAWeb) " & _
                            "VALUES('" & DAñadirMarca.lblCodigo.Text & "','" & Replace(Trim(DAñadirMarca.txtMarca.Text), "'", "''") & "','" & IIf(DAñadirMarca.ckMostrarEnWEB.Checked, "1", "0") & "')", True)
                'Guardar Imagen
                GuardarImagen(DAñadirMarca.lblCodigo.Text)
                ' Instead of rebuilding the list, this branch appends the new row at the end and
                ' leaves the button states as they were.
                Dim NuevoItem As ListViewItem
                NuevoItem = Me.lstMarcas.Items.Add(DAñadirMarca.lblCodigo.Text)
                NuevoItem.SubItems.Add(DAñadirMarca.txtMarca.Text)
                ' Uses the same "Si"/"No" text as GeneraTabla, because btnModificar reads this
                ' column back to set the web check box.
                NuevoItem.SubItems.Add(IIf(DAñadirMarca.ckMostrarEnWEB.Checked, "Si", "No"))
            End If
        End If
    End Sub

    Private Sub txtMarca_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Me.btnAñadir.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Refuses to delete while any Articulos row uses the brand code, and only asks the database
    ''' once the user has confirmed.
    ''' </summary>
    Private Sub btnQuitar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuitar.Click
        Dim rs As New DataSet
        If Me.lstMarcas.SelectedItems.Count <= 0 Then Exit Sub
        If MsgBox("Se va a eliminar la Marca seleccionada, ¿Desea Continuar?", vbYesNo) <> MsgBoxResult.Yes Then Exit Sub
        ConsultaSQL("SELECT * FROM Articulos WHERE CodigoMarca='" & Trim(Me.lstMarcas.SelectedItems(0).Text) & "'", rs)
        If rs.Tables(0).Rows.Count > 0 Then
            MsgBox("No se puede eliminar la Marca porque se encuentra ligada a un artículo", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        EjecutaSQL("DELETE Marcas WHERE Codigo='" & Trim(Me.lstMarcas.SelectedItems(0).Text) & "'", True)
        Me.lstMarcas.Items.Remove(Me.lstMarcas.SelectedItems(0))
        Me.lstMarcas.Focus()
    End Sub

    ''' <summary>
    ''' btnModificar reads SelectedItems(0) without checking, so it relies on this handler keeping
    ''' it disabled when nothing is selected.
    ''' </summary>
    Private Sub lstMarcas_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstMarcas.SelectedIndexChanged
        If lstMarcas.SelectedItems.Count <= 0 Then
            Me.btnQuitar.Enabled = False
            Me.btnModificar.Enabled = False
        Else
            Me.btnQuitar.Enabled = True
            Me.btnModificar.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' CargarImagen runs first, so Imagen1 holds the stored picture, or Nothing, before the dialog
    ''' shows it.
    ''' </summary>
    Private Sub btnModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificar.Click
        If VersionTPV = 3 Or VersionTPV = 5 Or VersionTPV = 6 Then
            'Cargar Imagen 
            CargarImagen()

            Dim rs As New DataSet
            Dim DAñadirMarca As New dlgAñadirMarcaPubs
            Dim fila As DataRow
            Dim TamañoImagen1 As Long
            Dim TamañoImagen2 As Long

            DAñadirMarca.Owner = Me
            DAñadirMarca.lblCodigo.Text = Me.lstMarcas.SelectedItems(0).Text
            DAñadirMarca.txtMarca.Text = Me.lstMarcas.SelectedItems(0).SubItems(1).Text
            DAñadirMarca.Imagen.Image = Imagen1
            ConsultaSQL("SELECT CFondoBoton,CTextoBoton,MostrarTPV FROM Marcas WHERE Codigo='" & Me.lstMarcas.SelectedItems(0).Text & "'", rs)
            If rs.Tables(0).Rows.Count > 0 Then
                For Each fila In rs.Tables(0).Rows
                    ' If ExtraeCampo hands back its fallback, -1 is ARGB 0xFFFFFFFF (opaque white)
                    ' for the background and -16777216 is 0xFF000000 (opaque black) for the text.
                    DAñadirMarca.lblColorFondo.BackColor = Color.FromArgb(ExtraeCampo(fila(0), -1, "dd/MM/yy"))
                    DAñadirMarca.btnColorBoton.BackColor = DAñadirMarca.lblColorFondo.BackColor
                    DAñadirMarca.lblColorTexto.BackColor = Color.FromArgb(ExtraeCampo(fila(1), -16777216, "dd/MM/yy"))
                    DAñadirMarca.btnColorBoton.ForeColor = DAñadirMarca.lblColorTexto.BackColor
                    DAñadirMarca.ckMostrarEnTpv.Checked = ExtraeCampo(fila("MostrarTPV"), True, "dd/MM/yy")
                Next
            End If
            If Len(DAñadirMarca.lblCodigo.Text) <> 4 Then Exit Sub
            DAñadirMarca.Modificar = True
            DAñadirMarca.ShowDialog()
            If DAñadirMarca.Aceptar Then
                If Not DAñadirMarca.Imagen1 Is Nothing Then
                    TamañoImagen1 = (DAñadirMarca.Imagen1.Size.Height * DAñadirMarca.Imagen1.Size.Width)
                    TamañoImagen2 = (DAñadirMarca.Imagen.Image.Size.Height * DAñadirMarca.Imagen.Image.Size.Width)
                    If TamañoImagen1 > TamañoImagen2 Then
                        Imagen1 = DAñadirMarca.Imagen.Image
                    Else
                        Imagen1 = DAñadirMarca.Imagen1
                    End If
                Else
                    Imagen1 = DAñadirMarca.Imagen.Image
                End If
                ' Codigo is the key and is never edited, so the WHERE clause matches the row that
                ' was loaded.
                EjecutaSQL("UPDATE Marcas SET Marca='" & Replace(Trim(DAñadirMarca.txtMarca.Text), "'", "''") & "', " & _
                            " CFondoBoton='" & DAñadirMarca.lblColorFondo.BackColor.ToArgb & "', " & _
                            " CTextoBoton='" & DAñadirMarca.lblColorTexto.BackColor.ToArgb & "', " & _
                            " MostrarTPV='" & IIf(DAñadirMarca.ckMostrarEnTpv.Checked, "1", "0") & "' " & _
                            " WHERE Codigo='" & DAñadirMarca.lblCodigo.Text & "'", True)
                'Guardar Imagen
                GuardarImagen(DAñadirMarca.lblCodigo.Text)
                GeneraTabla()
                Me.lstMarcas.Sort()
            End If
        Else
            'Cargar Imagen 
            CargarImagen()

            Dim rs As New DataSet
            Dim DAñadirMarca As New dlgAñadirMarca
            Dim TamañoImagen1 As Long
            Dim TamañoImagen2 As Long

            DAñadirMarca.Owner = Me
            DAñadirMarca.lblCodigo.Text = Me.lstMarcas.SelectedItems(0).Text
            DAñadirMarca.txtMarca.Text = Me.lstMarcas.SelectedItems(0).SubItems(1).Text
            ' Any text other than "No" in the third column ticks the web box.
            DAñadirMarca.ckMostrarEnWEB.Checked = IIf(Me.lstMarcas.SelectedItems(0).SubItems(2).Text = "No", False, True)
            DAñadirMarca.Imagen.Image = Imagen1
            If Len(DAñadirMarca.lblCodigo.Text) <> 4 Then Exit Sub
            DAñadirMarca.Modificar = True
            DAñadirMarca.ShowDialog()
            If DAñadirMarca.Aceptar Then
                If Not DAñadirMarca.Imagen1 Is Nothing Then
                    TamañoImagen1 = (DAñadirMarca.Imagen1.Size.Height * DAñadirMarca.Imagen1.Size.Width)
                    TamañoImagen2 = (DAñadirMarca.Imagen.Image.Size.Height * DAñadirMarca.Imagen.Image.Size.Width)
                    If TamañoImagen1 > TamañoImagen2 Then
                        Imagen1 = DAñadirMarca.Imagen.Image
                    Else
                        Imagen1 = DAñadirMarca.Imagen1
                    End If
                Else
                    Imagen1 = DAñadirMarca.Imagen.Image
                End If
                EjecutaSQL("UPDATE Marcas SET Marca='" & Replace(Trim(DAñadirMarca.txtMarca.Text), "'", "''") & "', PasarAWeb='" & IIf(DAñadirMarca.ckMostrarEnWEB.Checked, "1", "0") & "' WHERE Codigo='" & DAñadirMarca.lblCodigo.Text & "'", True)
                'Guardar Imagen
                GuardarImagen(DAñadirMarca.lblCodigo.Text)
                ' Rebuilding the list picks up a renamed brand in its new place, since GeneraTabla
                ' orders by Marca.
                GeneraTabla()
                Me.lstMarcas.Sort()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rows come back sorted by name. The first two columns are read by position, so they depend on
    ''' Codigo and Marca being the first two columns of Marcas. PasarAWeb is read by name in both
    ''' modes.
    ''' </summary>
    Private Sub GeneraTabla()
        Dim rs As New DataSet
        Dim fila As DataRow
        ' Because the list is cleared first, this counter always equals the index of the item just
        ' added.
        Dim ContadorFila As Integer
        ConsultaSQL("SELECT * FROM Marcas ORDER BY Marca", rs)
        ContadorFila = 0
        Me.lstMarcas.Items.Clear()
        For Each fila In rs.Tables(0).Rows
            Me.lstMarcas.Items.Add(ExtraeCampo(fila(0), "", "dd/MM/yy"))
            Me.lstMarcas.Items(ContadorFila).SubItems.Add(ExtraeCampo(fila(1), "", "dd/MM/yy"))
            Me.lstMarcas.Items(ContadorFila).SubItems.Add(IIf(ExtraeCampo(fila("PasarAWeb"), True, "dd/MM/yy"), "Si", "No"))
            ContadorFila = ContadorFila + 1
        Next
        Me.lstMarcas.Focus()
        ' Clearing the items drops any selection, so both buttons start disabled.
        Me.btnQuitar.Enabled = False
        Me.btnModificar.Enabled = False
    End Sub

    ''' <summary>
    ''' Loads the first picture row for the selected brand into Imagen1. If there is no row, or the
    ''' cast or decode fails, Imagen1 becomes Nothing and the dialog opens with no picture.
    ''' </summary>
    Private Sub CargarImagen()
        Dim rsimagen As New DataSet

        ConsultaSQL("SELECT * FROM ImagenesMarca where CodMarca='" & Me.lstMarcas.SelectedItems(0).Text & "'", rsimagen)
        If rsimagen.Tables(0).Rows.Count > 0 Then
            Application.DoEvents()
            Try
                Dim MyData As Byte() = Nothing
                Dim Tamaño As Integer
                MyData = CType(rsimagen.Tables(0).Rows(0).Item("Imagen"), Byte())
                Tamaño = Nothing
                Tamaño = MyData.GetUpperBound(0)
                ' The stream is not closed, because an Image made by Image.FromStream needs its
                ' stream to stay open for the image's lifetime.
                Dim stmBLOBData As New IO.MemoryStream(MyData)
                Imagen1 = Image.FromStream(stmBLOBData)
            Catch ex As Exception
                Imagen1 = Nothing
            End Try
        Else
            Imagen1 = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Deletes any stored image and then inserts Imagen1 if it is set, so saving with no image
    ''' removes the stored one. The image is re-encoded as JPEG on every save. On an error the user is
    ''' told and the delete is not committed, and the connection is closed in Finally whatever happens.
    ''' </summary>
    Private Sub GuardarImagen(ByVal CodMarca As String)
        Dim mySQL As String
        'Borramos la imagen que hubiese 
        Dim CommandBorrar As New SqlClient.SqlCommand("DELETE from ImagenesMarca WHERE CodMarca=@CodMarca", Conexion)
        Dim paramCodMarca As New SqlClient.SqlParameter("@CodMarca", SqlDbType.Char, 6)
        paramCodMarca.Value = CodMarca
        CommandBorrar.Parameters.Add(paramCodMarca)
        Dim Transaccion As SqlClient.SqlTransaction = Nothing
        Try
            Conexion.Open()
            ' Delete and insert share one transaction; closing the connection uncommitted rolls it back.
            Transaccion = Conexion.BeginTransaction()
            CommandBorrar.Transaction = Transaccion
            CommandBorrar.ExecuteNonQuery()
            If Not Imagen1 Is Nothing Then

                ' The picture is stored as JPEG, so any format it was loaded in is replaced.
                Dim stmBLOBData As New IO.MemoryStream
                'Save the file to a MemoryStream.
                Imagen1.Save(stmBLOBData, System.Drawing.Imaging.ImageFormat.Jpeg)

                'Create a byte array large enough to hold the file data. 
                Dim MyData(CInt(stmBLOBData.Length - 1)) As Byte
                ' Save leaves the stream positioned at its end, so without rewinding, Read would
                ' copy nothing.
                stmBLOBData.Position = 0
                'Read file data into the byte array 
                stmBLOBData.Read(MyData, 0, stmBLOBData.Length)

                ' Define a parameter for each field 
                Dim ParamFotoPib As New SqlClient.SqlParameter("@Imagen", SqlDbType.Image)

                'Assign a value to each field. Could use Text value fields instead 
                mySQL = "INSERT INTO ImagenesMarca" & _
                " (CodMarca,Imagen) VALUES (@CodMarca,@Imagen)"

                ParamFotoPib.Value = MyData

                'Assign the parameter values to the command object 
                CommandBorrar.Parameters.Add(ParamFotoPib)
                CommandBorrar.CommandText = mySQL
                CommandBorrar.ExecuteNonQuery()

            End If
            ' Reached only when the delete and, if a picture is set, the insert have both
            ' succeeded.
            Transaccion.Commit()
        Catch ex As Exception
            ' The error is only shown to the user. The brand row the caller already wrote stays as
            ' saved.
            MsgBox("No se pudo guardar la imagen de la Marca: " & ex.Message, MsgBoxStyle.Exclamation)

        Finally
            ' Runs whether or not the commit happened, so the next call can open the shared
            ' connection again.
            Conexion.Close()
        End Try

    End Sub

End Class
