' Shows an article's stock for each size of its size group, for one chosen warehouse or summed
' over all of them. On load, RellenaAlmacenes fills the warehouse combo and selects its first
' entry, which can already trigger a rebuild through cmbAlmacen_SelectedIndexChanged; TablaTallas
' then builds the table. TablaTallas reads the stock rows and the size list, merges quantity and
' minimum into the size rows and has CalcularStockTallas compute each difference. It then lists
' the rows into Tabla and colours them.
Imports VB = Microsoft.VisualBasic

Public Class dlgStockTallas

    ''' <summary>
    ''' Must be set before the dialog loads; TablaTallas does nothing unless it is exactly 6
    ''' characters long.
    ''' </summary>
    Public CodArticulo As String
    Public GrupoTallas As String

    Private DatosT As New DataSet
    Private DatosStockT As New DataSet

    Private Sub dlgStockTallas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call RellenaAlmacenes()
        Call TablaTallas()
    End Sub

    Private Sub TablaTallas()
        Dim I As Integer
        Dim DATOS As DataRow
        Dim DATOS1 As DataRow

        Dim Cantidad As Double
        Dim Minimo As Double
        Dim CANTIDADTotal As Double
        Dim MINIMOTotal As Double


        ' On a wrong-length code the method returns before clearing anything, so Tabla keeps
        ' whatever it showed before.
        If Len(CodArticulo) <> 6 Then
            Exit Sub
        End If

        Call DatosT.Clear()
        Call DatosStockT.Clear()

        Call ModuloComun.ConsultaSQL("SELECT Stock.CodAlmacen as Almacen,Stock.Talla as Talla,Stock.Cantidad as Cantidad,Stock.CantidadMin as Minimo FROM Stock WHERE CodArticulo='" & Replace(CodArticulo, "'", "''") & "' AND GrupoTallas='" & Replace(GrupoTallas, "'", "''") & "'", DatosStockT)
        ' Size rows start with zero quantity, minimum and difference, so sizes with no stock rows
        ' still appear with 0.
        Call ModuloComun.ConsultaSQL("SELECT Tallas.Codigo as Talla, Tallas.Descripcion as Descripcion, 0 as Cantidad, 0 as Minimo, 0 as Diferencia " & _
                           "FROM Tallas WHERE  Tallas.GrupoTallas='" & Replace(GrupoTallas, "'", "''") & "' ORDER BY Tallas.Codigo", DatosT)

        'Ahora hay que agrupar por almacen
        If cmbAlmacen.SelectedIndex > 0 Then
            For Each DATOS In DatosT.Tables(0).Rows
                Cantidad = 0
                Minimo = 0
                For Each DATOS1 In DatosStockT.Tables(0).Rows
                    If ExtraeCampo(DATOS("Talla")) = ExtraeCampo(DATOS1("Talla")) And ExtraeCampo(DATOS1("Almacen")) = Mid(cmbAlmacen.Text, 1, 2) Then
                        DATOS("Cantidad") = ExtraeCampo(DATOS1("Cantidad"), 0)
                        DATOS("Minimo") = ExtraeCampo(DATOS1("Minimo"), 0)
                    End If
                Next

            Next

        Else

            For Each DATOS In DatosT.Tables(0).Rows
                CANTIDADTotal = 0
                MINIMOTotal = 0
                For Each DATOS1 In DatosStockT.Tables(0).Rows
                    ' Column 0 is Talla. For example, 4 units in one warehouse and 3 in another
                    ' give 7.
                    If ExtraeCampo(DATOS(0)) = ExtraeCampo(DATOS1("Talla")) Then
                        CANTIDADTotal = CANTIDADTotal + ExtraeCampo(DATOS1("Cantidad"), 0)
                        MINIMOTotal = MINIMOTotal + ExtraeCampo(DATOS1("Minimo"), 0)
                    End If
                Next
                DATOS("Cantidad") = CANTIDADTotal
                DATOS("Minimo") = MINIMOTotal
            Next


        End If

        Call CalcularStockTallas()

        Call ListaDataSinNum(DatosT, Tabla)

        'Ahora que tenemos la tabla rellena, ponemos el color del fondo de las que son negativas o
        'si la diferencia es menor que el stock minimo
        For I = 0 To Tabla.Items.Count - 1

            ' SubItems(4) is the Diferencia column. A difference of 0 or less, e.g. quantity 2
            ' with minimum 2, gets the highlight colour.
            If TextoNumerico(Tabla.Items(I).SubItems(4).Text) > 0 Then
                Tabla.Items(I).BackColor = Color.White
            Else
                Tabla.Items(I).BackColor = Color.FromArgb(&HFFFFC040)
            End If

        Next I

    End Sub

    Private Sub CalcularStockTallas()
        Dim Datos As DataRow

        Try
            For Each Datos In DatosT.Tables(0).Rows
                ' Difference is quantity minus minimum, e.g. 5 − 2 = 3, with missing values read
                ' as 0.
                Datos("Diferencia") = ExtraeCampo(Datos("Cantidad"), 0) - ExtraeCampo(Datos("Minimo"), 0)
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbAlmacen_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAlmacen.SelectedIndexChanged
        If Len(cmbAlmacen.Text) > 2 Then Call TablaTallas()
    End Sub

    Public Sub RellenaAlmacenes()
        Dim dtsTiendas As New DataSet
        Dim DATOS As DataRow

        cmbAlmacen.Items.Clear()

        Call ConsultaSQL("SELECT Codigo,Nombre FROM Almacenes ORDER BY Nombre", dtsTiendas)

        If dtsTiendas.Tables(0).Rows.Count > 0 Then
            cmbAlmacen.Items.Add("<TODOS>")

            For Each DATOS In dtsTiendas.Tables(0).Rows
                cmbAlmacen.Items.Add(ExtraeCampo(DATOS("Codigo")) & " - " & ExtraeCampo(DATOS("Nombre")))
            Next

        End If

        If cmbAlmacen.Items.Count > 0 Then cmbAlmacen.SelectedIndex = 0
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Call Me.Close()
    End Sub

End Class
