' Los listados se ven en el visor de informes (el sustituto de Crystal Reports): el listado de cobros de su propio
' diálogo muestra las ventas y devoluciones del día que el programa apuntó en Movimientos, con sus totales.
' Contra el sustituto de SQL Server.
Public Class InformesTests

    Public Sub New()
        Preparar()
    End Sub

    ' Lo que muestra la rejilla de la pestaña «tabla» del visor: una línea por fila con las columnas dadas, separadas por ";".
    Private Shared Function Filas(ByVal visor As Control, ByVal tabla As String, ByVal ParamArray columnas() As String) As List(Of String)
        Dim lineas As New List(Of String)
        Dim pagina As TabPage = CType(visor.Controls.Find(tabla, True)(0), TabPage)
        ' Como quien la mira: la rejilla de una pestaña se llena al mostrarse.
        CType(pagina.Parent, TabControl).SelectedTab = pagina
        Application.DoEvents()
        Dim rejilla As DataGridView = CType(pagina.Controls(0), DataGridView)
        For Each fila As DataGridViewRow In rejilla.Rows
            lineas.Add(String.Join(";", Array.ConvertAll(columnas, Function(c) Convert.ToString(fila.Cells(c).FormattedValue))))
        Next
        Return lineas
    End Function

    <Fact>
    Public Sub ElListadoDeCobrosMuestraLasVentasYDevolucionesDeHoyDelTerminal()
        Comun.CodigoTerminal = "T9"
        Ejecutar("DELETE FROM Movimientos WHERE CodTerminal = @t", "@t", "T9")
        ' Fecha, Operacion, Ticket, Concepto, CodVendedor, Saldo, Estado, Cobrado, Pendiente, Pago (1 efectivo, 2 tarjeta), Tarjeta
        Comun.Movimientos(Today.AddSeconds(1), "4", "T9-1", "Venta", "01", 10.0, "C", 10.0, 0.0, 1, "")
        Comun.Movimientos(Today.AddSeconds(2), "5", "T9-2", "Devolución", "01", 4.0, "C", 4.0, 0.0, 2, "")
        Comun.Movimientos(Today.AddSeconds(3), "2", "", "Entrada de caja", "01", 50.0, "C", 0.0, 0.0, 1, "")
        Comun.Movimientos(Today.AddDays(-3), "4", "T9-0", "Venta", "01", 7.0, "C", 7.0, 0.0, 1, "")

        Using dlg As New TPV.dlgListadoCobros
            dlg.Show()
            ' «Terminal Local - T9», la segunda entrada; «Hoy» viene marcado.
            CType(dlg.Controls.Find("cmbTerminales", True)(0), ComboBox).SelectedIndex = 1
            CType(dlg.Controls.Find("btnAceptar", True)(0), Button).PerformClick()
            Application.DoEvents()
            Dim visor As Control = dlg.Controls.Find("Informe1", True)(0)

            Assert.Equal(New String() {"T9-1;Venta;10", "T9-2;Devolución;-4"}, Filas(visor, "Movimientos", "Ticket", "Operacion", "Saldo"))
            Assert.Equal(New String() {"6;10;-4"}, Filas(visor, "TotalCobros", "Total", "Efectivo", "Tarjeta"))
        End Using
    End Sub

End Class
