' Dialog that edits invoice header settings kept in the current user's registry key
' SOFTWARE\\Microsoft\\DiscoTPV\\CabFactura. On load it creates that key with empty defaults if it
' is absent, then copies every value into the form's controls and tries to show the stored logo
' image. Accepting checks the logo path when both options are on, writes every control back under
' the same value names and closes. The two check boxes only switch the header panel's enabled
' state and the logo panel's visibility.
Imports Microsoft.Win32
Imports System.IO

Public Class dlgCabeceraFactura

#Region " Código generado por el Diseñador de Windows Forms "

    Private Sub btnExaminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExaminar.Click
        ' The dialog result is ignored; an empty FileName means nothing was chosen, which works
        ' because FileName is cleared again at the end of this block.
        AbrirArchivo.ShowDialog()
        If AbrirArchivo.FileName <> "" Then
            txtRuta.Text = AbrirArchivo.FileName
            ' The old image is kept so it can be disposed only after the new one is assigned,
            ' releasing the file it was loaded from.
            Dim imgAnterior As System.Drawing.Image = Logo.Image
            Logo.Image = System.Drawing.Bitmap.FromFile(txtRuta.Text)
            If imgAnterior IsNot Nothing Then imgAnterior.Dispose()
            Logo.Show()
            AbrirArchivo.FileName = ""
        End If
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim rkDiscoTPV As RegistryKey
        ' And evaluates all three conditions; the path is tested only when it is non-empty and
        ' both boxes are checked, so with the logo box unchecked an invalid path is still saved.
        If txtRuta.Text <> "" And ckCabecera.Checked = True And ckLogo.Checked = True Then
            Dim FileToDelete As System.IO.FileStream
            Try
                ' Opening the file for reading and closing it at once just proves it exists and is
                ' readable; on failure the message is shown and the method exits without saving or
                ' closing.
                FileToDelete = New System.IO.FileStream(txtRuta.Text, FileMode.Open, FileAccess.Read)
                FileToDelete.Close()
            Catch ex As Exception
                MsgBox("La ruta a la imagen del logotipo de empresa no es válida", MsgBoxStyle.Critical)
                Exit Sub
            End Try
        End If
        ' CreateSubKey opens the key if it already exists, so repeated saves overwrite the same
        ' values.
        rkDiscoTPV = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\CabFactura")
        ' Booleans are written as text such as "True", which CBool converts back on load.
        rkDiscoTPV.SetValue("Cabecera", ckCabecera.Checked)
        rkDiscoTPV.SetValue("Logo", ckLogo.Checked)
        rkDiscoTPV.SetValue("RutaImagen", txtRuta.Text)
        rkDiscoTPV.SetValue("Cabecera1", txtCabLin1.Text)
        rkDiscoTPV.SetValue("Cabecera2", txtCabLin2.Text)
        rkDiscoTPV.SetValue("Cabecera3", txtCabLin3.Text)
        rkDiscoTPV.SetValue("Cabecera4", txtCabLin4.Text)
        rkDiscoTPV.SetValue("Cabecera5", txtCabLin5.Text)
        rkDiscoTPV.SetValue("Cabecera6", txtCabLin6.Text)
        rkDiscoTPV.SetValue("Cabecera7", txtCabLin7.Text)
        rkDiscoTPV.SetValue("PiePagina", txtPiePagina.Text)
        rkDiscoTPV.SetValue("Lugar", txtLugar.Text)
        rkDiscoTPV.Close()
        Me.Close()

    End Sub

    Private Sub dlgCabeceraFactura_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CambiarEstilo(Me)

        Dim rkDiscoTPV As RegistryKey

        'Si no existe esta clave en el Registro, creamos y establecemos valores por defecto.
        rkDiscoTPV = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\CabFactura", True)
        ' OpenSubKey returns Nothing when the key does not exist yet, as on first use.
        If rkDiscoTPV Is Nothing Then
            rkDiscoTPV = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\CabFactura")
            rkDiscoTPV.SetValue("Cabecera", False)
            rkDiscoTPV.SetValue("Logo", False)
            rkDiscoTPV.SetValue("RutaImagen", "")
            rkDiscoTPV.SetValue("Cabecera1", "")
            rkDiscoTPV.SetValue("Cabecera2", "")
            rkDiscoTPV.SetValue("Cabecera3", "")
            rkDiscoTPV.SetValue("Cabecera4", "")
            rkDiscoTPV.SetValue("Cabecera5", "")
            rkDiscoTPV.SetValue("Cabecera6", "")
            rkDiscoTPV.SetValue("Cabecera7", "")
            rkDiscoTPV.SetValue("PiePagina", "")
            rkDiscoTPV.SetValue("Lugar", "")
        End If
        'Cargamos los valores de las claves del Registro al formulario.
        ckCabecera.Checked = CBool(rkDiscoTPV.GetValue("Cabecera", False))
        ckLogo.Checked = CBool(rkDiscoTPV.GetValue("Logo", False))
        txtRuta.Text = CStr(rkDiscoTPV.GetValue("RutaImagen", ""))
        txtCabLin1.Text = CStr(rkDiscoTPV.GetValue("Cabecera1", ""))
        txtCabLin2.Text = CStr(rkDiscoTPV.GetValue("Cabecera2", ""))
        txtCabLin3.Text = CStr(rkDiscoTPV.GetValue("Cabecera3", ""))
        txtCabLin4.Text = CStr(rkDiscoTPV.GetValue("Cabecera4", ""))
        txtCabLin5.Text = CStr(rkDiscoTPV.GetValue("Cabecera5", ""))
        txtCabLin6.Text = CStr(rkDiscoTPV.GetValue("Cabecera6", ""))
        txtCabLin7.Text = CStr(rkDiscoTPV.GetValue("Cabecera7", ""))
        txtPiePagina.Text = CStr(rkDiscoTPV.GetValue("PiePagina", ""))
        txtLugar.Text = CStr(rkDiscoTPV.GetValue("Lugar", ""))
        rkDiscoTPV.Close()
        ' An empty or missing path makes FromFile throw; the error is ignored and no logo is
        ' shown.
        Try
            Logo.Image = System.Drawing.Bitmap.FromFile(txtRuta.Text)
        Catch ex As Exception
            'No hay imagen para recuperar, o las fuentes no existen.
        End Try

    End Sub


    ''' <summary>
    ''' Setting Checked during load raises this only when the value differs from the designer's, so
    ''' the panel's starting state otherwise comes from the designer.
    ''' </summary>
    Private Sub ckCabecera_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckCabecera.CheckedChanged
        If ckCabecera.Checked Then
            PanelCabecera.Enabled = True
        Else
            PanelCabecera.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Unlike the header panel, the logo panel is hidden rather than disabled.
    ''' </summary>
    Private Sub ckLogo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckLogo.CheckedChanged
        If ckLogo.Checked Then
            PanelLogo.Visible = True
        Else
            PanelLogo.Visible = False
        End If
    End Sub
#End Region

End Class
