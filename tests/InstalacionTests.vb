Imports System.Data.SqlClient

' Instalador de las bases de datos (001_BDAplicacion): la clase Installer que ejecuta installutil crea
' TPVStandar y TPVStandar2 en el sustituto de SQL Server con los scripts BDAplicacion.sql y
' BDAplicacion2.sql y los datos iniciales, y las borra al desinstalar. Como borran las bases que usan
' las demás pruebas, estas corren solas y las dejan instaladas.
<CollectionDefinition("Instalacion", DisableParallelization:=True)>
Public Class ColeccionInstalacion
End Class

<Collection("Instalacion")>
Public Class InstalacionTests
    ' Installer.Install y Uninstall de Mono no hacen nada: como installutil, la prueba lanza los eventos
    ' que atiende Instalacion.vb (AfterInstall y BeforeUninstall).
    Private Class Instalador
        Inherits BDAplicacion.Installer

        Public Sub Instalar()
            Esperar(Sub() OnAfterInstall(New Hashtable))
        End Sub

        Public Sub Desinstalar()
            Esperar(Sub() OnBeforeUninstall(New Hashtable))
        End Sub

        ' Tras un error el instalador abre un MsgBox que nadie cierra: pasado un minuto la prueba falla.
        Private Shared Sub Esperar(ByVal Paso As Action)
            Dim Fallo As Exception = Nothing
            Dim Hilo As New Threading.Thread(Sub()
                                                 Try
                                                     Paso()
                                                 Catch ex As Exception
                                                     Fallo = ex
                                                 End Try
                                             End Sub)
            Hilo.IsBackground = True
            Hilo.Start()
            Assert.True(Hilo.Join(60000), "El instalador no ha terminado: espera respuesta a un mensaje de error")
            If Fallo IsNot Nothing Then Throw Fallo
        End Sub
    End Class

    Private Const Servidor As String = "data source=(local)\QUAVORIA;user id=sa;pwd=YOUR_PASSWORD;initial catalog="

    Private Shared Function Consulta(ByVal BaseDatos As String, ByVal Sql As String) As DataTable
        Dim Tabla As New DataTable
        Using Adaptador As New SqlDataAdapter(Sql, Servidor & BaseDatos)
            Adaptador.Fill(Tabla)
        End Using
        Return Tabla
    End Function

    ' Sin servidor el instalador se pararía en su MsgBox; así la prueba falla antes, con el error.
    Public Sub New()
        Consulta("master", "SELECT 1")
        ' Las conexiones que otras pruebas dejan en el grupo impedirían borrar las bases.
        SqlConnection.ClearAllPools()
    End Sub

    <Fact>
    Public Sub InstalarCreaLasDosBasesConSusDatosIniciales()
        Using Instalacion As New Instalador
            Instalacion.Desinstalar()
            Instalacion.Instalar()
        End Using

        Assert.Equal("ALMACEN PRINCIPAL", Consulta("TPVStandar", "SELECT Nombre FROM Almacenes WHERE Codigo='01'").Rows(0)(0))
        Assert.Equal("TERMINAL PRINCIPAL", Consulta("TPVStandar", "SELECT Descripcion FROM Terminal WHERE Codigo='01'").Rows(0)(0))
        Assert.Equal(Now.Year, Consulta("TPVStandar", "SELECT Año FROM Ejercicio").Rows(0)(0))
        Assert.Equal("USUARIO 1", Consulta("TPVStandar", "SELECT Nombre FROM Usuarios WHERE Defecto=1").Rows(0)(0))
        Dim Iva As DataTable = Consulta("TPVStandar", "SELECT Codigo, Valor FROM TiposIVA WHERE Defecto=1")
        Assert.Equal("1", Iva.Rows(0)("Codigo"))
        Assert.Equal(16.0, CDbl(Iva.Rows(0)("Valor")))
        Assert.Equal(3, Consulta("TPVStandar", "SELECT * FROM TiposIVACompras").Rows.Count)
        Assert.Equal(2, Consulta("TPVStandar", "SELECT * FROM TiposRetensionIngresos").Rows.Count)
        Assert.Equal("A", Consulta("TPVStandar", "SELECT Serie FROM SeriesFacturacion WHERE IsVis=1").Rows(0)(0))
        ' Sin fila de versión, el primer arranque pasa por la actualización (dlgSplash).
        Assert.Equal(0, Consulta("TPVStandar", "SELECT * FROM ActualizacionDB").Rows.Count)

        ' El archivo se llena con INSERT INTO ... SELECT *: mismas columnas, en el mismo orden y tipo.
        For Each Tabla As String In {"Facturas", "DetalleFacturas", "Vencimientos", "AlbaranesS", "AlbaranesLineasS"}
            Dim Trabajo As DataColumnCollection = Consulta("TPVStandar", "SELECT * FROM " & Tabla).Columns
            Dim Archivo As DataColumnCollection = Consulta("TPVStandar2", "SELECT * FROM " & Tabla).Columns
            Assert.Equal(Trabajo.Count, Archivo.Count)
            For i As Integer = 0 To Trabajo.Count - 1
                Assert.Equal(Trabajo(i).ColumnName, Archivo(i).ColumnName)
                Assert.Equal(Trabajo(i).DataType, Archivo(i).DataType)
            Next
        Next
    End Sub

    <Fact>
    Public Sub DesinstalarBorraLasDosBases()
        Using Instalacion As New Instalador
            Instalacion.Desinstalar()
            Try
                Assert.Throws(Of SqlException)(Sub() Consulta("TPVStandar", "SELECT * FROM Terminal"))
                Assert.Throws(Of SqlException)(Sub() Consulta("TPVStandar2", "SELECT * FROM Facturas"))
            Finally
                SqlConnection.ClearAllPools()
                Instalacion.Instalar()
            End Try
        End Using
    End Sub
End Class
