' Part of the touch-screen point-of-sale form. It toggles the button panel between product
' families and brands, and computes loyalty points for the current sale. Each click of the toggle
' queries one list into DatosFamMarc. It then fills the panel's child buttons in order and records
' the shown range in MinFamMarc and MaxFamMarc. The points calculation reads its thresholds from
' the confpuntosporcantidad table and the total from ResulVenta.
Imports TPV.ModuloComun
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Management
Imports Microsoft.VisualBasic.ControlChars
Imports System.Drawing.Printing


Partial Public Class frmTPVTactil
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnMarcFam As System.Windows.Forms.Button
    Friend WithEvents txtBuscarCodigo As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Index range of the rows shown on the panel. Each load resets MinFamMarc to 0 and sets
    ''' MaxFamMarc to the index of the last filled button.
    ''' </summary>
    Private MaxFamMarc As Integer 'Para el scroll de las familias
    Private MinFamMarc As Integer

    ''' <summary>
    ''' Shared by both branches, so it holds whichever list, families or brands, was loaded last.
    ''' </summary>
    Private DatosFamMarc As DataSet

    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub btnMarcFam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarcFam.Click
        Dim ImagenBoton As Image

        OcultarBotonesFamMarc()
        ' The button caption doubles as the mode flag. It names the list this click loads, then is
        ' swapped to name the other list.
        If btnMarcFam.Text = "FAMILIAS (F2)" Then
            ConsultaSQL("SELECT Familias.Familia,Familias.Codigo,ImagenesFam.Imagen,Familias.CFondoBoton,Familias.CTextoBoton FROM Familias LEFT OUTER JOIN ImagenesFam ON Familias.Codigo=ImagenesFam.CodFamilia WHERE isnull(Familias.MostrarTPV,1)=1 ORDER BY Familias.FAMILIA", DatosFamMarc)
            btnMarcFam.Text = "MARCAS (F2)"
            gbFamilias.Text = "FAMILIAS"
            Dim i As Integer = 0
            MinFamMarc = i
            If DatosFamMarc.Tables(0).Rows.Count > 0 Then
                For Each row As DataRow In DatosFamMarc.Tables(0).Rows
                    ' Row i is written into the panel's i-th child control, so the order of the
                    ' panel's controls decides which button gets which row.
                    With Me.PanelFamMarc.Controls.Item(i)
                        .Text = ExtraeCampo(row(0))
                        .Tag = ExtraeCampo(row(1))
                        ' The fallbacks are ARGB values: -1 is opaque white for the background and
                        ' -16777216 is opaque black for the text.
                        .BackColor = System.Drawing.Color.FromArgb(CInt(ExtraeCampo(row(3), -1)))
                        .ForeColor = System.Drawing.Color.FromArgb(CInt(ExtraeCampo(row(4), -16777216)))
                        ImagenBoton = LeerImagenSQL(row(2))
                        If ImagenBoton IsNot Nothing Then
                            ' A failure while resizing or assigning the image is swallowed, so the
                            ' button still shows its text and colours.
                            Try
                                ImagenBoton = TamañoImagen(ImagenBoton, 60, 65)
                                ImagenBotonFamMarc(.Name, ImagenBoton)
                            Catch ex As Exception

                            End Try
                        End If
                        Me.PanelFamMarc.Controls.Item(i - MinFamMarc).Visible = True
                        i += 1
                        ' Filling stops once every panel button is used. For example, 30 rows and
                        ' 24 buttons fill indexes 0 to 23, giving MaxFamMarc = 23.
                        If i - MinFamMarc >= Me.PanelFamMarc.Controls.Count Then Exit For
                    End With
                Next
                MaxFamMarc = i - 1
            End If
        ElseIf btnMarcFam.Text = "MARCAS (F2)" Then
            ConsultaSQL("SELECT Marcas.Marca,Marcas.Codigo,ImagenesMarca.Imagen,Marcas.CFondoBoton,Marcas.CTextoBoton FROM Marcas LEFT OUTER JOIN ImagenesMarca ON Marcas.Codigo=ImagenesMarca.CodMarca WHERE isnull(Marcas.MostrarTPV,1)=1 ORDER BY Marcas.Marca", DatosFamMarc)
            btnMarcFam.Text = "FAMILIAS (F2)"
            gbFamilias.Text = "MARCAS"
            Dim i As Integer = 0
            MinFamMarc = i
            If DatosFamMarc.Tables(0).Rows.Count > 0 Then
                For Each row As DataRow In DatosFamMarc.Tables(0).Rows
                    With Me.PanelFamMarc.Controls.Item(i)
                        .Text = ExtraeCampo(row(0))
                        .Tag = ExtraeCampo(row(1))
                        .BackColor = System.Drawing.Color.FromArgb(CInt(ExtraeCampo(row(3), -1)))
                        .ForeColor = System.Drawing.Color.FromArgb(CInt(ExtraeCampo(row(4), -16777216)))
                        ImagenBoton = LeerImagenSQL(row(2))
                        If ImagenBoton IsNot Nothing Then
                            Try
                                ImagenBoton = TamañoImagen(ImagenBoton, 60, 65)
                                ImagenBotonFamMarc(.Name, ImagenBoton)
                            Catch ex As Exception

                            End Try
                        End If
                        Me.PanelFamMarc.Controls.Item(i - MinFamMarc).Visible = True
                        i += 1
                        If i - MinFamMarc >= Me.PanelFamMarc.Controls.Count Then Exit For
                    End With
                Next
                MaxFamMarc = i - 1
            End If
        End If
        ' Focus goes back to the code search box, so scanning or typing can continue after the
        ' toggle.
        SetFocus2(txtBuscarCodigo)
    End Sub

    Private Function calcularPuntos() As Decimal
        Dim DatosPuntosPorImporte As New DataSet
        Dim DatosConfigPuntos As New DataSet

        ConsultaSQL("Select puntos,cantidad,minticket from confpuntosporcantidad", DatosConfigPuntos)

        ' Only the first row of the configuration is read. Points are awarded only when the total
        ' is positive and reaches minticket.
        If ResulVenta.TotalPagar >= ExtraeCampo(DatosConfigPuntos.Tables(0).Rows(0).Item("minticket"), 0) And ResulVenta.TotalPagar > 0 Then

            ' Whole currency units are divided by cantidad with integer division, then multiplied
            ' by puntos. For example, a total of 57.80 with cantidad 5 and puntos 2 gives 57 \ 5 =
            ' 11, and 11 × 2 = 22.
            calcularPuntos = (Math.Truncate(CDbl(ResulVenta.TotalPagar)) \ ExtraeCampo(DatosConfigPuntos.Tables(0).Rows(0).Item("cantidad"), 0)) * ExtraeCampo(DatosConfigPuntos.Tables(0).Rows(0).Item("puntos"), 0)
        Else
            calcularPuntos = 0
        End If
    End Function

End Class
