Partial Class frmConfiguracion
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCabLin1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtCabLin3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCabLin4 As System.Windows.Forms.TextBox
    Friend WithEvents txtCabLin6 As System.Windows.Forms.TextBox
    Friend WithEvents txtCabLin7 As System.Windows.Forms.TextBox
    Friend WithEvents txtCabLin2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCabLin5 As System.Windows.Forms.TextBox
    Friend WithEvents txtPublicidad As System.Windows.Forms.TextBox
    Friend WithEvents txtDespedida As System.Windows.Forms.TextBox
    Friend WithEvents txtCajon1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCajon10 As System.Windows.Forms.TextBox
    Friend WithEvents txtCajon9 As System.Windows.Forms.TextBox
    Friend WithEvents txtCajon8 As System.Windows.Forms.TextBox
    Friend WithEvents txtCajon7 As System.Windows.Forms.TextBox
    Friend WithEvents txtCajon6 As System.Windows.Forms.TextBox
    Friend WithEvents txtCajon5 As System.Windows.Forms.TextBox
    Friend WithEvents txtCajon4 As System.Windows.Forms.TextBox
    Friend WithEvents txtCajon3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCajon2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCortar2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCortar3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCortar4 As System.Windows.Forms.TextBox
    Friend WithEvents txtCortar1 As System.Windows.Forms.TextBox
    Friend WithEvents chCajon As System.Windows.Forms.CheckBox
    Friend WithEvents chCortar As System.Windows.Forms.CheckBox
    Friend WithEvents chFechaHora As System.Windows.Forms.CheckBox
    Friend WithEvents chVendedor As System.Windows.Forms.CheckBox
    Friend WithEvents chTicket As System.Windows.Forms.CheckBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmbAlmacenes As System.Windows.Forms.ComboBox
    Friend WithEvents ckDetalle As System.Windows.Forms.CheckBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tbTicket As System.Windows.Forms.TabPage
    Friend WithEvents tbAlmacen As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ckPrefijo As System.Windows.Forms.CheckBox
    Friend WithEvents ckFamilia As System.Windows.Forms.CheckBox
    Friend WithEvents gbPropio As System.Windows.Forms.GroupBox
    Friend WithEvents ckHabilitar As System.Windows.Forms.CheckBox
    Friend WithEvents txtPrefijo As System.Windows.Forms.TextBox
    Friend WithEvents ckCodigoArticulo As System.Windows.Forms.CheckBox
    Friend WithEvents ckMarca As System.Windows.Forms.CheckBox
    Friend WithEvents lblEjemplo As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblFormato As System.Windows.Forms.Label
    Friend WithEvents tbCodPropio As System.Windows.Forms.TabPage
    Friend WithEvents tbContabilidad As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtSubEmitidas As System.Windows.Forms.TextBox
    Friend WithEvents txtSubRecibidas As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtDigitos As System.Windows.Forms.TextBox
    Friend WithEvents tbRedondeos As System.Windows.Forms.TabPage
End Class
