''' <summary>
''' Maintains the FormasPago table of payment methods and lets the caller pick one. On load the form
''' locks its edit panel and fills the grid with each method's code and description. Clicking or
''' moving to a row loads the full record into the edit fields and copies its code and description
''' into FPago and Descripcion. Toolbar buttons and function keys drive the same Nuevo, Modificar,
''' Guardar, Cancelar and Eliminar routines, which switch between browse mode (Bloquear) and edit
''' mode (DesBloquear) and rebuild the grid after each change. Guardar packs the days into a comma
''' list that LeerDias later splits back, and inserts or updates depending on whether txtCodigo is
''' enabled. Closing through Aceptar, a double-click or Enter on the grid sets Validar to True, so
''' the caller knows FPago holds a choice.
''' </summary>
Public Class dlgFpago
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filled by Tabla_ClickEvent from the last loaded record, so after the form closes they
    ''' describe the row that was selected in the grid.
    ''' </summary>
    Public FPago, Descripcion As String
    ''' <summary>
    ''' True only when the form closes through Aceptar, a double-click on the grid or Enter on the
    ''' grid; every other close leaves it False, so callers should read FPago only when it is True.
    ''' </summary>
    Public Validar As Boolean
    Private Evento As Boolean
    ''' <summary>
    ''' Code proposed by Nuevo; txtCodigo_LostFocus puts it back when the user leaves the code blank
    ''' or enters zero or less.
    ''' </summary>
    Private Numero As String


#Region " Windows Form Designer generated code "


#End Region

    ''' <summary>
    ''' Dispatches on the button's position in the Buttons collection, so adding, removing or
    ''' reordering toolbar buttons changes which routine each index reaches; indexes not listed here
    ''' do nothing.
    ''' </summary>
    Private Sub BarraFPago_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraFPago.ButtonClick
        Select Case BarraFPago.Buttons.IndexOf(e.Button)
            Case 1 'Cerrar
                Validar = False
                Me.Close()
            Case 3 'Aceptar
                Validar = True
                Me.Close()
            Case 5 ' Nuevo
                Nuevo()
            Case 6 'Modificar
                Modificar()
            Case 7 ' Guardar
                Guardar()
            Case 8 'Deshacer
                Cancelar()
            Case 9 'Eliminar
                Eliminar()
        End Select
    End Sub


    ''' <summary>
    ''' Resets Validar and starts in browse mode before GeneraTabla fills the grid, so the edit
    ''' fields stay locked until Nuevo or Modificar.
    ''' </summary>
    Private Sub dlfFPago_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CambiarEstilo(Me)
        Validar = False
        Bloquear()
        GeneraTabla()
    End Sub

    ''' <summary>
    ''' Switches to edit mode for a new record and proposes the next code as the highest numeric
    ''' CPago plus one; with an empty table MAX returns NULL and the code starts at "001".
    ''' </summary>
    Private Sub Nuevo()
        DesBloquear()
        ' DesBloquear enables Eliminar and Aceptar, so they are turned off again here: a record
        ' that is not saved yet can be neither deleted nor returned to the caller.
        btnEliminar.Enabled = False
        btnAceptar.Enabled = False
        Limpiar()
        Dim Ds As New DataSet, Da As SqlClient.SqlDataAdapter
        Da = New SqlClient.SqlDataAdapter("SELECT MAX(Cast(CPago as Int))+1 FROM FormasPago", Conexion)
        Da.Fill(Ds)
        For Each fila As DataRow In Ds.Tables(0).Rows
            If IsDBNull(fila.Item(0)) Then
                txtCodigo.Text = "001"
            Else
                ' For example, if the highest stored code is "007", the query returns 8 and that
                ' value is passed to Rellena with a width of 3.
                txtCodigo.Text = Rellena(fila.Item(0), 3)
            End If
            Numero = txtCodigo.Text
        Next
        ' Leaving txtCodigo enabled is what marks this edit as an insert; Guardar checks
        ' txtCodigo.Enabled to choose between INSERT and UPDATE.
        txtCodigo.Enabled = True
        SetFocus2(txtCodigo)
    End Sub

    ''' <summary>
    ''' Edits the record already loaded by the grid click; the code box is disabled because CPago is
    ''' the key used in the UPDATE, and this disabled state makes Guardar take the update branch.
    ''' </summary>
    Private Sub Modificar()
        DesBloquear()
        btnEliminar.Enabled = False
        btnAceptar.Enabled = False
        txtCodigo.Enabled = False
    End Sub

    ''' <summary>
    ''' Validates the common fields, then the fields of the payment type chosen in cmbTipo, and
    ''' builds Dias and DiaF; any failed check shows a message, focuses the faulty box and returns
    ''' without touching the database.
    ''' </summary>
    Private Sub Guardar()
        Dim Dias, DiaF As String, Ds As DataSet
        ' Three characters is the width txtCodigo_LostFocus produces with the "000" format, so a
        ' code typed as "7" becomes "007" and passes this check.
        If Len(txtCodigo.Text) <> 3 Then
            MsgBox("El campo Código no está cumplimentado correctamente", MsgBoxStyle.Information)
            SetFocus2(txtCodigo)
            Exit Sub
        Else
            If txtDescripcion.Text = "" Then
                MsgBox("El campo Descripción no está cumplimentado correctamente", MsgBoxStyle.Information)
                SetFocus2(txtDescripcion)
                Exit Sub
            Else
                ' The type index is stored as-is in the Tipo column, and Tabla_ClickEvent reads it
                ' back into cmbTipo, so the combo's item order must match the stored values.
                Select Case cmbTipo.SelectedIndex
                    Case 0
                        Dias = ""
                        DiaF = ""
                    Case 1 'Determinar los Dias
                        If txtDias.Text = "" Then
                            MsgBox("El campo Dias no puede estar en blanco", MsgBoxStyle.Information)
                            SetFocus2(txtDias)
                            Exit Sub
                        Else
                            Dias = txtDias.Text
                            DiaF = ""
                        End If
                    Case 2 'Determinar los Dias y dia fijo de pago
                        If txtDias.Text = "" Then
                            MsgBox("El campo Dias no puede estar en blanco", MsgBoxStyle.Information)
                            SetFocus2(txtDias)
                            Exit Sub
                        Else
                            If txtDia.Text = "" Then
                                MsgBox("El campo Dia de Pago no puede estar en blanco", MsgBoxStyle.Information)
                                SetFocus2(txtDia)
                                Exit Sub
                            Else
                                Dias = txtDias.Text
                                DiaF = txtDia.Text
                            End If
                        End If
                    ' Fractioned days need at least two strictly increasing values, with an
                    ' optional third and fourth, each greater than the one before; a fourth value
                    ' is only accepted if there is a third.
                    Case 3 'Fraccionado Determinar los Dias
                        If Not IsNumeric(txtDiasF1.Text) Then
                            MsgBox("El 1º campo Dias no puede estar en blanco", MsgBoxStyle.Information)
                            SetFocus2(txtDiasF1)
                            Exit Sub
                        Else
                            If Not IsNumeric(txtDiasF2.Text) Then
                                MsgBox("El 2º Campo Dias no puede estar en blanco ya que ha elegido dias fraccionados", MsgBoxStyle.Information)
                                SetFocus2(txtDiasF2)
                                Exit Sub
                            Else
                                If CLng(txtDiasF2.Text) <= CLng(txtDiasF1.Text) Then
                                    MsgBox("El 2º Campo de dias debe ser mayor que el 1º Campo", MsgBoxStyle.Information)
                                    SetFocus2(txtDiasF2)
                                    Exit Sub
                                Else
                                    If txtDiasF3.Text <> "" And CLng(TextoNumerico(txtDiasF3.Text, "0", -1)) <= CLng(txtDiasF2.Text) Then
                                        MsgBox("El 3º Campo de dias debe ser mayor que el 2º Campo", MsgBoxStyle.Information)
                                        SetFocus2(txtDiasF3)
                                        Exit Sub
                                    Else
                                        If txtDiasF4.Text <> "" And CLng(TextoNumerico(txtDiasF4.Text, "0", -1)) <= CLng(TextoNumerico(txtDiasF3.Text, "0", -1)) Then
                                            MsgBox("El 4º Campo de dias debe ser mayor que el 3º Campo", MsgBoxStyle.Information)
                                            SetFocus2(txtDiasF4)
                                            Exit Sub
                                        Else
                                            If txtDiasF4.Text <> "" And txtDiasF3.Text = "" Then
                                                MsgBox("El 3º Campo de dias no puede estar en blanco si el 4º Campo tiene un valor", MsgBoxStyle.Information)
                                                SetFocus2(txtDiasF3)
                                                Exit Sub
                                            Else
                                                ' For example, 30, 60 and 90 with the fourth box
                                                ' empty give Dias = "30,60,90", the format LeerDias
                                                ' splits back into the four boxes.
                                                Dias = txtDiasF1.Text & "," & txtDiasF2.Text
                                                If IsNumeric(txtDiasF3.Text) Then
                                                    Dias = Dias & "," & txtDiasF3.Text
                                                    If IsNumeric(txtDiasF4.Text) Then
                                                        Dias = Dias & "," & txtDiasF4.Text
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    ' Same rules as type 3, plus every day value must be a multiple of 30 and a
                    ' fixed payment day is required; 45 fails because 45 Mod 30 is 15, while a
                    ' value of 0 is not rejected by the multiple-of-30 test.
                    Case 4 'Fraccionado determinar Dias y dia Fijo
                        If Not IsNumeric(txtDiasF1.Text) Then
                            MsgBox("El 1º campo Dias no puede estar en blanco", MsgBoxStyle.Information)
                            SetFocus2(txtDiasF1)
                            Exit Sub
                        Else
                            If TextoNumerico(txtDiasF1.Text, "0", -1) Mod 30 <> 0 And TextoNumerico(txtDiasF1.Text, "0", -1) > 0 Then
                                MsgBox("El 1ºCampo de dias debe ser multiplo de 30 ejemplo:(30 , 60, 90, ...)" & vbCrLf & "ya que al indicar dia de pago cada fracción indica un mes determinado", MsgBoxStyle.Information)
                                SetFocus2(txtDiasF1)
                                Exit Sub
                            Else
                                If Not IsNumeric(txtDiasF2.Text) Then
                                    MsgBox("El 2º Campo Dias no puede estar en blanco ya que ha elegido dias fraccionados", MsgBoxStyle.Information)
                                    SetFocus2(txtDiasF2)
                                    Exit Sub
                                Else
                                    If TextoNumerico(txtDiasF2.Text, "0", -1) Mod 30 <> 0 And TextoNumerico(txtDiasF2.Text, "0", -1) > 0 Then
                                        MsgBox("El 2ºCampo de dias debe ser multiplo de 30 ejemplo:(30 , 60, 90, ...)" & vbCrLf & "ya que al indicar dia de pago cada fracción indica un mes determinado", MsgBoxStyle.Information)
                                        SetFocus2(txtDiasF2)
                                        Exit Sub
                                    Else
                                        If CLng(txtDiasF2.Text) <= CLng(txtDiasF1.Text) Then
                                            MsgBox("El 2º Campo de dias debe ser mayor que el 1º Campo", MsgBoxStyle.Information)
                                            SetFocus2(txtDiasF2)
                                            Exit Sub
                                        Else
                                            If txtDiasF3.Text <> "" And CLng(TextoNumerico(txtDiasF3.Text, "0", -1)) <= CLng(TextoNumerico(txtDiasF2.Text, "0", -1)) Then
                                                MsgBox("El 3º Campo de dias debe ser mayor que el 2º Campo", MsgBoxStyle.Information)
                                                SetFocus2(txtDiasF3)
                                                Exit Sub
                                            Else
                                                If TextoNumerico(txtDiasF3.Text, "0", -1) Mod 30 <> 0 And TextoNumerico(txtDiasF3.Text, "0", -1) > 0 Then
                                                    MsgBox("El 3ºCampo de dias debe ser multiplo de 30 ejemplo:(30 , 60, 90, ...)" & vbCrLf & "ya que al indicar dia de pago cada fracción indica un mes determinado", MsgBoxStyle.Information)
                                                    SetFocus2(txtDiasF3)
                                                    Exit Sub
                                                Else
                                                    If txtDiasF4.Text <> "" And CLng(TextoNumerico(txtDiasF4.Text, "0", -1)) <= CLng(TextoNumerico(txtDiasF3.Text, "0", -1)) Then
                                                        MsgBox("El 4º Campo de dias debe ser mayor que el 3º Campo", MsgBoxStyle.Information)
                                                        SetFocus2(txtDiasF4)
                                                        Exit Sub
                                                    Else
                                                        If TextoNumerico(txtDiasF4.Text, "0", -1) Mod 30 <> 0 And TextoNumerico(txtDiasF4.Text, "0", -1) > 0 Then
                                                            MsgBox("El 4ºCampo de dias debe ser multiplo de 30 ejemplo:(30 , 60, 90, ...)" & vbCrLf & "ya que al indicar dia de pago cada fracción indica un mes determinado", MsgBoxStyle.Information)
                                                            SetFocus2(txtDiasF4)
                                                            Exit Sub
                                                        Else
                                                            If txtDiasF4.Text <> "" And txtDiasF3.Text = "" Then
                                                                MsgBox("El 3º Campo de dias no puede estar en blanco si el 4º Campo tiene un valor", MsgBoxStyle.Information)
                                                                SetFocus2(txtDiasF3)
                                                                Exit Sub
                                                            Else
                                                                If txtDiaF.Text = "" Then
                                                                    MsgBox("El campo Dia de Pago no puede estar en blanco", MsgBoxStyle.Information)
                                                                    SetFocus2(txtDiaF)
                                                                    Exit Sub
                                                                Else
                                                                    Dias = txtDiasF1.Text & "," & txtDiasF2.Text
                                                                    If IsNumeric(txtDiasF3.Text) Then
                                                                        Dias = Dias & "," & txtDiasF3.Text
                                                                        If IsNumeric(txtDiasF4.Text) Then
                                                                            Dias = Dias & "," & txtDiasF4.Text
                                                                        End If
                                                                    End If
                                                                    ' For example, 30 and 60 with payment day 15 store
                                                                    ' Dias = "30,60" and DPago = "15".
                                                                    DiaF = txtDiaF.Text
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    ' Reached when no type is selected (SelectedIndex -1); nothing is saved and no
                    ' message is shown.
                    Case Else
                        Exit Sub
                End Select
            End If
        End If
        ' Nuevo leaves txtCodigo enabled and Modificar disables it, so this flag decides between
        ' insert and update.
        If txtCodigo.Enabled = True Then
            Ds = New DataSet
            ' Single quotes are doubled so the typed text can sit inside the SQL string literal.
            ConsultaSQL("SELECT CPago FROM FormasPago  WHERE CPago='" & Replace(txtCodigo.Text, "'", "''") & "'", Ds)
            ' The insert goes ahead only if no row already uses this code; otherwise the user is
            ' asked to change it and stays in edit mode.
            If Ds.Tables(0).Rows.Count <= 0 Then
                Ds.Clear()
                GuardaDatos("FormasPago", "CPago,Descripcion,Tipo,Dias,DPago", "'" & Replace(txtCodigo.Text, "'", "''") + "','" + Replace(txtDescripcion.Text, "'", "''") + "','" & CStr(cmbTipo.SelectedIndex) + "','" & Replace(Dias, "'", "''") & "','" & Replace(DiaF, "'", "''") & "'")
            Else
                MsgBox("El Nº de Forma de Pago introducido ya se encuentra en el sistema, cambielo y vuelva a guardar", MsgBoxStyle.Information)
                txtCodigo.Focus()
                Exit Sub
            End If
        Else
            Ds = New DataSet
            ConsultaSQL("SELECT CPago FROM FormasPago  WHERE CPago='" & Replace(txtCodigo.Text, "'", "''") & "'", Ds)
            ' The update needs the row to still exist, for example in case it was deleted
            ' elsewhere after it was loaded.
            If Ds.Tables(0).Rows.Count > 0 Then
                Ds.Clear()
                EjecutaSQL("UPDATE FormasPago SET Descripcion='" & Replace(txtDescripcion.Text, "'", "''") & "', Tipo='" & CStr(cmbTipo.SelectedIndex) & "', " & "Dias='" & Replace(Dias, "'", "''") & "', DPago='" & Replace(DiaF, "'", "''") & "' WHERE CPago='" & Replace(txtCodigo.Text, "'", "''") & "'", True)
            Else
                MsgBox("No existe la Forma de Pago a modificar en la base de datos", MsgBoxStyle.Critical)
                Exit Sub
            End If
        End If
        ' After a successful save the form goes back to browse mode, empties the fields and
        ' rebuilds the grid so the new or changed description shows in its sorted place.
        Bloquear()
        Limpiar()
        GeneraTabla()
    End Sub

    ''' <summary>
    ''' Drops any unsaved edits by returning to browse mode with empty fields; nothing is written to
    ''' the database.
    ''' </summary>
    Private Sub Cancelar()
        Bloquear()
        Limpiar()
        SetFocus2(Tabla)
    End Sub

    ''' <summary>
    ''' Deletes the record whose code is in txtCodigo, only after the user answers Yes; answering No
    ''' leaves the form and the data unchanged.
    ''' </summary>
    Private Sub Eliminar()
        Dim Opcion
        Opcion = MsgBox("Desea eliminar la Forma de pago '" & txtCodigo.Text & "'", MsgBoxStyle.YesNo)
        If Opcion = MsgBoxResult.Yes Then
            EjecutaSQL("DELETE FormasPago WHERE CPago='" + Replace(txtCodigo.Text, "'", "''") + "'", True)
            Bloquear()
            Limpiar()
            GeneraTabla()
        End If
    End Sub

    ''' <summary>
    ''' Browse mode: the edit panel is locked and only Nuevo and Lista stay available; Modificar,
    ''' Eliminar and Aceptar are turned back on by Tabla_ClickEvent once a row is loaded.
    ''' </summary>
    Private Sub Bloquear()
        Datos.Enabled = False
        Tabla1.Enabled = True
        btnNuevo.Enabled = True
        btnModificar.Enabled = False
        btnDeshacer.Enabled = False
        btnGuardar.Enabled = False
        btnEliminar.Enabled = False
        btnAceptar.Enabled = False
        btnLista.Enabled = True
    End Sub
    ''' <summary>
    ''' Edit mode: the grid side is locked so the selection cannot change during an edit, and
    ''' Deshacer and Guardar become the ways out.
    ''' </summary>
    Private Sub DesBloquear()
        Datos.Enabled = True
        Tabla1.Enabled = False
        btnNuevo.Enabled = False
        btnModificar.Enabled = False
        btnDeshacer.Enabled = True
        btnGuardar.Enabled = True
        btnEliminar.Enabled = True
        btnAceptar.Enabled = True
        btnLista.Enabled = False
    End Sub

    ''' <summary>
    ''' Resetting cmbTipo to 0 also raises cmbTipo_SelectedIndexChanged, which hides both day
    ''' panels.
    ''' </summary>
    Private Sub Limpiar()
        With Me
            .txtCodigo.Text = ""
            .txtDescripcion.Text = ""
            .cmbTipo.SelectedIndex = 0
            .txtDias.Text = ""
            .txtDia.Text = ""
            .txtDiaF.Text = ""
            .txtDiasF1.Text = ""
            .txtDiasF2.Text = ""
            .txtDiasF3.Text = ""
            .txtDiasF4.Text = ""
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch: row 0 is the header, and each record takes one row holding a
    ''' running number, its code and its description, sorted by description.
    ''' </summary>
    Private Sub GeneraTabla()
        Dim Ds As New DataSet, Da As SqlClient.SqlDataAdapter
        Dim Linea As Integer
        ' Drawing is suspended while rows are filled and turned back on once all of them are
        ' written.
        Tabla.Redraw = False
        Tabla.Cols = 3
        Tabla.Rows = 1
        Tabla.set_TextMatrix(0, 0, ">")
        Tabla.set_ColWidth(0, 500)
        Tabla.set_TextMatrix(0, 1, "Codigo")
        Tabla.set_ColWidth(1, 800)
        Tabla.set_TextMatrix(0, 2, "Descripción")
        Tabla.set_ColWidth(2, 7800)
        Tabla.set_ColAlignment(2, 1)
        Da = New SqlClient.SqlDataAdapter("SELECT CPago,Descripcion FROM FormasPago ORDER BY Descripcion", Conexion)
        Da.Fill(Ds)
        ' One extra row for the header; with no records the grid keeps only the header, and the
        ' handlers that check Tabla.Rows <= 1 then do nothing.
        Tabla.Rows = Ds.Tables(0).Rows.Count + 1
        Linea = 1
        For Each fila As DataRow In Ds.Tables(0).Rows
            Tabla.set_TextMatrix(Linea, 0, Linea)
            ' Column 1 holds the code that Tabla_ClickEvent uses to look up the full record, so it
            ' must stay in this column.
            Tabla.set_TextMatrix(Linea, 1, ExtraeCampo(fila.Item(0), "", "dd/MM/yy"))
            Tabla.set_TextMatrix(Linea, 2, ExtraeCampo(fila.Item(1), "", "dd/MM/yy"))
            Linea = Linea + 1
        Next
        Tabla.Redraw = True
        SeleccionaFila()
        SetFocus2(Tabla)
    End Sub

    Private Sub txtCodigo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigo.TextChanged
        FormatoTextBox(sender, 1)
    End Sub

    Private Sub txtDescripcion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDescripcion.TextChanged
        FormatoTextBox(sender, 55)
    End Sub

    ''' <summary>
    ''' After FormatoTextBox runs, a value above 31 loses its last character, so typing "35" leaves
    ''' "3" and the payment day stays within a month's range.
    ''' </summary>
    Private Sub txtDia_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDia.TextChanged
        FormatoTextBox(sender, 1)
        If CLng(TextoNumerico(txtDia.Text, "0", -1)) > 31 Then
            txtDia.Text = Mid(txtDia.Text, 1, Len(txtDia.Text) - 1)
        End If

    End Sub

    ''' <summary>
    ''' Function-key shortcuts for the toolbar, ignored while Shift is held; each runs only when its
    ''' button is enabled and visible, so the keys follow the same browse/edit mode as the buttons.
    ''' </summary>
    Private Sub dlgFPago_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim Boton As ToolBarButton = Nothing
        Dim Shift As Boolean = e.Shift
        If Shift = False Then
            Select Case e.KeyCode
                Case Keys.F2 'Nuevo
                    Boton = btnNuevo
                    If Boton IsNot Nothing Then
                        If Boton.Enabled = True And Boton.Visible = True Then Nuevo()
                    End If
                Case Keys.F3 'Modificar
                    Boton = btnModificar
                    If Boton IsNot Nothing Then
                        If Boton.Enabled = True And Boton.Visible = True Then Modificar()
                    End If
                ' Escape cancels an edit when Deshacer is available; in browse mode it closes the
                ' form with Validar False, like the Cerrar button.
                Case Keys.Escape
                    If btnDeshacer.Enabled = True Then
                        Boton = btnDeshacer
                        If Boton IsNot Nothing Then
                            If Boton.Enabled = True And Boton.Visible = True Then Cancelar()
                        End If
                    Else
                        Boton = btnCerrar
                        If Boton IsNot Nothing Then
                            If Boton.Enabled = True And Boton.Visible = True Then Validar = False : Me.Close()
                        End If
                    End If
                Case Keys.F4 'Guardar
                    Boton = btnGuardar
                    If Boton IsNot Nothing Then
                        If Boton.Enabled = True And Boton.Visible = True Then Guardar()
                    End If
                Case Keys.F5
                    Boton = btnEliminar
                    If Boton IsNot Nothing Then
                        If Boton.Enabled = True And Boton.Visible = True Then Eliminar()
                    End If
                Case Keys.F6
                    Boton = btnLista
                Case Keys.Enter
                    SendEnter(Me)
                Case Else
                    Exit Sub
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Keeps the cursor off the header row and extends the selection to the last column so the
    ''' whole row is highlighted, then loads that row through the click handler.
    ''' </summary>
    Private Sub Tabla_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.RowColChange
        If Tabla.Rows <= 1 Then Exit Sub
        Evento = False
        If Tabla.Row = 0 Then Tabla.Row = 1
        Tabla.ColSel = Tabla.Cols - 1
        Evento = True
        Tabla_ClickEvent(sender, e)
    End Sub

    ''' <summary>
    ''' Loads the record whose code is in column 1 of the current row into the edit fields and into
    ''' FPago and Descripcion.
    ''' </summary>
    Private Sub Tabla_ClickEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.ClickEvent
        Dim Ds As DataSet, Da As SqlClient.SqlDataAdapter, DiaF, Dias As String
        ' Static guard: a call that arrives while a load is still running only enables the buttons
        ' and returns, so loads are never nested.
        Static Accediendo As Boolean
        Ds = New DataSet
        If Tabla.Row < 1 Then Exit Sub
        btnModificar.Enabled = True
        btnEliminar.Enabled = True
        btnAceptar.Enabled = True
        If Accediendo Then Exit Sub
        Accediendo = True
        ' The code is passed as a parameter instead of being joined into the SQL text.
        Da = New SqlClient.SqlDataAdapter("SELECT CPago,Descripcion,Tipo,Dias,DPago FROM FormasPago WHERE CPago=@CPago ORDER BY Descripcion", Conexion)
        Da.SelectCommand.Parameters.AddWithValue("@CPago", Tabla.get_TextMatrix(Tabla.Row, 1))
        Da.Fill(Ds)
        If Ds.Tables(0).Rows.Count > 0 Then
            For Each Fila As DataRow In Ds.Tables(0).Rows
                txtCodigo.Text = ExtraeCampo(Fila.Item(0), "", "dd/MM/yy")
                FPago = txtCodigo.Text
                txtDescripcion.Text = ExtraeCampo(Fila.Item(1), "", "dd/MM/yy")
                Descripcion = txtDescripcion.Text
                ' The combo is set before the day boxes are filled because its change handler
                ' empties txtDias or txtDia for some types; filling them first would lose the
                ' values.
                cmbTipo.SelectedIndex = CInt(ExtraeCampo(Fila.Item(2), "", "dd/MM/yy"))
                Dias = ExtraeCampo(Fila.Item(3), "", "dd/MM/yy")
                DiaF = ExtraeCampo(Fila.Item(4), "", "dd/MM/yy")
            Next
            btnEliminar.Enabled = True
            btnAceptar.Enabled = True
            ' Each type restores only the fields it uses: type 1 the day count, type 2 days and
            ' payment day, types 3 and 4 the comma list through LeerDias, and type 4 also the
            ' fixed day.
            Select Case cmbTipo.SelectedIndex
                Case 0
                Case 1
                    txtDias.Text = Dias
                Case 2
                    txtDias.Text = Dias
                    txtDia.Text = DiaF
                Case 3
                    LeerDias(Dias)
                Case 4
                    LeerDias(Dias)
                    txtDiaF.Text = DiaF
            End Select
        Else 'Esto sobraria pues si no hay ningun articulo cargado en la Tabla no puede haber ninguno seleccionado
            Limpiar()
            btnEliminar.Enabled = False
            btnAceptar.Enabled = False
        End If
        Accediendo = False
    End Sub

    ''' <summary>
    ''' Splits a comma list built by Guardar into txtDiasF1 to txtDiasF4. fin counts the characters
    ''' since the last comma and Variable holds the text after the previous comma, so Left(Variable,
    ''' fin) is the current piece. For "30,60,90": the first comma gives F1 = "30" and Variable =
    ''' "60,90"; the second gives F2 = "60" and, with no comma left in "90", F3 = "90" and F4 = "".
    ''' A text with no comma writes none of the boxes.
    ''' </summary>
    Private Sub LeerDias(ByVal Texto As String)
        Dim Inicio, fin, Linea As Integer, Variable As String
        fin = 0 : Linea = 1
        For Inicio = 1 To Len(Texto)
            If Mid(Texto, Inicio, 1) = "," Then
                Select Case Linea
                    Case 1
                        txtDiasF1.Text = Strings.Left(Texto, fin)
                        Variable = Strings.Right(Texto, Len(Texto) - Inicio)
                        If InStr(Variable, ",", CompareMethod.Text) <= 0 Then txtDiasF2.Text = Variable : txtDiasF3.Text = "" : txtDiasF4.Text = ""
                    Case 2
                        txtDiasF2.Text = Strings.Left(Variable, fin)
                        Variable = Strings.Right(Texto, Len(Texto) - Inicio)
                        If InStr(Variable, ",", CompareMethod.Text) <= 0 Then txtDiasF3.Text = Variable : txtDiasF4.Text = ""
                    Case 3
                        txtDiasF3.Text = Strings.Left(Variable, fin)
                        Variable = Strings.Right(Texto, Len(Texto) - Inicio)
                        txtDiasF4.Text = Variable
                End Select
                Linea += 1
                fin = 0
            Else
                fin += 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Moves the current row to the selected row and highlights the whole row; with only the header
    ''' present nothing changes.
    ''' </summary>
    Private Sub SeleccionaFila()
        If Tabla.Rows > 1 Then Tabla.Row = Tabla.RowSel : Tabla.ColSel = Tabla.Cols - 1
    End Sub

    ''' <summary>
    ''' While button 1 is held during a drag, the selection is kept to a single full-width row.
    ''' </summary>
    Private Sub Tabla_MouseMoveEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_MouseMoveEvent) Handles Tabla.MouseMoveEvent
        If e.button = 1 And Tabla.Row <> Tabla.RowSel Then Tabla.Row = Tabla.RowSel : Tabla.ColSel = Tabla.Cols - 1
    End Sub

    ''' <summary>
    ''' Normalises the code to three digits, so "7" becomes "007"; an empty entry or one of zero or
    ''' less falls back to the code Nuevo proposed.
    ''' </summary>
    Private Sub txtCodigo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.LostFocus
        If txtCodigo.Text <> "" Then
            txtCodigo.Text = Format(CLng(txtCodigo.Text), "000")
            If CLng(txtCodigo.Text) <= 0 Then txtCodigo.Text = Numero
        Else
            txtCodigo.Text = Numero
        End If
    End Sub

    Private Sub txtCodigo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.GotFocus
        SetFocus2(sender)
    End Sub

    Private Sub txtDescripcion_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescripcion.GotFocus
        SetFocus2(sender)
    End Sub

    Private Sub txtDia_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDia.GotFocus
        SetFocus2(sender)
    End Sub

    ''' <summary>
    ''' Shows the inputs each payment type needs: PanelDia for types 1 and 2, PanelDias for types 3
    ''' and 4, and PanelDiaPago only for type 4. Boxes the type does not use are emptied, which is
    ''' why Tabla_ClickEvent sets this combo before filling the day fields.
    ''' </summary>
    Private Sub cmbTipo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTipo.SelectedIndexChanged
        Select Case cmbTipo.SelectedIndex
            Case 0 'Sin Determinar
                PanelDia.Visible = False
                PanelDias.Visible = False
                txtDias.Enabled = False
                txtDias.Text = ""
                txtDia.Enabled = False
                txtDia.Text = ""
            Case 1 'Determinar los Dias
                PanelDia.Visible = True
                PanelDias.Visible = False
                txtDias.Enabled = True
                txtDia.Enabled = False
                txtDia.Text = ""
                txtDias.MaxLength = 3
            Case 2 'Determinar los Dias y dia fijo de pago
                PanelDia.Visible = True
                PanelDias.Visible = False
                txtDias.Enabled = True
                txtDia.Enabled = True
                txtDia.MaxLength = 3
                txtDias.MaxLength = 3
            Case 3 'Determinar los Dias fraccionados
                PanelDia.Visible = False
                PanelDias.Visible = True
                PanelDiaPago.Visible = False
                txtDias.Enabled = True
                txtDia.Enabled = False
                txtDia.Text = ""
                txtDias.MaxLength = 3
            Case 4 'Determinar los Dias fraccionados y dia fijo de pago
                PanelDia.Visible = False
                PanelDias.Visible = True
                PanelDiaPago.Visible = True
                txtDias.Enabled = True
                txtDia.Enabled = True
                txtDias.MaxLength = 3
                txtDia.MaxLength = 3
        End Select
    End Sub

    Private Sub Tabla_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.Enter
    End Sub

    ''' <summary>
    ''' Picking a row by double-click accepts it like Aceptar; with only the header row present the
    ''' form stays open.
    ''' </summary>
    Private Sub Tabla_DblClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.DblClick
        If Tabla.Rows <= 1 Then Exit Sub
        Validar = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Enter on the grid also accepts the current row, again only when at least one record is
    ''' listed.
    ''' </summary>
    Private Sub Tabla_KeyDownEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent) Handles Tabla.KeyDownEvent
        If e.keyCode = Keys.Enter Then
            If Tabla.Rows <= 1 Then Exit Sub
            Validar = True
            Me.Close()
        End If
    End Sub

    Private Sub Datos_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Datos.Enter

    End Sub

    Private Sub txtDias_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDias.TextChanged
        FormatoTextBox(sender, 1)
    End Sub

    Private Sub txtDiasF1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDiasF1.TextChanged
        FormatoTextBox(sender, 1)
    End Sub
    Private Sub txtDiasF2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDiasF2.TextChanged
        FormatoTextBox(sender, 1)
    End Sub
    Private Sub txtDiasF3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDiasF3.TextChanged
        FormatoTextBox(sender, 1)
    End Sub
    Private Sub txtDiasF4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDiasF4.TextChanged
        FormatoTextBox(sender, 1)
    End Sub

    ''' <summary>
    ''' Same 31-day limit as txtDia, applied to the fixed payment day used by fractioned type 4.
    ''' </summary>
    Private Sub txtDiaF_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDiaF.TextChanged
        FormatoTextBox(sender, 1)
        If CLng(TextoNumerico(txtDiaF.Text, "0", -1)) > 31 Then
            txtDiaF.Text = Mid(txtDiaF.Text, 1, Len(txtDiaF.Text) - 1)
        End If
    End Sub


    ''' <summary>
    ''' Marks the Enter character as handled for every active control except one named
    ''' txtObservaciones, which still receives it.
    ''' </summary>
    Private Sub dlgFpago_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar() = Convert.ToChar(13) Then
            Select Case Me.ActiveControl.Name
                Case "txtObservaciones"
                Case Else
                    e.Handled = True
            End Select
        End If
    End Sub
End Class
