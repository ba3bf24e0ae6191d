Imports System.Windows.Forms

Public Class dlgDetalleEnvPubs
     Dim DatosE As New DataSet
     Public CodArticulo As String
     Dim DatosStockE As New DataSet
     Dim DatosPrecios As New DataSet

     Private Sub dlgDetalleEnvPubs_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
          RellenaAlmacenes()
          TablaEnvases()
     End Sub
     ''' <summary>
     ''' Rebuilds the grid for CodArticulo. It loads stock, prices and container rows into the three
     ''' datasets, then fills the zero columns and colours each row by its Diferencia.
     ''' </summary>
     Private Sub TablaEnvases()
          Dim Dr As DataRow

          ' Codes that are not exactly six characters leave the table as it was.
          If Len(CodArticulo) <> 6 Then Exit Sub

          ' Quotes are doubled so the code can sit inside the SQL string literals.
          Dim CodigoSql As String = Replace(CodArticulo, "'", "''")

          ' Construimos la tabla 
          DatosE.Clear()
          DatosStockE.Clear()
          ConsultaSQL("SELECT Stock.CodAlmacen as Almacen,Stock.CodEnvase as CodEnvase,Stock.Cantidad as Cantidad,Stock.CantidadMin as Minimo FROM Stock WHERE CodArticulo='" & CodigoSql & "'", DatosStockE)
          ConsultaSQL("SELECT CodEnvase as CodEnvase,PVP as Precio FROM PreciosEnvases WHERE CodArticulo='" & CodigoSql & "'", DatosPrecios)
          ' The zero columns are placeholders, filled in below.
          ConsultaSQL("SELECT Envases.CodEnvase as CodEnvase, Envases.Descripcion as Descripcion, 0 as Cantidad, 0 as Minimo, 0 as Diferencia,0 as Precio FROM Envases WHERE  Envases.CodArticulo='" & CodigoSql & "' ORDER BY Envases.CodEnvase", DatosE)
          ' Each container row scans every price row. The last price with the same CodEnvase wins.
          ' A container with no price keeps the 0 from the query.
          For Each Dr In DatosE.Tables(0).Rows
               For Each _dr As DataRow In DatosPrecios.Tables(0).Rows
                    If ExtraeCampo(Dr("CodEnvase"), "", "dd/MM/yy") = ExtraeCampo(_dr("CodEnvase"), "", "dd/MM/yy") Then
                         Dr("Precio") = ExtraeCampo(_dr("Precio"), 0, "dd/MM/yy")
                    End If
               Next
          Next

          If cmbAlmacen.SelectedIndex > 0 Then
               For Each Dr In DatosE.Tables(0).Rows
                    Dim Cantidad As Double = 0
                    Dim Minimo As Double = 0
                    For Each fila As DataRow In DatosStockE.Tables(0).Rows
                         If ExtraeCampo(Dr("CodEnvase"), "", "dd/MM/yy") = ExtraeCampo(fila("CodEnvase"), "", "dd/MM/yy") And _
                             ExtraeCampo(fila("Almacen"), "", "dd/MM/yy") = Mid(cmbAlmacen.Text, 1, 2) Then
                              ' If several stock rows match, the last one wins. With no match the
                              ' query's zeros stay.
                              Dr("Cantidad") = ExtraeCampo(fila("Cantidad"), 0, "dd/MM/yy")
                              Dr("Minimo") = ExtraeCampo(fila("Minimo"), 0, "dd/MM/yy")
                         End If
                    Next
               Next
          Else
               ' All warehouses are summed. Stock 10/4 and 5/3 gives Cantidad 15, Minimo 7, and
               ' later Diferencia 8.
               For Each Dr In DatosE.Tables(0).Rows
                    Dim Cantidad As Double = 0
                    Dim Minimo As Double = 0
                    For Each fila As DataRow In DatosStockE.Tables(0).Rows
                         If ExtraeCampo(Dr("CodEnvase"), "", "dd/MM/yy") = ExtraeCampo(fila("CodEnvase"), "", "dd/MM/yy") Then
                              Cantidad += ExtraeCampo(fila("Cantidad"), 0, "dd/MM/yy")
                              Minimo += ExtraeCampo(fila("Minimo"), 0, "dd/MM/yy")
                         End If
                    Next
                    Dr("Cantidad") = Cantidad
                    Dr("Minimo") = Minimo
               Next
          End If

          ' Must run after Cantidad and Minimo are filled.
          CalcularStockEnvases()

          'Tabla
          ListaDataSinNum(DatosE, Tabla, 0, False)
          ' ListaDataSinNum fills the list items in the same column order as DatosE. That is why
          ' SubItems(4) holds Diferencia.
          For i As Integer = 0 To Tabla.Items.Count - 1
               ' Subitem 4 is Diferencia. A difference of zero or below highlights the row.
               If TextoNumerico(Tabla.Items(i).SubItems(4).Text, "1", -1) > 0 Then
                    Tabla.Items(i).BackColor = Color.White
               Else
                    ' Rows at or below the minimum get this colour. Rows above it stay white.
                    Tabla.Items(i).BackColor = Color.FromArgb(-16192)
               End If
          Next
     End Sub

     ''' <summary>
     ''' Sets Diferencia to Cantidad minus Minimo on every row, with null fields read as 0. An
     ''' exception ends the loop silently, so later rows keep their previous Diferencia.
     ''' </summary>
     Private Sub CalcularStockEnvases()
          Try
               For Each Dr As DataRow In DatosE.Tables(0).Rows
                    Dr("Diferencia") = ExtraeCampo(Dr("Cantidad"), 0, "dd/MM/yy") - ExtraeCampo(Dr("Minimo"), 0, "dd/MM/yy")
               Next
          Catch ex As Exception
          End Try
     End Sub

     Private Sub cmbAlmacen_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAlmacen.SelectedIndexChanged
          If Len(cmbAlmacen.Text) > 2 Then
               TablaEnvases()
          End If
     End Sub
     Public Sub RellenaAlmacenes()
          Dim DatosAlmcenes As New DataSet
          Dim Dr As DataRow

          ' Configuramos el combo de Almacen
          cmbAlmacen.Items.Clear()

          ConsultaSQL("SELECT Codigo,Nombre FROM Almacenes ORDER BY Nombre", DatosAlmcenes)
          If DatosAlmcenes.Tables(0).Rows.Count > 0 Then
               cmbAlmacen.Items.Add("<TODOS>")
               For Each Dr In DatosAlmcenes.Tables(0).Rows
                    cmbAlmacen.Items.Add(ExtraeCampo(Dr("Codigo"), "", "dd/MM/yy") & " - " & ExtraeCampo(Dr("Nombre"), "", "dd/MM/yy"))
               Next
          End If
          ' Falsa llamada para posicionar la lista 
          If cmbAlmacen.Items.Count > 0 Then cmbAlmacen.SelectedIndex = 0
     End Sub

     ''' <summary>
     ''' Closes the dialog. Nothing read or shown here is passed back to the caller.
     ''' </summary>
     Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
          Me.Close()
     End Sub
End Class
