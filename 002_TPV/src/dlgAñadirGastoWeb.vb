''' <summary>
''' Dialog for creating or editing a web shipping expense (GastosEnvioWeb) and its rate bands
''' (BaremosGastosWeb), which are held in the Tabla grid until the user accepts. On Load, when
''' Modificar is True, GeneraTabla fills the grid from the database. The add and modify buttons open
''' dlgAñadirBaremoWeb and write its values into grid rows. btnAceptar_Click validates the input and
''' then, in one transaction, deletes and re-inserts the expense and every band from the grid. The
''' expense code is always read from lblCodigo and never assigned in this class, so it and Modificar
''' must be set before Load.
''' </summary>
Public Class dlgAñadirGastoWeb
    ''' <summary>
    ''' Becomes True only after a successful commit, and Cancel sets it back to False, so whoever
    ''' showed the dialog can test it once the dialog closes.
    ''' </summary>
    Public Aceptar As Boolean = False
    ''' <summary>
    ''' When True, Load reloads the bands, and Accept skips the duplicate check and the
    ''' at-least-one-band check, which run only for new expenses.
    ''' </summary>
    Public Modificar As Boolean = False

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim cone As SqlClient.SqlCommand
        Dim mRow As DataRow
        Dim mrsAux As New DataSet
        Dim mSql As String 'Recoge el Sql de las consultas
        Dim i As Integer 'Contador para Bucles
        'Comprobamos que se ha introducido un Nombre
        If txtNombre.Text = "" Then
            MsgBox("El campo Nombre no puede estar en blanco", vbInformation)
            SetFocus2(txtNombre)
            Exit Sub
        End If

        If Not Modificar Then
            'Si es un Alta, se comprueba que no existe una gasto envío con el mismo código o nombre
            ConsultaSQL("SELECT Codigo,Nombre from GastosEnvioWeb WHERE Codigo='" & Replace(lblCodigo.Text, "'", "''") & "' OR Nombre = '" & Replace(Trim(txtNombre.Text), "'", "''") & "'", mrsAux)
            If mrsAux.Tables(0).Rows.Count > 0 Then
                For Each mRow In mrsAux.Tables(0).Rows
                    ' The database comparison may ignore case, so the returned rows are compared
                    ' exactly here to choose the message.
                    If ExtraeCampo(mRow.Item("Codigo")) = lblCodigo.Text Then
                        MsgBox("El código de gasto de envío ya existe en la base de datos", vbInformation)
                        SetFocus2(txtNombre)
                        Exit Sub
                    End If
                    If ExtraeCampo(mRow.Item("Nombre")) = Trim(txtNombre.Text) Then
                        MsgBox("El campo Nombre no puede estar repetido", vbInformation)
                        SetFocus2(txtNombre)
                        Exit Sub
                    End If
                Next
                ' Reached when rows came back but neither exact comparison matched, for example a
                ' name differing only in case, so any returned row still blocks the insert.
                MsgBox("El campo Nombre no puede estar repetido", vbInformation)
                SetFocus2(txtNombre)
                Exit Sub
            Else
                'No existia creamos
                'Llamamos al alta de Gasto
                'Comprobamos que se haya introducido un Baremo
                If Tabla.Items.Count <= 0 Then
                    MsgBox("No se ha definido ningun baremo en este gasto de envío, Introduzca un baremo para poder aceptar", vbInformation)
                    SetFocus2(Tabla)
                    Exit Sub
                End If

            End If
        End If
        ' Every delete and insert below shares MyTran, so a failure part-way leaves the previous
        ' expense and bands in place.
        cone = Conexion.CreateCommand
        Conexion.Open()
        Dim MyTran As SqlClient.SqlTransaction = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
        cone.Connection = Conexion
        cone.Transaction = MyTran
        Try
            ' Se eliminan los registros de gasto y baremos existentes por si se da una modificación.
            mSql = "DELETE FROM GastosEnvioWeb WHERE Codigo=@Codigo"
            cone.CommandText = mSql
            cone.Parameters.Clear()
            cone.Parameters.AddWithValue("@Codigo", lblCodigo.Text)
            ' For a new code this deletes nothing; for an edit it removes the old header so the
            ' insert below overwrites it.
            cone.ExecuteNonQuery()

            mSql = "INSERT INTO GastosEnvioWeb(Codigo,Nombre) VALUES (@Codigo,@Nombre)"
            cone.CommandText = mSql
            cone.Parameters.Clear()
            cone.Parameters.AddWithValue("@Codigo", lblCodigo.Text)
            cone.Parameters.AddWithValue("@Nombre", txtNombre.Text)
            cone.ExecuteNonQuery()

            ' All bands of the expense are replaced by the grid contents, so a row removed with
            ' btnQuitar disappears from the database only at this point.
            mSql = "DELETE FROM BaremosGastosWeb WHERE CodGasto=@CodGasto"
            cone.CommandText = mSql
            cone.Parameters.Clear()
            cone.Parameters.AddWithValue("@CodGasto", lblCodigo.Text)
            cone.ExecuteNonQuery()

            'Grabamos los Baremos
            For i = 0 To Tabla.Items.Count - 1
                mSql = "INSERT INTO BaremosGastosWeb(Codigo,CodGasto,Desde,Hasta,Precio) VALUES (@Codigo,@CodGasto,@Desde,@Hasta,@Precio)"
                cone.CommandText = mSql
                cone.Parameters.Clear()
                ' The band code is the grid's first column, numbered by btnAñadir_Click as the
                ' highest existing code plus one.
                cone.Parameters.AddWithValue("@Codigo", Tabla.Items(i).Text)
                cone.Parameters.AddWithValue("@CodGasto", lblCodigo.Text)
                ' Cells hold text formatted as "0.00" by this form, and are turned back into
                ' Double through TextoNumerico before being bound.
                cone.Parameters.AddWithValue("@Desde", CDbl(TextoNumerico(Tabla.Items(i).SubItems(1).Text, "0")))
                cone.Parameters.AddWithValue("@Hasta", CDbl(TextoNumerico(Tabla.Items(i).SubItems(2).Text, "0")))
                cone.Parameters.AddWithValue("@Precio", CDbl(TextoNumerico(Tabla.Items(i).SubItems(3).Text, "0")))
                cone.ExecuteNonQuery()
            Next

            ' The commit comes before GeneraTabla, so the reload reads the rows just saved.
            MyTran.Commit()
            GeneraTabla()
            Aceptar = True
            Conexion.Close()
            Me.Close()

        Catch myex As Exception
            Try
                ' The rollback names the transaction given to BeginTransaction; if it fails, its
                ' error is shown only while the transaction still has a connection.
                MyTran.Rollback("Transaccion")
            Catch sqlex As Exception

                If Not MyTran.Connection Is Nothing Then
                    MsgBox("Hubo el siguiente error deshaciendo los cambios: " & sqlex.Message, MsgBoxStyle.Critical)
                End If

            End Try
            ' Aceptar stays False and the dialog stays open, so the user can correct the data and
            ' accept again.
            MsgBox("Ha ocurrido el siguiente error: " & myex.Message & vbCrLf & "No se ha realizado ninguna acción", MsgBoxStyle.Critical)
        Finally
            Conexion.Close()
        End Try
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Aceptar = False
        Me.Close()
    End Sub

    Private Sub txtNombre_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        ' Check if the characters don't exceed the limit.
        FormatoTextBox(sender, 55)
    End Sub

    ''' <summary>
    ''' Despite its name, this handles this form's KeyDown. F2, F3 and F4 press their buttons only
    ''' when enabled, so F3 and F4 act only when exactly one band is selected.
    ''' </summary>
    Private Sub dlgAñadirGrupoTallas_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        Select Case e.KeyCode
            Case Keys.Enter
                SendEnter(Me)
            Case Keys.F2
                If btnAñadir.Enabled = True Then
                    btnAñadir.PerformClick()
                End If
            Case Keys.F3
                If btnQuitar.Enabled = True Then
                    btnQuitar.PerformClick()
                End If
            Case Keys.F4
                If btnModificar.Enabled = True Then
                    btnModificar.PerformClick()
                End If
            Case Keys.Escape
                btnCancelar.PerformClick()
        End Select
    End Sub

    Private Sub dlgAñadirGastoWeb_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Marks the Enter character as handled everywhere except in a control named
        ' txtObservaciones, after KeyDown has already dealt with Enter through SendEnter.
        If e.KeyChar = Convert.ToChar(13) Then
            If Me.ActiveControl.Name <> "txtObservaciones" Then
                e.Handled = True
            Else
                Return
            End If
        End If
    End Sub

    Private Sub dlgAñadirGastoWeb_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CambiarEstilo(Me)
        ' A new expense starts with an empty grid, because nothing is loaded.
        If Modificar = True Then GeneraTabla()
    End Sub

    Private Sub GeneraTabla()
        Dim mItem As ListViewItem
        Dim mRow As DataRow
        Dim mrsAux As DataSet
        ' With an empty code the grid is left untouched.
        If lblCodigo.Text <> "" Then
            mrsAux = New DataSet
            Tabla.Items.Clear()
            ' Clearing the grid drops the selection, so the buttons that need one selected row are
            ' disabled to match.
            btnQuitar.Enabled = False
            btnModificar.Enabled = False

            ConsultaSQL("SELECT * FROM BaremosGastosWeb WHERE CodGasto='" & Replace(lblCodigo.Text, "'", "''") & "'", mrsAux)

            For Each mRow In mrsAux.Tables(0).Rows
                'Recogemos los datos necesarios de la tabla y los metemos en la Tabla
                mItem = Tabla.Items.Add(CStr(ExtraeCampo(mRow.Item("Codigo"))))
                ' Values are shown with two decimals, the same format btnAñadir_Click and
                ' btnModificar_Click write, so Accept parses uniform text.
                mItem.SubItems.Add(Format(ExtraeCampo(mRow.Item("Desde"), 0), "0.00"))
                mItem.SubItems.Add(Format(ExtraeCampo(mRow.Item("Hasta"), 0), "0.00"))
                mItem.SubItems.Add(Format(ExtraeCampo(mRow.Item("Precio"), 0), "0.00"))
            Next
        End If
    End Sub

    Private Sub btnAñadir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAñadir.Click
        Dim mBaremo As New dlgAñadirBaremoWeb
        Dim mDatos As ListViewItem
        ' The next code is the highest code in the grid plus one. For codes 1, 3, 2 the loop goes
        ' 1→2, then 3→4, and 2 leaves it at 4; an empty grid gives 1. It is computed even when the
        ' user cancels.
        Dim mCodigo As Integer = 1
        mBaremo.Owner = Me
        mBaremo.ShowDialog()

        'Nuevo Código
        'Calculamos cual sera el siguiente codigo
        For Each mDatos In Tabla.Items
            If CInt(TextoNumerico(mDatos.Text, "0")) >= mCodigo Then
                mCodigo = CInt(mDatos.Text) + 1
            End If
        Next

        ' Only an accepted child dialog adds a row; nothing is saved until btnAceptar_Click.
        If mBaremo.Aceptar Then
            'si Aceptar está en True se Inserta una nueva fila en el Grid
            mDatos = Tabla.Items.Add(CStr(mCodigo))
            mDatos.SubItems.Add(Format(CDbl(TextoNumerico(mBaremo.txtDesde.Text, "0")), "0.00"))
            mDatos.SubItems.Add(Format(CDbl(TextoNumerico(mBaremo.txtHasta.Text, "0")), "0.00"))
            mDatos.SubItems.Add(Format(CDbl(TextoNumerico(mBaremo.txtPrecio.Text, "0")), "0.00"))
        End If
    End Sub

    Private Sub btnQuitar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuitar.Click
        If MsgBox("¿Desea eliminar el baremo seleccionado?", vbYesNo) = vbYes Then
            ' Each removal shrinks SelectedItems, so taking item 0 repeatedly clears the whole
            ' selection.
            While Tabla.SelectedItems.Count > 0
                Tabla.Items.Remove(Tabla.SelectedItems(0))
            End While
        End If
    End Sub

    Private Sub btnModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificar.Click
        Dim mBaremo As dlgAñadirBaremoWeb
        'Modificamos Elemento Seleccionado
        If Tabla.SelectedItems.Count <= 0 Then Exit Sub

        mBaremo = New dlgAñadirBaremoWeb

        mBaremo.Owner = Me
        ' The child dialog is prefilled with the row's current text and put into edit mode; the
        ' band code column is never changed.
        mBaremo.txtDesde.Text = Tabla.SelectedItems(0).SubItems.Item(1).Text
        mBaremo.txtHasta.Text = Tabla.SelectedItems(0).SubItems.Item(2).Text
        mBaremo.txtPrecio.Text = Tabla.SelectedItems(0).SubItems.Item(3).Text
        mBaremo.Modificar = True
        mBaremo.ShowDialog()

        If mBaremo.Aceptar Then
            'Si Aceptar está a True Modificamos Elemento seleccionado.
            Tabla.SelectedItems(0).SubItems.Item(1).Text = Format(CDbl(TextoNumerico(mBaremo.txtDesde.Text, "0")), "0.00")
            Tabla.SelectedItems(0).SubItems.Item(2).Text = Format(CDbl(TextoNumerico(mBaremo.txtHasta.Text, "0")), "0.00")
            Tabla.SelectedItems(0).SubItems.Item(3).Text = Format(CDbl(TextoNumerico(mBaremo.txtPrecio.Text, "0")), "0.00")
        End If
    End Sub

    Private Sub Tabla_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tabla.SelectedIndexChanged
        ' Both buttons act on SelectedItems(0), so they are enabled only for exactly one selected
        ' row.
        If Tabla.SelectedItems.Count = 1 Then
            btnQuitar.Enabled = True
            btnModificar.Enabled = True
        Else
            btnQuitar.Enabled = False
            btnModificar.Enabled = False
        End If
    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub
End Class
