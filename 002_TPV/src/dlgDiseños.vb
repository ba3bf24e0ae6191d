''' <summary>
''' Lists the Diseños table in lstDiseños (code plus name) and lets the user add, rename or delete
''' entries through a dlgAñadirDiseño dialog. Each accepted add or rename writes to the database and
''' then rebuilds the list through GeneraTabla, which disables Quitar and Modificar until a row is
''' selected again. New codes are four-digit strings built from the highest numeric code plus one.
''' Deleting is refused while any Articulos row still refers to the design's code.
''' </summary>
Public Class dlgDiseños

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Me.Close()
    End Sub

    Private Sub frmFamilias_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GeneraTabla()

    End Sub


    Private Sub btnAñadir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAñadir.Click
        Dim NuevoElemento As dlgAñadirDiseño
        Dim DatosAux As New DataSet
        Dim Fila As DataRow


        NuevoElemento = New dlgAñadirDiseño
        NuevoElemento.Owner = Me
        ' Codigo is stored as text, so it is cast to INT before taking the maximum; for example, a
        ' highest code of "0041" gives 42, which the "0000" format turns into "0042".
        ConsultaSQL("SELECT MAX(CAST(Codigo as INT))+1 FROM Diseños", DatosAux, 20)
        If DatosAux.Tables(0).Rows.Count > 0 Then
            For Each Fila In DatosAux.Tables(0).Rows
                NuevoElemento.lblCodigo.Text = Format(ExtraeCampo(Fila.Item(0), 0, "dd/MM/yy"), "0000")
            Next
        Else
            NuevoElemento.lblCodigo.Text = "0001"
        End If

        ' Any result of zero or below is replaced by "0001", so codes start at 1.
        If CInt(NuevoElemento.lblCodigo.Text) <= 0 Then
            NuevoElemento.lblCodigo.Text = "0001"
        End If

        ' Only codes of exactly four characters open the dialog; once the next number reaches
        ' 10000 it formats as five digits and nothing is added.
        If Len(NuevoElemento.lblCodigo.Text) = 4 Then
            NuevoElemento.Modificar = False
            NuevoElemento.ShowDialog()
            If NuevoElemento.Aceptar Then
                EjecutaSQL("INSERT INTO Diseños(Codigo,Diseño) VALUES('" & NuevoElemento.lblCodigo.Text & "','" & Trim(NuevoElemento.txtDiseño.Text).Replace("'", "''") & "')")
                ' Reloads from the database, which brings in the new design.
                GeneraTabla()
                lstDiseños.Sort()
            End If
        End If
        NuevoElemento.Dispose()
    End Sub

    Private Sub txtFamilia_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            btnAñadir.Focus()
        End If
    End Sub

    Private Sub btnQuitar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuitar.Click
        Dim DatosAux As New DataSet
        If lstDiseños.SelectedItems.Count <= 0 Then
            Exit Sub
        End If
        If MsgBox("Se va a eliminar el diseño seleccionado, ¿Desea Continuar?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Articulos.Diseño is matched against the selected item's text, which is the design
            ' code, so a design still used by an article cannot be removed.
            ConsultaSQL("SELECT * FROM Articulos WHERE Diseño='" & Trim(lstDiseños.SelectedItems(0).Text).Replace("'", "''") & "'", DatosAux, 20)
            If DatosAux.Tables(0).Rows.Count > 0 Then
                MsgBox("No se puede eliminar el diseño porque se encuentra ligado a un artículo", MsgBoxStyle.Exclamation)
                Exit Sub
            Else
                EjecutaSQL("DELETE Diseños WHERE Codigo='" & Trim(lstDiseños.SelectedItems(0).Text).Replace("'", "''") & "'")
                ' Only the deleted item is removed from the list, without a full reload, so the
                ' remaining order and contents stay as they were.
                lstDiseños.Items.Remove(lstDiseños.SelectedItems.Item(0))
                lstDiseños.Focus()
            End If
        End If
    End Sub

    Private Sub lstDiseños_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstDiseños.SelectedIndexChanged
        If lstDiseños.SelectedItems.Count <= 0 Then
            btnQuitar.Enabled = False
            btnModificar.Enabled = False
        Else
            btnQuitar.Enabled = True
            btnModificar.Enabled = True
        End If
    End Sub

    Private Sub btnModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificar.Click
        Dim NuevoElemento As dlgAñadirDiseño
        Dim DatosAux As New DataSet
        NuevoElemento = New dlgAñadirDiseño
        NuevoElemento.Owner = Me

        ' This reads the first selected item without checking for one, which relies on the button
        ' being enabled only while a row is selected.
        NuevoElemento.lblCodigo.Text = lstDiseños.SelectedItems(0).Text
        NuevoElemento.txtDiseño.Text = lstDiseños.SelectedItems(0).SubItems(1).Text

        If Len(NuevoElemento.lblCodigo.Text) = 4 Then
            NuevoElemento.Modificar = True
            NuevoElemento.ShowDialog()
            If NuevoElemento.Aceptar Then
                EjecutaSQL("UPDATE Diseños SET Diseño='" & Trim(NuevoElemento.txtDiseño.Text).Replace("'", "''") & "' WHERE Codigo='" & NuevoElemento.lblCodigo.Text.Replace("'", "''") & "'")
                GeneraTabla()
                lstDiseños.Sort()
            End If
        End If
        NuevoElemento.Dispose()
    End Sub

    Private Sub GeneraTabla()
        Dim DatosAux As New DataSet
        Dim Fila As DataRow
        Dim Total As Integer = 0
        ConsultaSQL("SELECT * FROM Diseños ORDER BY Diseño", DatosAux, 20)
        lstDiseños.Items.Clear()
        For Each Fila In DatosAux.Tables(0).Rows
            ' Total is the index of the item just added, so the name from the second column is
            ' attached as a subitem of that row.
            lstDiseños.Items.Add(ExtraeCampo(Fila.Item(0), "", "dd/MM/yy"))
            lstDiseños.Items.Item(Total).SubItems.Add(ExtraeCampo(Fila.Item(1), "", "dd/MM/yy"))
            Total = Total + 1
        Next
        lstDiseños.Focus()
        btnQuitar.Enabled = False
        btnModificar.Enabled = False
    End Sub
End Class
