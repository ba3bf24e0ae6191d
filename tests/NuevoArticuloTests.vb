Imports System.Data.SqlClient
Imports System.Reflection

' Alta de un artículo (dlgNuevoArticulo, trabajo 65) como la abre una entrada de mercancía: con el código
' de barras leído (NuevoCodBarras), en la versión 4 con varios precios, guardado por el botón 4 de su barra
' contra el sustituto de SQL Server. La prueba contesta los MsgBox y el diálogo del precio.
Public Class NuevoArticuloTests
    Implements IDisposable

    Private ReadOnly Respuestas As New Queue(Of DialogResult)
    Private ReadOnly VersionTPV As Short = TPV.Comun.VersionTPV
    Private Codigo As String = ""

    Public Sub New()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-ES")
        Try
            TPV.Comun.Conexion.Open()
        Catch ex As SqlException
            Using instalador As New BDAplicacion.Installer
                instalador.Install(New Hashtable)
            End Using
        Finally
            TPV.Comun.Conexion.Close()
        End Try
        Borrar()
        Ejecutar("INSERT INTO Familias (Codigo, Familia) VALUES ('ZZ01', 'FAMILIA DE PRUEBA')")
        Ejecutar("INSERT INTO TiposIVA (Codigo, Descripcion, Valor, Defecto, Recargo) VALUES ('Z1', 'IVA PRUEBA 21', 21, 0, 0)")
        Ejecutar("INSERT INTO TiposIVACompras (Codigo, Descripcion, Valor, Defecto, Recargo) VALUES ('Z1', 'IVA COMPRA PRUEBA 21', 21, 0, 0)")
        TPV.Comun.VersionTPV = 4
        AddHandler Application.Idle, AddressOf Contestar
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        RemoveHandler Application.Idle, AddressOf Contestar
        Borrar()
        TPV.Comun.VersionTPV = VersionTPV
    End Sub

    Private Sub Borrar()
        For Each t In {"Articulos", "CodigosBarras", "PreciosArticulos", "ImagenesArt"}
            Ejecutar("DELETE FROM " & t & " WHERE CodArticulo='" & Codigo & "'")
        Next
        Ejecutar("DELETE FROM Familias WHERE Codigo='ZZ01'")
        Ejecutar("DELETE FROM TiposIVA WHERE Codigo='Z1'")
        Ejecutar("DELETE FROM TiposIVACompras WHERE Codigo='Z1'")
    End Sub

    Private Shared Function Leer(ByVal sql As String) As DataTable
        Dim t As New DataTable
        Using a As New SqlDataAdapter(sql, TPV.Comun.Conexion.ConnectionString)
            a.Fill(t)
        End Using
        Return t
    End Function

    Private Shared Sub Ejecutar(ByVal sql As String)
        Leer(sql)
    End Sub

    ' Los MsgBox se contestan en orden; el diálogo del precio se rellena y se acepta.
    Private Sub Contestar(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms
            If f.Visible AndAlso f.GetType.Name = "MessageBoxForm" AndAlso f.DialogResult = DialogResult.None AndAlso Respuestas.Count > 0 Then
                f.DialogResult = Respuestas.Dequeue()
                Exit For
            ElseIf f.Visible AndAlso TypeOf f Is TPV.dlgAñadirPrecio AndAlso f.DialogResult = DialogResult.None Then
                Dim d = CType(f, TPV.dlgAñadirPrecio)
                d.txtCosteCompras.Text = "10"
                d.txtBeneficio1.Text = "50"
                d.txtPVP1.Text = "16"
                d.btnAceptar.PerformClick()
                Exit For
            End If
        Next
    End Sub

    <Fact>
    Public Sub UnArticuloNuevoGuardaSusCodigosYSusPrecios()
        Dim f As New TPV.dlgNuevoArticulo
        f.NuevoCodBarras = "8400000000017"
        Respuestas.Enqueue(DialogResult.Yes) ' ¿puede tener varios precios?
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
        f.TabControl1.SelectedTab = f.tpPrecios
        f.btnAñadirPrecio.PerformClick()
        Respuestas.Enqueue(DialogResult.Yes) ' guardado: ¿cerrar la ventana?
        GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.Barra, New Object() {New ToolBarButtonClickEventArgs(f.Barra.Buttons(4))})
        Assert.Empty(Respuestas)

        Dim art As DataRow = Leer("SELECT * FROM Articulos WHERE CodArticulo='" & Codigo & "'").Rows(0)
        Assert.Equal({"ARTICULO DE PRUEBA", "ZZ01"}, {art("Nombre"), art("CodigoFam")})
        Assert.Equal({15.0, 18.15}, {CDbl(art("Precio")), CDbl(art("PVP"))})
        Assert.True(CBool(art("UsarPrecios")))
        Assert.Equal("8400000000017", Leer("SELECT CodigoBarras FROM CodigosBarras WHERE CodArticulo='" & Codigo & "'").Rows(0)(0))
        Dim precio As DataRow = Leer("SELECT CodPropio, BaseImpVenta, PVP1 FROM PreciosArticulos WHERE CodArticulo='" & Codigo & "'").Rows(0)
        Assert.Equal({Mid(Codigo, 3, 4) & "AA", "15", "16"}, {precio(0), CStr(precio(1)), CStr(precio(2))})
    End Sub
End Class
