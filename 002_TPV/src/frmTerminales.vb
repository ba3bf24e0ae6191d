''' <summary>
''' Maintains the lstTerminales table of terminal numbers, descriptions and IP addresses through a
''' list view and a toolbar. On load the edit buttons are disabled and GeneraTabla fills the list.
''' Selecting rows sets NTerminal and enables the matching buttons. The toolbar dispatches to
''' Añadir, Eliminar and Modificar. Each shows dlgAñadirTerminal or a confirmation, runs its SQL,
''' then refreshes the list and disables the buttons again.
''' </summary>
Public Class frmTerminales
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Terminal number of the single selected row, or empty when zero or several rows are selected;
    ''' Modificar acts only when it has length 2.
    ''' </summary>
    Dim NTerminal As String = ""
#Region " Código generado por el Diseñador de Windows Forms "

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

#End Region

    Private Sub GeneraTabla()
        Dim Datos As New DataSet
        Tabla.Items.Clear()

        ' Column order matters: the other methods read the number from sub-item 1, the description
        ' from 2 and the IP from 3.
        Call ConsultaSQL("SELECT NTerminal,Descripcion,DireccionIP FROM lstTerminales", Datos)

        ' On an empty result ListaData is skipped, leaving the list cleared.
        If Datos.Tables(0).Rows.Count > 0 Then
            ListaData(Datos, Tabla, 0, False)
        End If

        Call SetFocus2(Tabla)
    End Sub

    Private Sub BarraTipo_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles BarraTipo.ButtonClick
        ' Only button indices 1, 3, 4 and 5 act; a click on any other button does nothing.
        Select Case BarraTipo.Buttons.IndexOf(e.Button)

            Case 1
                Me.Close()
            Case 3
                Añadir()
            Case 4
                Eliminar()
            Case 5
                Modificar()
        End Select

    End Sub

    Private Sub Añadir()
        Dim Terminales As New DataSet
        Dim dialogo As New dlgAñadirTerminal
        dialogo.Owner = Me
        ' Proposes the highest existing number plus one, cast to INT because NTerminal is compared
        ' as text elsewhere.
        Call ConsultaSQL("SELECT MAX(CAST(NTerminal as INT))+1 FROM lstTerminales", Terminales)

        If Terminales.Tables(0).Rows.Count > 0 Then
            For Each fila As DataRow In Terminales.Tables(0).Rows
                ' Pads to at least two digits, so a maximum of 6 gives 7, shown as "07".
                dialogo.txtCodigo.Text = Format(CLng(ExtraeCampo(fila(0), 0, "dd/MM/yy")), "00")
            Next
        Else
            dialogo.txtCodigo.Text = "01"
        End If

        ' A computed value of zero or less falls back to "01".
        If CInt(dialogo.txtCodigo.Text) <= 0 Then dialogo.txtCodigo.Text = "01"
        ' Codes must be exactly two characters. Once 99 exists, the next value, 100, formats as
        ' "100", and the dialog is discarded without being shown.
        If Len(dialogo.txtCodigo.Text) <> 2 Then
            dialogo.Dispose()
            Exit Sub
        End If

        dialogo.Modificar = False
        dialogo.ShowDialog()
        If dialogo.aceptar Then
            ' Single quotes are doubled so each value stays inside its SQL literal; the code is
            ' not trimmed, unlike IP and description.
            EjecutaSQL("INSERT INTO lstTerminales(NTerminal,DireccionIP,Descripcion) VALUES('" & Replace(dialogo.txtCodigo.Text, "'", "''") & _
                        "','" & Replace(Trim(dialogo.txtIP.Text), "'", "''") & "','" & Replace(Trim(dialogo.txtDescripcion.Text), "'", "''") & "')", True)
            GeneraTabla()
            Bloquear()
        End If
        dialogo.Dispose()
    End Sub

    Private Sub Modificar()
        Dim Terminales As New DataSet

        If Len(NTerminal) <> 2 Then
            Exit Sub
        End If
        Dim dialogo As New dlgAñadirTerminal
        dialogo.Owner = Me
        dialogo.txtCodigo.Text = NTerminal
        dialogo.txtIP.Text = Tabla.SelectedItems(0).SubItems(3).Text
        dialogo.txtDescripcion.Text = Tabla.SelectedItems(0).SubItems(2).Text

        dialogo.Modificar = True
        ' The number is the key in the WHERE clause, so it is locked to keep the update on the
        ' selected terminal.
        dialogo.txtCodigo.Enabled = False

        dialogo.ShowDialog()
        If dialogo.aceptar Then
            EjecutaSQL("UPDATE lstTerminales set DireccionIP='" & Replace(Trim(dialogo.txtIP.Text), "'", "''") & _
                        "',Descripcion='" & Replace(Trim(dialogo.txtDescripcion.Text), "'", "''") & "' WHERE NTerminal='" & Replace(dialogo.txtCodigo.Text, "'", "''") & "'", True)
            GeneraTabla()
            Bloquear()
        End If
        dialogo.Dispose()
    End Sub

    Private Sub Eliminar()
        Dim Result As Object
        Dim cont As Integer
        Result = MsgBox("¿Desea eliminar los Terminales seleccionados?", MsgBoxStyle.YesNo)
        If Result = MsgBoxResult.Yes Then
            For cont = 0 To Tabla.SelectedItems.Count - 1
                ' Each selected row is deleted by its own statement, keyed on the number in
                ' sub-item 1.
                EjecutaSQL("DELETE FROM lstTerminales WHERE NTerminal='" & Replace(Tabla.SelectedItems(cont).SubItems(1).Text, "'", "''") & "'", True)
            Next
            Bloquear()
            GeneraTabla()
        End If
    End Sub

    Private Sub frmTerminales_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Comun.CambiarEstilo(Me)
        Call Bloquear()
        Call GeneraTabla()
    End Sub

    Private Sub Tabla_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabla.SelectedIndexChanged
        If Tabla.SelectedItems.Count = 1 Then
            btnEliminar.Enabled = True
            btnModificar.Enabled = True
            NTerminal = Tabla.SelectedItems(0).SubItems(1).Text
        ElseIf Tabla.SelectedItems.Count > 1 Then
            btnEliminar.Enabled = True
            btnModificar.Enabled = False
            NTerminal = ""
        Else
            ' With no selection both buttons are disabled and NTerminal is cleared.
            Bloquear()
            NTerminal = ""
            Exit Sub
        End If
    End Sub

    Private Sub Bloquear()
        btnEliminar.Enabled = False
        btnModificar.Enabled = False
    End Sub

End Class
