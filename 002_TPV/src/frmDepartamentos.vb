' Maintains the Departamentos table through a list view. Loading fills the list from the database,
' and the add, modify and remove buttons run SQL statements before refreshing or editing the list.
' Adding and modifying both open a dlgAñadirDepartamento dialog and set its Modificar flag. They
' write to the table only if the dialog's Aceptar flag is set after it closes. GeneraTabla resets
' the list and disables the remove and modify buttons, which the selection handler turns back on
' once an item is selected.
Imports System.Data.SqlClient
Partial Public Class frmDepartamentos
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Me.Close()
    End Sub

    Private Sub frmDepartamentos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GeneraTabla()
    End Sub

    Private Sub btnAñadir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAñadir.Click

        Dim ds As New DataSet, dlgDepartamento As dlgAñadirDepartamento

        dlgDepartamento = New dlgAñadirDepartamento

        dlgDepartamento.Owner = Me
        '*** Se actualizan códigos numéricos ***
        ConsultaSQL("SELECT MAX(CAST(Codigo as INT))+1 FROM Departamentos", ds, 20)
        If ds.Tables(0).Rows.Count > 0 Then
            For Each dtrDepartamento As DataRow In ds.Tables(0).Rows
                dlgDepartamento.lblCodigo.Text = Format(ExtraeCampo(dtrDepartamento(0), 0, "dd/MM/yy"), "0")
            Next
        Else
            dlgDepartamento.lblCodigo.Text = "1"
        End If
        ' Replaces a proposed code of zero or below with 1.
        If CInt(dlgDepartamento.lblCodigo.Text) <= 0 Then dlgDepartamento.lblCodigo.Text = "1"
        ' Only single-character codes open the dialog. For example, if the highest code is 9, the
        ' proposal is 10, whose length is 2, so nothing happens.
        If Len(dlgDepartamento.lblCodigo.Text) = 1 Then
            dlgDepartamento.Modificar = False
            dlgDepartamento.ShowDialog()

            If dlgDepartamento.Aceptar Then
                EjecutaSQL("INSERT INTO Departamentos(Codigo,Departamento) VALUES('" & TextoSQL(dlgDepartamento.lblCodigo.Text) & "','" & TextoSQL(Trim(dlgDepartamento.txtDepartamento.Text)) & "')")

                ' The list is rebuilt from the database, so the new row appears in order.
                Me.GeneraTabla()
                Me.lstDepartamentos.Sort()
            End If

        End If
    End Sub

    Private Sub btnQuitar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuitar.Click

        Dim ds As New DataSet

        If lstDepartamentos.SelectedItems.Count > 0 Then
            If MsgBox("Se va a eliminar el departamento seleccionado, ¿Desea Continuar?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' Looks for articles that reference this department's code. Any match blocks the
                ' delete, so no article is left pointing at a missing department.
                ConsultaSQL("SELECT * FROM Articulos WHERE CodigoDepartamento='" & TextoSQL(Trim(lstDepartamentos.SelectedItems(0).Text)) & "'", ds, 20)

                If ds.Tables(0).Rows.Count > 0 Then
                    MsgBox("No se puede eliminar el departamento porque se encuentra ligado a un artículo", MsgBoxStyle.Exclamation)
                Else
                    EjecutaSQL("DELETE Departamentos WHERE Codigo='" & TextoSQL(Trim(lstDepartamentos.SelectedItems(0).Text)) & "'")
                    ' Removes only the selected row from the list instead of rebuilding the whole
                    ' list from the database.
                    lstDepartamentos.Items.Remove(lstDepartamentos.SelectedItems(0))
                    lstDepartamentos.Focus()
                End If

            End If
        End If
    End Sub

    Private Sub lstDepartamentos_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstDepartamentos.SelectedIndexChanged
        If lstDepartamentos.SelectedItems.Count <= 0 Then

            btnQuitar.Enabled = False
            btnModificar.Enabled = False
        Else
            btnQuitar.Enabled = True
            btnModificar.Enabled = True
        End If
    End Sub

    Private Sub btnModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificar.Click
        Dim ds As New DataSet, DlgModificarDepartamento As dlgAñadirDepartamento

        DlgModificarDepartamento = New dlgAñadirDepartamento

        DlgModificarDepartamento.Owner = Me
        ' SelectedItems(0) is the selection that enabled this button. Column 0 holds the code and
        ' column 1 the name, as GeneraTabla fills them.
        DlgModificarDepartamento.lblCodigo.Text = lstDepartamentos.SelectedItems(0).Text
        DlgModificarDepartamento.txtDepartamento.Text = lstDepartamentos.SelectedItems(0).SubItems(1).Text

        ' Applies the same one-character code rule as when adding.
        If Len(DlgModificarDepartamento.lblCodigo.Text) = 1 Then
            DlgModificarDepartamento.Modificar = True
            DlgModificarDepartamento.ShowDialog()

            If DlgModificarDepartamento.Aceptar Then
                ' The code is shown in a label and used as the key, so only the name changes.
                EjecutaSQL("UPDATE Departamentos SET Departamento='" & TextoSQL(Trim(DlgModificarDepartamento.txtDepartamento.Text)) & "' WHERE Codigo='" & TextoSQL(DlgModificarDepartamento.lblCodigo.Text) & "'")
                Me.GeneraTabla()
                lstDepartamentos.Sort()
            End If
        End If

    End Sub
    '*** Procedimiento Para actualizar los datos en la tabla ***
    Private Sub GeneraTabla()

        Dim ds As New DataSet, i As Integer

        ConsultaSQL("SELECT * FROM Departamentos ORDER BY Departamento", ds, 20)
        i = 0

        ' Clearing first keeps i equal to the index of the item just added, so the name is added
        ' as a subitem on that same row.
        lstDepartamentos.Items.Clear()
        For Each DtrDepartamentos As DataRow In ds.Tables(0).Rows
            Me.lstDepartamentos.Items.Add(ExtraeCampo(DtrDepartamentos(0), "", "dd/MM/yy"))
            Me.lstDepartamentos.Items(i).SubItems.Add(ExtraeCampo(DtrDepartamentos(1), "", "dd/MM/yy"))
            i = i + 1
        Next

        lstDepartamentos.Focus()      '*** Hacemos que el objeto obtenga el enfoque ***
        ' After a rebuild nothing is selected, so both buttons stay off until the selection
        ' handler turns them on.
        btnQuitar.Enabled = False
        btnModificar.Enabled = False

    End Sub

    '*** Duplica las comillas simples de un texto para usarlo en SQL ***
    Private Function TextoSQL(ByVal texto As String) As String
        ' Doubling each single quote keeps it inside a SQL string literal; for example, O'Neil
        ' becomes O''Neil.
        Return Replace(texto, "'", "''")
    End Function

End Class
