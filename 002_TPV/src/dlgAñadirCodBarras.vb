''' <summary>
''' Dialog that takes a barcode typed in txtTexto and accepts it only if no other record already
''' uses it. Aceptar starts False and becomes True only after every duplicate check passes, so
''' closing any other way leaves it False. The checks run in order against CodigosBarras, then the
''' article's own code in Articulos, then, only when VersionTPV is 4, the price code in
''' PreciosArticulos. The first check that finds a match shows a warning and stops.
''' </summary>
Public Class dlgAñadirCodBarras
    Inherits System.Windows.Forms.Form
    Public Aceptar As Boolean = False


#Region " Código generado por el Diseñador de Windows Forms "

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub


#End Region

    Private Sub txtTexto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTexto.TextChanged
        FormatoTextBox(sender, 56)
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim dsCodBarras As New DataSet

        ' Replace doubles each single quote so the typed text stays inside the SQL literal. UPPER
        ' on both sides makes the match ignore case, so abc1 collides with ABC1.
        Call ConsultaSQL("SELECT CodArticulo FROM CodigosBarras WHERE UPPER(CodigoBarras)=UPPER('" & Replace(txtTexto.Text, "'", "''") & "')", dsCodBarras)

        If dsCodBarras.Tables(0).Rows.Count > 0 Then
            MsgBox("El código de barras introducido ya está siendo utilizado en otro artículo", MsgBoxStyle.Exclamation)

            Exit Sub
        End If

        Call ConsultaSQL("SELECT CodArticulo FROM Articulos WHERE UPPER(CodigoBarras)=UPPER('" & Replace(txtTexto.Text, "'", "''") & "')", dsCodBarras)

        If dsCodBarras.Tables(0).Rows.Count > 0 Then
            MsgBox("El código de barras introducido ya está siendo utilizado como codigo propio por algún articulo", MsgBoxStyle.Exclamation)

            Exit Sub
        End If

        ' This third check runs only in version 4 of the TPV; otherwise two checks are enough to
        ' accept.
        If VersionTPV = 4 Then
            Call ConsultaSQL("SELECT CodArticulo FROM PreciosArticulos WHERE UPPER(CodPropio)=UPPER('" & Replace(txtTexto.Text, "'", "''") & "')", dsCodBarras)

            If dsCodBarras.Tables(0).Rows.Count > 0 Then
                MsgBox("El código de barras introducido ya está siendo utilizado como codigo propio de precio por algún articulo", MsgBoxStyle.Exclamation)

                Exit Sub
            End If
        End If

        ' Only reached when no query found a row; it marks the result for whoever reads Aceptar
        ' after the dialog closes.
        Aceptar = True

        Me.Close()

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
End Class
