' Alta de un artículo (dlgNuevoArticulo) como la abre una entrada de mercancía: con el código
' de barras leído (NuevoCodBarras), en la versión 4 con varios precios, guardado por el botón 4 de su barra
' contra el sustituto de SQL Server. La prueba contesta los MsgBox y el diálogo del precio.
Public Class NuevoArticuloTests
    Implements IDisposable

    Private ReadOnly Respuestas As New Contestador
    Private ReadOnly VersionTPV As Short = TPV.Comun.VersionTPV
    ''' <summary>
    ''' Filled from lbCodigo as soon as the dialog is shown, so Borrar in Dispose deletes the rows
    ''' of the article that the test created, even when an assertion fails later.
    ''' </summary>
    Private Codigo As String = ""

    Public Sub New()
        Preparar()
        Borrar()
        Ejecutar("INSERT INTO Familias (Codigo, Familia) VALUES ('ZZ01', 'FAMILIA DE PRUEBA')")
        Ejecutar("INSERT INTO TiposIVA (Codigo, Descripcion, Valor, Defecto, Recargo) VALUES ('Z1', 'IVA PRUEBA 21', 21, 0, 0)")
        Ejecutar("INSERT INTO TiposIVACompras (Codigo, Descripcion, Valor, Defecto, Recargo) VALUES ('Z1', 'IVA COMPRA PRUEBA 21', 21, 0, 0)")
        ' Version 4 makes the dialog ask, while it loads, whether the article may have several
        ' prices; each test answers that question before Show.
        TPV.Comun.VersionTPV = 4
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Respuestas.Dispose()
        Borrar()
        TPV.Comun.VersionTPV = VersionTPV
    End Sub

    ''' <summary>
    ''' Runs in the constructor, before anything is inserted, and again in Dispose; only the article
    ''' rows matching Codigo are deleted.
    ''' </summary>
    Private Sub Borrar()
        For Each t In {"Articulos", "CodigosBarras", "PreciosArticulos", "ImagenesArt"}
            Ejecutar("DELETE FROM " & t & " WHERE CodArticulo='" & Codigo & "'")
        Next
        Ejecutar("DELETE FROM Familias WHERE Codigo='ZZ01'")
        Ejecutar("DELETE FROM TiposIVA WHERE Codigo='Z1'")
        Ejecutar("DELETE FROM TiposIVACompras WHERE Codigo='Z1'")
    End Sub

    <Fact>
    Public Sub UnArticuloNuevoGuardaSusCodigosYSusPrecios()
        Dim f As New TPV.dlgNuevoArticulo
        f.NuevoCodBarras = "8400000000017"
        ' Queued before Show because the question appears while the form loads; the Assert.Empty
        ' at 201 proves it was asked and answered.
        Respuestas.Responder(DialogResult.Yes) ' ¿puede tener varios precios?
        f.Show()
        Application.DoEvents()
        Assert.Empty(Respuestas)
        Codigo = f.lbCodigo.Text
        f.cbFamilia.SelectedIndex = f.cbFamilia.FindStringExact("FAMILIA DE PRUEBA")
        f.cmbTipoIVA.SelectedIndex = f.cmbTipoIVA.FindStringExact("IVA PRUEBA 21")
        f.cmbTipoIVACompras.SelectedIndex = f.cmbTipoIVACompras.FindStringExact("IVA COMPRA PRUEBA 21")
        f.txtNombre.Text = "ARTICULO DE PRUEBA"
        f.txtDescripcion.Text = "ARTICULO DE PRUEBA NUEVO"
        f.txtCosteCompras.Text = "10"
        f.txtBeneficio1.Text = "50"
        ' The price button is pressed with the prices tab selected, as a user would do.
        f.TabControl1.SelectedTab = f.tpPrecios
        ' Filled in and accepted when dlgAñadirPrecio opens from btnAñadirPrecio: cost 10, margin
        ' 50 and PVP1 16.
        Respuestas.Responder(Of TPV.dlgAñadirPrecio)(Sub(d)
                                                         d.txtCosteCompras.Text = "10"
                                                         d.txtBeneficio1.Text = "50"
                                                         d.txtPVP1.Text = "16"
                                                         d.btnAceptar.PerformClick()
                                                     End Sub)
        f.btnAñadirPrecio.PerformClick()
        ' Button 4 saves, and the program then asks whether to close the window.
        Respuestas.Responder(DialogResult.Yes) ' guardado: ¿cerrar la ventana?
        PulsarBoton(f.Barra, 4)
        Assert.Empty(Respuestas)

        Dim art As DataRow = Leer("SELECT * FROM Articulos WHERE CodArticulo='" & Codigo & "'").Rows(0)
        Assert.Equal({"ARTICULO DE PRUEBA", "ZZ01"}, {art("Nombre"), art("CodigoFam")})
        ' Cost 10 with a 50 % margin gives Precio 10 × 1.5 = 15, and the 21 % IVA gives PVP 15 ×
        ' 1.21 = 18.15.
        Assert.Equal({15.0, 18.15}, {CDbl(art("Precio")), CDbl(art("PVP"))})
        Assert.True(CBool(art("UsarPrecios")))
        Assert.Equal("8400000000017", Leer("SELECT CodigoBarras FROM CodigosBarras WHERE CodArticulo='" & Codigo & "'").Rows(0)(0))
        Dim precio As DataRow = Leer("SELECT CodPropio, BaseImpVenta, PVP1 FROM PreciosArticulos WHERE CodArticulo='" & Codigo & "'").Rows(0)
        ' CodPropio is expected to be the four characters of Codigo starting at position 3,
        ' followed by "AA"; BaseImpVenta and PVP1 are the 15 and 16 from the price dialog.
        Assert.Equal({Mid(Codigo, 3, 4) & "AA", "15", "16"}, {precio(0), CStr(precio(1)), CStr(precio(2))})
    End Sub

    ' Un código de barras que ya es el código propio de otro artículo no se guarda.
    <Fact>
    Public Sub UnCodigoDeBarrasQueEsElCodigoPropioDeOtroNoSeGuarda()
        ' The other article already holds the scanned code in its own CodigoBarras column.
        Ejecutar("INSERT INTO Articulos (CodArticulo, Nombre, CodigoBarras) VALUES ('999909', 'OTRO ARTICULO', '8400000000017')")
        Dim f As New TPV.dlgNuevoArticulo
        Try
            f.NuevoCodBarras = "8400000000017"
            Respuestas.Responder(DialogResult.Yes) ' ¿puede tener varios precios?
            f.Show()
            Application.DoEvents()
            Codigo = f.lbCodigo.Text
            f.cbFamilia.SelectedIndex = f.cbFamilia.FindStringExact("FAMILIA DE PRUEBA")
            f.cmbTipoIVA.SelectedIndex = f.cmbTipoIVA.FindStringExact("IVA PRUEBA 21")
            f.cmbTipoIVACompras.SelectedIndex = f.cmbTipoIVACompras.FindStringExact("IVA COMPRA PRUEBA 21")
            f.txtNombre.Text = "ARTICULO DE PRUEBA"
            f.txtDescripcion.Text = "ARTICULO DE PRUEBA NUEVO"
            f.txtCosteCompras.Text = "10"
            f.txtBeneficio1.Text = "50"
            ' Only the OK for the duplicate message is queued, so the close question from a
            ' successful save must never appear.
            Respuestas.Responder(DialogResult.OK) ' el código de barras ya existe
            PulsarBoton(f.Barra, 4)
            Assert.Empty(Respuestas)
            Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM Articulos WHERE CodArticulo=@c", "@c", Codigo)))
        Finally
            f.Dispose() ' sigue abierta: otra prueba la tomaría por su ventana
            ' Borrar only clears rows for Codigo, so the other article is removed here.
            Ejecutar("DELETE FROM Articulos WHERE CodArticulo='999909'")
        End Try
    End Sub
End Class
