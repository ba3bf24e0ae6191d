Partial Class dlgFacturaPro2
    Inherits System.Windows.Forms.Form

    Public Serie As String = ""
    Public NFactura As String = ""
    Private Numero As String
    Private ValorIVA As Double
    Private AlbaranesIn(0) As String
    Private CambiaCombo1 As Boolean
    Private CambiaCombo2 As Boolean
    Private CambiaCombo3 As Boolean
    Private ValorRecargo As Double
    Private filaalm As String
    Private columnaalm As String
    Private ModificarConcepto As Boolean = False
    Private UsarTallas As Boolean = False
    Private GrupoTallas As String
    Private UsarEnvases As Boolean = False
    Private Marcados As Boolean = False
    Private UsarPrecios As Boolean = False
    Private BloqCalc As Boolean = False
    Private Imprimiendo As Boolean = False
    Private Impresora As String
    Private TextodgVencimientos As System.Windows.Forms.DataGridViewTextBoxEditingControl

    Public Sub New()
        InitializeComponent()
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents DatosProveedor As System.Windows.Forms.GroupBox
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents txtProveedor As System.Windows.Forms.TextBox
    Friend WithEvents lblProveedor As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Imagenes As System.Windows.Forms.ImageList
    Friend WithEvents DatosFactura As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtFactura As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigo As System.Windows.Forms.Label
    Friend WithEvents dgVencimientos2 As System.Windows.Forms.DataGridView
    Friend WithEvents cVencimNumero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cVencimFecha As TPV.DataGridDatePickerColumna
    Friend WithEvents cVencimTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dpFecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCerrar As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnMod As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnNuevo As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCancelar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Barra As System.Windows.Forms.ToolBar
    Friend WithEvents btnGuardar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnImprimir As System.Windows.Forms.ToolBarButton
    Friend WithEvents CodigoArticulo As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PanelEnvases As System.Windows.Forms.Panel
    Friend WithEvents lblDescEnvase As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents lblCantEnvase As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents lblCodEnvase As System.Windows.Forms.Label
    Friend WithEvents lblCodAlmEnvase As System.Windows.Forms.Label
    Friend WithEvents lblMinEnvase As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents lblDifEnvase As System.Windows.Forms.Label
    Friend WithEvents lblNomAlmEnvase As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtImporte As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblIVA As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblRecargo As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PanelTallas As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents lblGrupoTallas As System.Windows.Forms.Label
    Friend WithEvents lblNomGrupoTallas As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents lblDiferencia As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents lblMinimo As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents lblCantidad As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents lblTalla As System.Windows.Forms.Label
    Friend WithEvents lblCodAlmacen As System.Windows.Forms.Label
    Friend WithEvents lblAlmacen As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents btnStockTallas As System.Windows.Forms.Button
    Friend WithEvents tbAlmacenes As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents cAlmacen As System.Windows.Forms.ColumnHeader
    Friend WithEvents cIndice As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCodigoBarras As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCantidad As System.Windows.Forms.ColumnHeader
    Friend WithEvents cConcepto As System.Windows.Forms.ColumnHeader
    Friend WithEvents cGrupoTallas As System.Windows.Forms.ColumnHeader
    Friend WithEvents cTalla As System.Windows.Forms.ColumnHeader
    Friend WithEvents cPrecioUni As System.Windows.Forms.ColumnHeader
    Friend WithEvents cDescuento1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cDescuento2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cTotal2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CodigoAlmacen As System.Windows.Forms.ColumnHeader
    Friend WithEvents CodigoAlbaran As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCodEnvase As System.Windows.Forms.ColumnHeader
    Friend WithEvents Tabla1 As System.Windows.Forms.GroupBox
    Friend WithEvents Tabla As System.Windows.Forms.ListView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnModificar As System.Windows.Forms.Button
    Friend WithEvents btnAlbaran As System.Windows.Forms.Button
    Friend WithEvents btnQuitar As System.Windows.Forms.Button
    Friend WithEvents btnAñadir As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents lblTotalConcepto As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtDto2 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtDto1 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtCodArticulo As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtPrecio As System.Windows.Forms.TextBox
    Friend WithEvents txtCantidad As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btnBuscarArticulo As System.Windows.Forms.Button
    Friend WithEvents cbAlmacen As System.Windows.Forms.ComboBox
    Friend WithEvents lblCdArticulo As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents PanelTalla As System.Windows.Forms.Panel
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cmbTalla As System.Windows.Forms.ComboBox
    Friend WithEvents PanelEnvase As System.Windows.Forms.Panel
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents cmbEnvase As System.Windows.Forms.ComboBox
    Friend WithEvents FormasPago As System.Windows.Forms.GroupBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents lblTotalVencim As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents btnElimVencim As System.Windows.Forms.Button
    Friend WithEvents btnAñadirVencim As System.Windows.Forms.Button
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents btnCambiarFP As System.Windows.Forms.Button
    Friend WithEvents cmbFPago As System.Windows.Forms.ComboBox
    Friend WithEvents lblDescripcion As System.Windows.Forms.Label
    Friend WithEvents lblFPago As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents ttConceptos As System.Windows.Forms.ToolTip
    Friend WithEvents cUsarPrecios As System.Windows.Forms.ColumnHeader
    Friend WithEvents cIndicePrecios As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCodPrecio As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmbTipoIVA As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPVP As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtBeneficio As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents cBeneficio As System.Windows.Forms.ColumnHeader
    Friend WithEvents cPVP As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblCodArticulo As System.Windows.Forms.TextBox
    Friend WithEvents cmbSerie As System.Windows.Forms.ComboBox
    Friend WithEvents btnImprimirEtiquetas As System.Windows.Forms.ToolBarButton
End Class
