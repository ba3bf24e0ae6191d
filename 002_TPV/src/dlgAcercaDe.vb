''' <summary>
''' Shows an about dialog. On load it applies the common style, then fills the product name, version
''' and configuration labels from the global values TipoVersionTPV and VersionTPV. The info button
''' reads the path of the system information tool from the local-machine registry and launches it.
''' Any exception on that path is reported in a critical message box.
''' </summary>
Public Class dlgAcercaDe

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub dlgAcercaDe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CambiarEstilo(Me)

        ' A TipoVersionTPV of 4 selects the commercial-management name, and any other value gets
        ' the TPV name.
        If TipoVersionTPV = 4 Then
            lblEtiqueta.Text = "Gest-Commerce Versión: " & Application.ProductVersion
        Else
            lblEtiqueta.Text = "TPV-Commerce Versión: " & Application.ProductVersion
        End If

        lblVersion.Text = Application.ProductVersion

        'Asignar la Cadena del Tipo de Configuración del Producto
        Select Case VersionTPV
            Case 1
                If TipoVersionTPV = 4 Then lblConfiguracion.Text = "1. Gestión Comercial" Else lblConfiguracion.Text = "1. TPV Estandar"
            Case 2
                lblConfiguracion.Text = "2. TPV Zapaterías y Tiendas de Ropa"
            Case 3
                lblConfiguracion.Text = "3. TPV Cafeterías y Pubs"
            Case 4
                lblConfiguracion.Text = "4. TPV Joyerías y Platerías"
            Case 5
                lblConfiguracion.Text = "5. TPV Centros de Belleza"
            Case 6
                lblConfiguracion.Text = "6. TPV Estandar Táctil"
            ' Values outside 1 to 6 fall back to the standard label, which is also what case 1
            ' shows unless TipoVersionTPV is 4.
            Case Else
                lblConfiguracion.Text = "1. TPV Estandar"
        End Select

        If TipoVersionTPV = 5 Then lbInfoVersion.Text = "Versión Básica"

    End Sub

    Private Sub btnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub

    'Activar la Información del Sistema
    Private Sub btnInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInfo.Click
        Dim Registros As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
        Dim Registro As Microsoft.Win32.RegistryKey = Nothing

        Try

            Registro = Registros.OpenSubKey("SOFTWARE\Microsoft\Shared Tools\MSINFO")

            If Not Registro Is Nothing Then
                ' "No" is the default returned when PATH is absent, so the Shell call below is
                ' skipped in that case.
                Dim strRegistro As String = CType(Registro.GetValue("PATH", "No"), String)

                If strRegistro <> "No" Then
                    Shell(strRegistro, AppWinStyle.NormalFocus)
                End If

            End If

        Catch excAbrirAyuda As Exception
            MsgBox("No se ha podido mostrar la información del sistema", _
              MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)

        Finally
            ' The close runs in Finally so the key is released even when Shell throws.
            If Registro IsNot Nothing Then Registro.Close()
        End Try

    End Sub

End Class
