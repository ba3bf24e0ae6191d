''' <summary>
''' Maintains the Paises table (a three-character code and a name) through a dialog with a list, an
''' edit panel and a toolbar, and can hand a chosen country back to the form that opened it. On load
''' the form reads the Terminal code, locks the edit panel and fills the list; selecting a list row
''' loads that country into the text boxes. Nuevo and Modificar unlock the panel and set the
''' Modificado flag, which Guardar reads to choose between INSERT and UPDATE. Guardar and Eliminar
''' then relock the panel, clear it and reload the list. When the caller sets Origen, Validar copies
''' the selected code and name into NPais and Nombre, sets Ok to True and closes; toolbar clicks and
''' function keys all route to these same methods.
''' </summary>
Public Class dlgPaises

    Public NPais As String
    Public Nombre As String
    Public Ok As Boolean
    Private Modificado As Boolean
    Public Origen As Boolean
    Private Codigo As String


    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    Private Sub BarraContactosCli_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraContactosCli.ButtonClick
        Select Case BarraContactosCli.Buttons.IndexOf(e.Button)
            Case 1 : Ok = False : Me.Close()
            Case 3 : Call Nuevo()
            Case 4 : Call Modificar()
            Case 5 : Call Guardar()
            Case 6 : Call Cancelar(sender, e)
            Case 7 : Call Eliminar()
            Case 9 : Call Buscar()
            Case 10 : Call Validar()
        End Select
    End Sub

    Private Sub Buscar()
        Dim fBuscar As New dlgBuscador
        Dim Data As New DataSet
        Dim i As Integer

        fBuscar.Owner = Me
        fBuscar.TipoBuscador = Buscador.Paises
        fBuscar.Cargar = True
        fBuscar.ShowDialog()
        If fBuscar.Codigo <> "" Then
            For i = 0 To Tabla.Items.Count - 1
                If Tabla.Items(i).Text = fBuscar.Codigo Then
                    Tabla.Items(i).Selected = True
                    Tabla.EnsureVisible(i)
                End If
            Next
        End If
        fBuscar.Dispose()

    End Sub

    Private Sub dlgContactosCliente_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Data As New DataSet

        Call ConsultaSQL("SELECT * FROM Terminal", Data, 20)
        If Data.Tables(0).Rows.Count > 0 Then
            Codigo = ExtraeCampo(Data.Tables(0).Rows(0).Item("Codigo"), "", "dd/MM/yy")
        End If

        Call Bloquear()
        Call GeneraTabla()
    End Sub

    Private Sub Nuevo()

        Modificado = False

        Call DesBloquear()
        txtCodigo.Enabled = True
        btnEliminar.Enabled = False
        txtNombre.Focus()
        Call Limpiar()
        txtCodigo.Text = AsignarCodigo()

    End Sub

    Private Function AsignarCodigo() As String
        Dim Data As New DataSet
        Dim Row As DataRow

        Call ConsultaSQL("SELECT MAX(Codigo)+1 FROM Paises", Data, 20)
        For Each Row In Data.Tables(0).Rows
            If IsDBNull(Row.Item(0)) Then
                AsignarCodigo = "001"
            Else
                AsignarCodigo = Format(ExtraeCampo(Row.Item(0), "001", "dd/MM/yy"), "000")
            End If
        Next

    End Function

    Private Sub Modificar()

        Modificado = True

        Call DesBloquear()
        btnEliminar.Enabled = False
        txtCodigo.Enabled = False
        txtNombre.Focus()
        txtNombre.SelectionStart = 0
        txtNombre.SelectionLength = Len(txtNombre.Text)

    End Sub

    Private Sub Guardar()
        Dim Data As New DataSet

        If Len(txtCodigo.Text) <> 3 Then
            MsgBox("El formato de código introducido no es correcto", MsgBoxStyle.Information)
            Call SetFocus2(txtCodigo)
            Exit Sub
        End If

        If txtNombre.Text = "" Then
            MsgBox("Debe introducir el nombre del país", MsgBoxStyle.Information)
            Call SetFocus2(txtNombre)
            Exit Sub
        End If

        Call ConsultaSQL("SELECT Nombre FROM Paises WHERE Nombre='" & Replace(txtNombre.Text, "'", "''") & "' AND Codigo<>'" & Replace(txtCodigo.Text, "'", "''") & "'", Data, 20)
        If Data.Tables(0).Rows.Count > 0 Then
            MsgBox("Ya existe un país con el mismo nombre", MsgBoxStyle.Information)
            Call SetFocus2(txtNombre)
            Exit Sub
        End If

        If Not Modificado Then
            Call ConsultaSQL("SELECT Codigo FROM Paises WHERE Codigo='" & Replace(txtCodigo.Text, "'", "''") & "'", Data, 20)
            If Data.Tables(0).Rows.Count <= 0 Then
                Call EjecutaSQL("INSERT INTO Paises (Codigo,Nombre) VALUES ('" & Replace(txtCodigo.Text, "'", "''") & "','" & Replace(txtNombre.Text, "'", "''") & "')")
            Else
                MsgBox("Ya existe este código de país", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        Else
            Call ConsultaSQL("SELECT Codigo FROM Paises WHERE Codigo='" & Replace(txtCodigo.Text, "'", "''") & "'", Data, 20)
            If Data.Tables(0).Rows.Count > 0 Then
                Call EjecutaSQL("UPDATE Paises SET Nombre='" & Replace(txtNombre.Text, "'", "''") & "'WHERE Codigo='" & Replace(txtCodigo.Text, "'", "''") & "'")
            Else
                MsgBox("No existe el país a modificar en la base de datos", MsgBoxStyle.Critical)
                Exit Sub
            End If
        End If

        Call Bloquear()
        Call Limpiar()
        Call GeneraTabla()

    End Sub

    Private Sub Cancelar(ByVal sender As Object, ByVal e As Object)

        Call Bloquear()
        Call Tabla_SelectedIndexChanged(sender, e)

    End Sub

    Private Sub Eliminar()
        Dim Data As New DataSet
        Dim Resp As Object

        Resp = MsgBox("¿Desea eliminar el país '" & txtCodigo.Text & "'?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo)
        If Resp = MsgBoxResult.Yes Then
            Call ConsultaSQL("SELECT * FROM Clientes WHERE NPais='" & Replace(txtCodigo.Text, "'", "''") & "'", Data, 20)
            If Data.Tables(0).Rows.Count > 0 Then
                MsgBox("No se puede eliminar porque existen clientes que pertenecen a este país", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            Call EjecutaSQL("DELETE Paises WHERE Codigo='" & Replace(txtCodigo.Text, "'", "''") & "'")
            Call EjecutaSQL("DELETE Provincias WHERE NPais='" & Replace(txtCodigo.Text, "'", "''") & "'")
            Call EjecutaSQL("DELETE Poblaciones WHERE NPais='" & Replace(txtCodigo.Text, "'", "''") & "'")

            Call Bloquear()
            Call Limpiar()
            Call GeneraTabla()
        End If

    End Sub

    Private Sub Bloquear()

        Datos.Enabled = False
        Tabla1.Enabled = True
        btnNuevo.Enabled = True
        btnModificar.Enabled = False
        btnDeshacer.Enabled = False
        btnGuardar.Enabled = False
        btnEliminar.Enabled = False
        btnCerrar.Enabled = True
        btnValidar.Enabled = False
        btnBuscar.Enabled = True

    End Sub

    Private Sub DesBloquear()

        Datos.Enabled = True
        Tabla1.Enabled = False
        btnNuevo.Enabled = False
        btnModificar.Enabled = False
        btnDeshacer.Enabled = True
        btnGuardar.Enabled = True
        btnEliminar.Enabled = True
        btnCerrar.Enabled = False
        btnValidar.Enabled = False
        btnBuscar.Enabled = False

    End Sub

    Private Sub Limpiar()

        txtCodigo.Text = ""
        txtNombre.Text = ""

    End Sub

    Private Sub GeneraTabla()
        Dim Data As New DataSet

        Call ConsultaSQL("SELECT Codigo,Nombre FROM Paises ORDER BY Codigo", Data, 20)
        Call ListaData3(Data, Tabla, 0, False)

    End Sub

    Private Sub txtNContacto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call FormatoTextBox(sender, Formato.Codigo)
    End Sub


    Private Sub txtNombre_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        Call FormatoTextBox(sender, Formato.Texto)
    End Sub

    Private Sub txtCargo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call FormatoTextBox(sender, Formato.Texto)
    End Sub

    Private Sub txtEMail_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call FormatoTextBox(sender, Formato.Texto)
    End Sub

    Private Sub txtTelefono_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call FormatoTextBox(sender, Formato.Codigo)
    End Sub

    Private Sub txtObservaciones_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call FormatoTextBox(sender, Formato.Texto)
    End Sub

    Private Sub dlgContactosPro_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim MiBoton As ToolBarButton

        If Not e.Shift Then
            Select Case e.KeyCode

                Case Keys.F2 ' Nuevo
                    MiBoton = btnNuevo
                    If Not MiBoton Is Nothing Then
                        If MiBoton.Enabled And MiBoton.Visible Then Call Nuevo()
                    End If
                Case Keys.F3 ' Modificar
                    MiBoton = btnModificar
                    If Not MiBoton Is Nothing Then
                        If MiBoton.Enabled And MiBoton.Visible Then Call Modificar()
                    End If
                Case Keys.Escape : ' Cancelar
                    If btnDeshacer.Enabled Then ' Hemos pinchado en el botón cancelar
                        MiBoton = btnDeshacer
                        If Not MiBoton Is Nothing Then
                            If MiBoton.Enabled And MiBoton.Visible Then Call Cancelar(sender, e)
                        End If
                    Else ' No hemos pinchado en el botón cancelar, sino en el de cerrar
                        MiBoton = btnCerrar
                        If Not MiBoton Is Nothing Then
                            If MiBoton.Enabled And MiBoton.Visible Then Me.Ok = False : Me.Close()
                        End If
                    End If
                Case Keys.F4 ' Guardar
                    MiBoton = btnGuardar
                    If Not MiBoton Is Nothing Then
                        If MiBoton.Enabled And MiBoton.Visible Then Call Guardar()
                    End If
                Case Keys.F5 ' Eliminar
                    MiBoton = btnEliminar
                    If Not MiBoton Is Nothing Then
                        If MiBoton.Enabled And MiBoton.Visible Then Call Eliminar()
                    End If
                Case Keys.F6 ' Buscar
                    MiBoton = btnBuscar
                    If Not MiBoton Is Nothing Then
                        If MiBoton.Enabled And MiBoton.Visible Then Call Buscar()
                    End If
                Case Keys.F7 ' Validar
                    MiBoton = btnValidar
                    If Not MiBoton Is Nothing Then
                        If MiBoton.Enabled And MiBoton.Visible Then Call Validar()
                    End If
                Case Keys.Enter
                    If Me.ActiveControl.Name = "txtObservaciones" Then Exit Sub
                    Call SendEnter(Me)
            End Select
        End If

    End Sub

    Private Sub txtNContacto_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)
    End Sub

    Private Sub txtNombre_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombre.GotFocus
        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)
    End Sub

    Private Sub txtCargo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)
    End Sub

    Private Sub txtEmail_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)
    End Sub

    Private Sub txtTelefono_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)
    End Sub

    Private Sub txtObservaciones_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)
    End Sub

    Private Sub Tabla_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.SelectedIndexChanged
        Dim Data As New DataSet

        If Tabla.SelectedItems.Count > 0 Then
            Call ConsultaSQL("SELECT * FROM Paises WHERE Codigo='" & Tabla.SelectedItems(0).Text & "'", Data, 20)
            If Data.Tables(0).Rows.Count > 0 Then
                txtCodigo.Text = ExtraeCampo(Data.Tables(0).Rows(0).Item("Codigo"), "", "dd/MM/yy")
                txtNombre.Text = ExtraeCampo(Data.Tables(0).Rows(0).Item("Nombre"), "", "dd/MM/yy")
                btnEliminar.Enabled = True
                btnModificar.Enabled = True
                If Origen Then btnValidar.Enabled = True
            Else
                Call Limpiar()
                btnEliminar.Enabled = False
                btnModificar.Enabled = False
                btnValidar.Enabled = False
            End If
        End If

    End Sub
    Private Sub Validar()

        If Tabla.SelectedItems.Count > 0 And Origen Then
            NPais = txtCodigo.Text
            Nombre = txtNombre.Text
            Ok = True
            Me.Close()
        End If
    End Sub

    Private Sub Tabla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.DoubleClick
        Call Validar()
    End Sub

    Private Sub Tabla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Tabla.KeyDown
        If e.KeyCode = Keys.Enter Then Call Validar()
    End Sub

    Private Sub txtCodigo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.TextChanged
        Call FormatoTextBox(sender, Formato.Codigo)
    End Sub

    Private Sub txtPrecio_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call FormatoTextBox(sender, Formato.Moneda)
    End Sub
End Class
