Imports System.Data
Imports System.IO

''' <summary>
''' Lists product families and adds, edits or deletes them. Versions 3, 5 and 6 handle button
''' colours and the till flag; other versions handle the web flag instead.
''' </summary>
Public Class frmFamilias
    Private Imagen1 As Image

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Me.Close()
    End Sub

    Private Sub frmFamilias_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Width 0 hides the web column, but its "Si"/"No" text is still read when a family is
        ' edited.
        Me.cPasarAWeb.Width = 0
        CambiarEstilo(Me)
        GeneraTabla()
    End Sub

    Private Sub btnAñadir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAñadir.Click
        Dim Tabla As New DataSet
        Dim Rs As DataRow
        Dim i As Long, l As Long

        If VersionTPV = 3 Or VersionTPV = 5 Or VersionTPV = 6 Then
            Dim f As New dlgAñadirFamiliaPubs
            f.Owner = Me

            ' MAX over an empty table still returns one row holding NULL, so Rows.Count is 1 and
            ' ExtraeCampo falls back to its default 0.
            ConsultaSQL("SELECT MAX(CAST(Codigo as INT))+1 FROM Familias", Tabla)
            If Tabla.Tables(0).Rows.Count > 0 Then
                For Each Rs In Tabla.Tables(0).Rows
                    ' The next code is padded to four digits, e.g. MAX 11 + 1 = 12 gives "0012".
                    f.lblCodigo.Text = Format(ExtraeCampo(Rs.Item(0), 0, "dd/MM/yy"), "0000")
                Next
            Else
                f.lblCodigo.Text = "0001"
            End If

            ' An empty table gives 0, formatted as "0000", which is reset here to the first code.
            If CInt(f.lblCodigo.Text) <= 0 Then
                f.lblCodigo.Text = "0001"
            End If

            ' MODIFICACION PARA TAMAÑO DE CODIGOS DE FAMILIAS
            If Len(f.lblCodigo.Text) <> 4 Then
                ' Codes above 9999 have five characters and stop here with no message.
                ' ImagenesFam.CodFamilia is bound as Char(4) in GuardarImagen.
                Exit Sub
            End If
            f.Modificar = False

            f.ShowDialog()

            If f.Aceptar = True Then
                If Not f.Imagen1 Is Nothing Then ' La imagen del contendor esta vacia
                    ' Se obtiene el area de la imagen que esta búsqueda
                    i = f.Imagen1.Size.Height * f.Imagen1.Size.Width
                    ' Se obtiene el área de la imagen del contenedor
                    l = f.Imagen.Image.Size.Height * f.Imagen.Image.Size.Width
                    ' Se justifica la imagen dando prioridad a la búsqueda
                    If i > l Then
                        ' The image with the smaller area is kept. For example, 800x600 (480000)
                        ' against 200x150 (30000) keeps the 200x150 picture.
                        Me.Imagen1 = f.Imagen.Image
                    Else
                        Me.Imagen1 = f.Imagen1
                    End If
                Else 'si la imagen del contendor de encuentra vacía
                    Me.Imagen1 = f.Imagen.Image
                End If

                ' Colours are stored as signed ARGB integers in text; opaque white is -1.
                ' PasarAWeb is not written in this branch.
                EjecutaSQL("INSERT INTO Familias(Codigo,Familia,MostrarTPV,CFondoBoton,CTextoBoton)" & _
                            " VALUES('" & f.lblCodigo.Text & "','" & Replace(Trim(f.txtFamilia.Text), "'", "''") & "','" & IIf(f.ckMostrarEnTpv.Checked = True, "1", "0") & "','" _
                            & f.lblColorFondo.BackColor.ToArgb & "','" & f.lblColorTexto.BackColor.ToArgb & "')", True)

                ' Must run after Me.Imagen1 is set, because GuardarImagen saves that field.
                GuardarImagen(f.lblCodigo.Text)
                ' The list is rebuilt from the database, so the new row appears in order.
                GeneraTabla()
                Me.lstFamilias.Sort()
            End If
        Else
            Dim frm As New dlgAñadirFamilia
            frm.Owner = Me

            ConsultaSQL("SELECT MAX(CAST(Codigo as INT))+1 FROM Familias", Tabla)
            If Tabla.Tables(0).Rows.Count > 0 Then
                For Each Rs In Tabla.Tables(0).Rows
                    frm.txtNFamilia.Text = Format(ExtraeCampo(Rs.Item(0), 0, "dd/MM/yy"), "0000")
                Next
            Else
                frm.txtNFamilia.Text = "0001"
            End If
            If CInt(frm.txtNFamilia.Text) <= 0 Then frm.txtNFamilia.Text = "0001"

            ' MODIFICACION PARA TAMAÑO DE CODIGOS DE FAMILIAS
            If Len(frm.txtNFamilia.Text) <> 4 Then
                Exit Sub
            End If
            frm.Modificar = False
            frm.txtNFamilia.Tag = ""

            frm.ShowDialog()

            If frm.Aceptar = True Then
                If Not frm.Imagen1 Is Nothing Then ' La imagen del contendor esta vacia
                    ' Se obtiene el area de la imagen que esta búsqueda
                    i = frm.Imagen1.Size.Height * frm.Imagen1.Size.Width
                    ' Se obtiene el área de la imagen del contenedor
                    l = frm.Imagen.Image.Size.Height * frm.Imagen.Image.Size.Width
                    ' Se justifica la imagen dando prioridad a la búsqueda
                    If i > l Then
                        Me.Imagen1 = frm.Imagen.Image
                    Else
                        Me.Imagen1 = frm.Imagen1
                    End If
                Else 'si la imagen del contendor de encuentra vacía
                    Me.Imagen1 = frm.Imagen.Image
                End If

                ' MODIFICADO: EL NUEVO CAMPO "PasarAWeb"
                EjecutaSQL("INSERT INTO Familias(Codigo,Familia,PasarAWeb)" & _
                            " VALUES('" & frm.txtNFamilia.Text & "','" & Replace(Trim(frm.txtFamilia.Text), "'", "''") & "','" & IIf(frm.ckMostrarEnWEB.Checked = True, "1", "0") & "')", True)

                GuardarImagen(frm.txtNFamilia.Text)
                GeneraTabla()
                Me.lstFamilias.Sort()
            End If
        End If
    End Sub

    Private Sub txtFamilia_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Me.btnAñadir.Focus()
        End If
    End Sub

    Private Sub btnQuitar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuitar.Click
        Dim Tabla As New DataSet
        ' With no selection the delete does nothing.
        If Me.lstFamilias.SelectedItems.Count <= 0 Then Exit Sub
        If MsgBox("Se va a eliminar la familia seleccionada, ¿Desea Continuar?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Deletion is refused while any article has this family code.
            ConsultaSQL("SELECT * FROM Articulos WHERE CodigoFam='" & Trim(Me.lstFamilias.SelectedItems.Item(0).Text) & "'", Tabla)
            If Tabla.Tables(0).Rows.Count > 0 Then
                MsgBox("No se puede eliminar la familia porque se encuentra ligada a un artículo", vbExclamation)
                Exit Sub
            End If
            EjecutaSQL("DELETE Familias WHERE Codigo='" & Trim(Me.lstFamilias.SelectedItems.Item(0).Text) & "'", True)
            ' Only the deleted row is removed; the list is not reloaded.
            Me.lstFamilias.Items.Remove(Me.lstFamilias.SelectedItems.Item(0))
            Me.lstFamilias.Focus()
        End If

    End Sub

    Private Sub lstFamilias_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstFamilias.SelectedIndexChanged
        ' The edit and delete handlers read SelectedItems(0), so both buttons are enabled only
        ' while a row is selected.
        If Me.lstFamilias.SelectedItems.Count <= 0 Then
            Me.btnQuitar.Enabled = False
            Me.btnModificar.Enabled = False
        Else
            Me.btnQuitar.Enabled = True
            Me.btnModificar.Enabled = True
        End If
    End Sub

    Private Sub btnModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificar.Click
        Dim Tabla As New DataSet
        Dim Rs As DataRow
        Dim i As Long, l As Long

        If VersionTPV = 3 Or VersionTPV = 5 Or VersionTPV = 6 Then
            ' Loads Me.Imagen1 for the selected family before it is given to the dialog.
            CargarImagen()
            Dim frm As New dlgAñadirFamiliaPubs
            frm.Owner = Me

            frm.lblCodigo.Text = Me.lstFamilias.SelectedItems(0).Text
            frm.txtFamilia.Text = Me.lstFamilias.SelectedItems(0).SubItems.Item(1).Text
            frm.Imagen.Image = Me.Imagen1

            ' Codigo is expected to be unique; if several rows match, the last one wins.
            ConsultaSQL("SELECT CFondoBoton,CTextoBoton,MostrarTPV FROM Familias WHERE Codigo='" & Me.lstFamilias.SelectedItems(0).Text & "'", Tabla)
            If Tabla.Tables(0).Rows.Count > 0 Then
                For Each Rs In Tabla.Tables(0).Rows
                    ' A NULL background defaults to -1 (opaque white). A NULL text colour defaults
                    ' to -16777216 (&HFF000000, opaque black).
                    frm.lblColorFondo.BackColor = Color.FromArgb(ExtraeCampo(Rs.Item(0), -1, "dd/MM/yy"))
                    frm.btnColorBoton.BackColor = frm.lblColorFondo.BackColor
                    frm.lblColorTexto.BackColor = Color.FromArgb(ExtraeCampo(Rs.Item(1), -16777216, "dd/MM/yy"))
                    frm.btnColorBoton.ForeColor = frm.lblColorTexto.BackColor
                    ' A NULL MostrarTPV counts as shown on the till.
                    frm.ckMostrarEnTpv.Checked = ExtraeCampo(Rs.Item("MostrarTPV"), True, "dd/MM/yy")
                Next
            End If

            ' MODIFICACION PARA TAMAÑO DE CODIGOS DE FAMILIAS
            If Len(frm.lblCodigo.Text) <> 4 Then
                Exit Sub
            End If

            frm.Modificar = True

            frm.ShowDialog()

            If frm.Aceptar = True Then
                If Not frm.Imagen1 Is Nothing Then ' La imagen del contendor esta vacia
                    ' Se obtiene el area de la imagen que esta búsqueda
                    i = frm.Imagen1.Size.Height * frm.Imagen1.Size.Width
                    ' Se obtiene el área de la imagen del contenedor
                    l = frm.Imagen.Image.Size.Height * frm.Imagen.Image.Size.Width
                    ' Se justifica la imagen dando prioridad a la búsqueda
                    If i > l Then
                        Me.Imagen1 = frm.Imagen.Image
                    Else
                        Me.Imagen1 = frm.Imagen1
                    End If
                Else 'si la imagen del contendor de encuentra vacía
                    Me.Imagen1 = frm.Imagen.Image
                End If

                Dim st As String = "UPDATE Familias SET Familia='" & Replace(Trim(frm.txtFamilia.Text), "'", "''") & "', " & _
                    " CFondoBoton='" & frm.lblColorFondo.BackColor.ToArgb & "', " & _
                    " CTextoBoton='" & frm.lblColorTexto.BackColor.ToArgb & "', " & _
                    " MostrarTPV='" & IIf(frm.ckMostrarEnTpv.Checked = True, "1", "0") & "' " & _
                    " WHERE Codigo='" & frm.lblCodigo.Text & "'"

                EjecutaSQL(st, True)
                GuardarImagen(frm.lblCodigo.Text)
                ' Reloading shows the new description, clears the selection and disables the edit
                ' and delete buttons.
                GeneraTabla()
                Me.lstFamilias.Sort()
            End If
        Else
            CargarImagen()
            Dim frm As New dlgAñadirFamilia
            frm.Owner = Me

            frm.txtNFamilia.Text = Me.lstFamilias.SelectedItems(0).Text
            frm.txtNFamilia.Tag = Me.lstFamilias.SelectedItems(0).Text
            frm.txtFamilia.Text = Me.lstFamilias.SelectedItems(0).SubItems.Item(1).Text
            ' MODIFICADO: EL NUEVO CAMPO "PasarAWeb"
            frm.ckMostrarEnWEB.Checked = IIf(Me.lstFamilias.SelectedItems(0).SubItems.Item(2).Text = "No", False, True)
            frm.Imagen.Image = Me.Imagen1

            ' MODIFICACION PARA TAMAÑO DE CODIGOS DE FAMILIAS
            If Len(frm.txtNFamilia.Text) <> 4 Then
                Exit Sub
            End If

            frm.Modificar = True
            ' The code cannot change while editing, because it is the key in the WHERE clause and
            ' in ImagenesFam.
            frm.txtNFamilia.Enabled = False

            frm.ShowDialog()

            If frm.Aceptar = True Then
                If Not frm.Imagen1 Is Nothing Then ' La imagen del contendor esta vacia
                    ' Se obtiene el area de la imagen que esta búsqueda
                    i = frm.Imagen1.Size.Height * frm.Imagen1.Size.Width
                    ' Se obtiene el área de la imagen del contenedor
                    l = frm.Imagen.Image.Size.Height * frm.Imagen.Image.Size.Width
                    ' Se justifica la imagen dando prioridad a la búsqueda
                    If i > l Then
                        Me.Imagen1 = frm.Imagen.Image
                    Else
                        Me.Imagen1 = frm.Imagen1
                    End If
                Else 'si la imagen del contendor de encuentra vacía
                    Me.Imagen1 = frm.Imagen.Image
                End If
                ' MODIFICADO: EL NUEVO CAMPO "PasarAWeb"
                EjecutaSQL("UPDATE Familias SET Familia='" & Replace(Trim(frm.txtFamilia.Text), "'", "''") & "', " & _
                            "PasarAWeb='" & IIf(frm.ckMostrarEnWEB.Checked = True, "1", "0") & "' " & _
                            "WHERE Codigo='" & frm.txtNFamilia.Text & "'", True)
                GuardarImagen(frm.txtNFamilia.Text)
                GeneraTabla()
                Me.lstFamilias.Sort()
            End If
        End If
    End Sub

    Private Sub CargarImagen()
        Dim Tabla As New DataSet
        Dim tamaño As Integer
        Dim Imago() As Byte = Nothing
        Dim mstream As MemoryStream
        ' Needs a selected row. Only the first image row is used.
        ConsultaSQL("SELECT * FROM ImagenesFam where CodFamilia='" & Me.lstFamilias.SelectedItems(0).Text & "'", Tabla)
        If Tabla.Tables(0).Rows.Count > 0 Then
            System.Windows.Forms.Application.DoEvents()
            Try
                ' A NULL column or unreadable bytes leave Me.Imagen1 as Nothing, so the family
                ' later saves without an image unless the dialog supplies one.
                Imago = DirectCast(Tabla.Tables(0).Rows(0).Item("Imagen"), Byte())
                tamaño = 0
                tamaño = Imago.GetUpperBound(0)
                mstream = New System.IO.MemoryStream(Imago)
                ' The stream stays open because an Image created by FromStream needs its stream
                ' for as long as it lives.
                Me.Imagen1 = Image.FromStream(mstream)
            Catch ex As Exception
                Me.Imagen1 = Nothing
            End Try
        Else
            Me.Imagen1 = Nothing
        End If
    End Sub

    Private Sub GeneraTabla()
        Dim Tabla As New DataSet
        Dim Rs As DataRow
        Dim i As Integer = 0

        ' MODIFICADO: EL NUEVO CAMPO "PasarAWeb"
        ConsultaSQL("SELECT * FROM Familias ORDER BY Familia", Tabla)
        ' After clearing, i matches the index of each row added, so SubItems go on the right item.
        Me.lstFamilias.Items.Clear()
        For Each Rs In Tabla.Tables(0).Rows
            Me.lstFamilias.Items.Add(ExtraeCampo(Rs.Item(0), "", "dd/MM/yy"))
            Me.lstFamilias.Items(i).SubItems.Add(ExtraeCampo(Rs.Item(1), "", "dd/MM/yy"))
            ' A NULL PasarAWeb shows as "Si".
            Me.lstFamilias.Items(i).SubItems.Add(IIf(ExtraeCampo(Rs.Item("PasarAWeb"), True, "dd/MM/yy"), "Si", "No"))
            i = i + 1
        Next
        Me.lstFamilias.Focus()
        Me.btnQuitar.Enabled = False
        Me.btnModificar.Enabled = False
    End Sub

    ''' <summary>
    ''' Replaces the family's image: it deletes the old row, then inserts one only when Me.Imagen1
    ''' is set. On an error the user is told and the delete is not committed.
    ''' </summary>
    Private Sub GuardarImagen(ByVal CodFamilia As String)

        Dim cmd As New SqlClient.SqlCommand("DELETE from ImagenesFam WHERE CodFamilia=@CodFamilia", Conexion)
        cmd.Parameters.AddWithValue("@CodFamilia", CodFamilia)
        Dim Transaccion As SqlClient.SqlTransaction = Nothing
        Try
            ' Conexion is opened here and closed in Finally, so it must be closed when this is
            ' called.
            Conexion.Open()
            ' Delete and insert share one transaction; closing the connection uncommitted rolls it back.
            Transaccion = Conexion.BeginTransaction()
            cmd.Transaction = Transaccion
            cmd.ExecuteNonQuery()
            ' Se verifica que la imagen no esta vacia para guardar 
            If Not Me.Imagen1 Is Nothing Then
                Dim mstream As New System.IO.MemoryStream()
                Dim arrImage() As Byte
                Dim sql As String
                ' Every image is re-encoded as JPEG whatever its source format, so transparency is
                ' lost.
                Me.Imagen1.Save(mstream, System.Drawing.Imaging.ImageFormat.Jpeg)
                ' The upper bound is Length - 1, e.g. 2048 bytes gives indices 0 to 2047.
                ReDim arrImage(mstream.Length - 1)
                mstream.Position = 0
                mstream.Read(arrImage, 0, mstream.Length)
                Dim paramCodFamilia As New SqlClient.SqlParameter("@CodFamilia", SqlDbType.Char, 4)
                Dim paramImage As New SqlClient.SqlParameter("@Imagen", SqlDbType.Image)
                sql = "INSERT INTO ImagenesFam (CodFamilia,Imagen) VALUES (@CodFamilia,@Imagen)"
                paramImage.Value = arrImage
                paramCodFamilia.Value = CodFamilia
                ' Drops the DELETE parameter before the command is reused for the INSERT.
                cmd.Parameters.Clear()
                cmd.Parameters.Add(paramImage)
                cmd.Parameters.Add(paramCodFamilia)
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
            End If
            Transaccion.Commit()
        Catch myEX As Exception
            MsgBox("No se pudo guardar la imagen de la Familia: " & myEX.Message, MsgBoxStyle.Exclamation)
        Finally
            Conexion.Close()
        End Try

    End Sub
End Class
