''' <summary>
''' Lists the collections and adds, renames or deletes them, writing each change to the database
''' straight away.
''' </summary>
Public Class dlgColecciones
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

#End Region

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        'Se cierra el formulario
        Me.Close()
    End Sub

    Private Sub dlgColecciones_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Se genera la tabla
        GeneraTabla()
    End Sub

    Private Sub btnAñadir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAñadir.Click
        Dim Datos As New Data.DataSet
        'Se define el formulario de añadir Coleccion
        Dim dlgAñadirColeccion As New dlgAñadirColeccion
        'Se define el argumento que se pasará al formulario
        dlgAñadirColeccion.Owner = Me
        'Se obtiene el codigo de la coleccion
        ConsultaSQL("SELECT MAX(CAST(Codigo as INT))+1 FROM Colecciones", Datos, 20)
        'Se deja por defecto el codigo calculado
        If Datos.Tables(0).Rows.Count > 0 Then
            For Each row As DataRow In Datos.Tables(0).Rows
                ' Format pads to four digits, so a highest code of 41 gives "0042". A result above
                ' 9999 gives five digits and is stopped by the length check below.
                dlgAñadirColeccion.lblCodigo.Text = Format(ExtraeCampo(row(0), 0, "dd/MM/yy"), "0000")
            Next
        Else
            ' An aggregate query returns one row even on an empty table, so an empty catalogue
            ' reaches the "<= 0" check rather than this branch.
            dlgAñadirColeccion.lblCodigo.Text = "0001"
        End If
        'Si el codigo es menor o igual a 0 ponemos uno
        If CInt(dlgAñadirColeccion.lblCodigo.Text) <= 0 Then dlgAñadirColeccion.lblCodigo.Text = "0001"
        'Si la longitud del codigo es distinta a cuatro se sale
        If Len(dlgAñadirColeccion.lblCodigo.Text) <> 4 Then Exit Sub
        'Modificar es falso porque se va a añadir
        dlgAñadirColeccion.Modificar = False
        'Se muestra el formulario
        dlgAñadirColeccion.ShowDialog()
        'Si se ha pulsado el boton aceptar
        If dlgAñadirColeccion.Aceptar = True Then
            'Se van a insertar en la base de datos los valores de la nueva coleccion
            EjecutaSQL("INSERT INTO Colecciones(Codigo,Coleccion) VALUES('" & Replace(dlgAñadirColeccion.lblCodigo.Text, "'", "''") & "','" & Replace(Trim(dlgAñadirColeccion.txtColeccion.Text), "'", "''") & "')")
            ' Reloads the list from the database, which brings in the new collection.
            GeneraTabla()
            'Se ordena alfabeticamente
            lstColecciones.Sort()
        End If
    End Sub

    Private Sub btnQuitar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuitar.Click
        Dim Datos As New Data.DataSet
        'Si hay una coleccion seleccionada en la lista
        If lstColecciones.SelectedItems.Count > 0 Then
            'Se evalua si se quiere borrar la coleccion seleccionada
            If MsgBox("Se va a eliminar la coleccion seleccionada, ¿Desea Continuar?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                'Se busca algun articulo el cual tenga ligada esta coleccion
                ConsultaSQL("SELECT * FROM Articulos WHERE Coleccion='" & Replace(Trim(lstColecciones.SelectedItems(0).Text), "'", "''") & "'", Datos, 20)
                'Si devuelve algun registro se advierte de que no se puede borrar la coleccion porque esta ligada a articulos
                If Datos.Tables(0).Rows.Count > 0 Then
                    ' Articulos.Coleccion holds the collection code, so any matching article
                    ' blocks the delete.
                    MsgBox("No se puede eliminar la coleccion porque se encuentra ligada a un artículo", MsgBoxStyle.Exclamation)
                    Exit Sub
                Else
                    'Si la coleccion no se esta utiizando se borra de la base de datos
                    EjecutaSQL("DELETE Colecciones WHERE Codigo='" & Replace(Trim(lstColecciones.SelectedItems(0).Text), "'", "''") & "'")
                    'Se borra de la lista visual
                    lstColecciones.Items.Remove(lstColecciones.SelectedItems(0))
                    'Se enfoca a la lista
                    lstColecciones.Focus()
                End If
            Else
                ' Answering No leaves the collection and the list untouched.
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps both buttons in step with the selection, so the modify and delete handlers can read
    ''' SelectedItems(0).
    ''' </summary>
    Private Sub lstColecciones_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstColecciones.SelectedIndexChanged
        'Si hay alguna coleccion seleccionada se activa el boton de quitar coleccion y modificar
        If lstColecciones.SelectedItems.Count <= 0 Then
            btnQuitar.Enabled = False
            btnModificar.Enabled = False
        Else
            btnQuitar.Enabled = True
            btnModificar.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Needs a selected item. The button is enabled only while the list has a selection.
    ''' </summary>
    Private Sub btnModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificar.Click
        Dim Datos As New Data.DataSet
        'Se define el formulario para añadir Coleccion
        Dim dlgAñadirColeccion As New dlgAñadirColeccion
        'Se define el argumento para el propietario del formulario
        dlgAñadirColeccion.Owner = Me
        'Se pasan los parametros del objeto seleccionado
        dlgAñadirColeccion.lblCodigo.Text = lstColecciones.SelectedItems(0).Text
        dlgAñadirColeccion.txtColeccion.Text = lstColecciones.SelectedItems(0).SubItems(1).Text
        'Si la longitud del codigo es distinta a cuatro se sale
        If Len(dlgAñadirColeccion.lblCodigo.Text) <> 4 Then Exit Sub
        'Modificar es true porque se esta modificando
        dlgAñadirColeccion.Modificar = True
        'Se muestra el formulario
        dlgAñadirColeccion.ShowDialog()
        'Si se ha indicado aceptar se va a realizar el cambio en la base de datos
        If dlgAñadirColeccion.Aceptar = True Then
            ' Only the description changes; the code is the key of the row and the dialog shows it
            ' as a label.
            EjecutaSQL("UPDATE Colecciones SET Coleccion='" & Replace(Trim(dlgAñadirColeccion.txtColeccion.Text), "'", "''") & "' WHERE Codigo='" & Replace(dlgAñadirColeccion.lblCodigo.Text, "'", "''") & "'")
            'Se actualiza la tabla visual
            GeneraTabla()
            'Se ordena alfabeticamente
            lstColecciones.Sort()
        End If
    End Sub


    'Genera la tabla visual
    Private Sub GeneraTabla()
        Dim Datos As New Data.DataSet
        'Se cogen las colecciones ordenadas por descripcion
        ConsultaSQL("SELECT * FROM Colecciones ORDER BY Coleccion", Datos, 20)
        Dim i As Integer = 0
        'Se pone a blanco la tabla visual 
        lstColecciones.Items.Clear()
        ' i stays equal to the index of the item just added, because the list was cleared first.
        For Each row As DataRow In Datos.Tables(0).Rows
            'Se añade la columna con el codigo
            lstColecciones.Items.Add(ExtraeCampo(row(0), "", "dd/MM/yy"))
            'Se añade a la misma columna la descripcion de la coleccion
            lstColecciones.Items(i).SubItems.Add(ExtraeCampo(row(1), "", "dd/MM/yy"))
            i = i + 1
        Next
        'Se enfoca el foco en la tabla
        lstColecciones.Focus()
        'Se desactivan los botones de quitar coleccion y modificar porque no hay ninguna coleccion seleccionada
        btnQuitar.Enabled = False
        ' After a reload nothing is selected. SelectedIndexChanged turns these buttons back on
        ' when the user picks a row.
        btnModificar.Enabled = False
    End Sub

End Class
