Partial Class dlgAlbaran
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblCP As System.Windows.Forms.Label
    Friend WithEvents lblProvincia As System.Windows.Forms.Label
    Friend WithEvents lblPoblacion As System.Windows.Forms.Label
    Friend WithEvents lblDireccion As System.Windows.Forms.Label
    Friend WithEvents lblNombre As System.Windows.Forms.Label
    Friend WithEvents lblCIF As System.Windows.Forms.Label
    Friend WithEvents lblCContabilidad As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DatosCliente As System.Windows.Forms.GroupBox
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents Imagenes As System.Windows.Forms.ImageList
    Friend WithEvents btnMod As System.Windows.Forms.ToolBarButton
    Friend WithEvents lblCodigo As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents btnImprimir2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Impresora As System.Windows.Forms.PrintDialog
    Friend WithEvents cGrupoTallas As System.Windows.Forms.ColumnHeader
    Friend WithEvents cTalla As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCodEnvase As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCantidad As System.Windows.Forms.ColumnHeader
    Friend WithEvents cConcepto As System.Windows.Forms.ColumnHeader
    Friend WithEvents cAlmacen As System.Windows.Forms.ColumnHeader
    Friend WithEvents cPrecioUni As System.Windows.Forms.ColumnHeader
    Friend WithEvents cTotal As System.Windows.Forms.ColumnHeader
    Friend WithEvents Tabla As System.Windows.Forms.ListView
    Private WithEvents cCodArticulo As System.Windows.Forms.ColumnHeader
    Friend WithEvents ckTranspaso As System.Windows.Forms.CheckBox
    Friend WithEvents cmbAlmacen As System.Windows.Forms.ComboBox
    Friend WithEvents lblAlmacen As System.Windows.Forms.Label
    Friend WithEvents sdGuardarFichero As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cCodPrecio As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCodigoRef As System.Windows.Forms.ColumnHeader
End Class
