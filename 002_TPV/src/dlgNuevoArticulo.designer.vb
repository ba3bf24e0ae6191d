Public Partial Class dlgNuevoArticulo
    Inherits System.Windows.Forms.Form

    Friend WithEvents lstPrecios As System.Windows.Forms.ListView
    Friend WithEvents cCodigoPrecio As System.Windows.Forms.ColumnHeader
    Friend WithEvents cNProveedor As System.Windows.Forms.ColumnHeader
    Friend WithEvents cProveedorPrecio As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCodPopioPrecio As System.Windows.Forms.ColumnHeader
    Friend WithEvents cPeso As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCosteGramo As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCosteSinIva As System.Windows.Forms.ColumnHeader
    Friend WithEvents cIvaCompra As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCosteIvaInc As System.Windows.Forms.ColumnHeader
    Friend WithEvents cBeneficio1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cBeneficio As System.Windows.Forms.ColumnHeader
    Friend WithEvents cPrecioSinIva As System.Windows.Forms.ColumnHeader
    Friend WithEvents cIvaVenta As System.Windows.Forms.ColumnHeader
    Friend WithEvents cPVP As System.Windows.Forms.ColumnHeader
    Friend WithEvents cPVP1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cPVP2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cPVP3 As System.Windows.Forms.ColumnHeader

    Friend WithEvents ckPreciosArticulo As System.Windows.Forms.CheckBox
    Friend WithEvents PanelEtiq As System.Windows.Forms.Panel
    Friend WithEvents btnEtiqArchivo As System.Windows.Forms.Button
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents lblRutaEtiqueta As System.Windows.Forms.Label

    Friend WithEvents PanelEtiqHoja As System.Windows.Forms.Panel
    Friend WithEvents btnEtiqHoja As System.Windows.Forms.Button
    Friend WithEvents lbEtiqueta As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents lbNEtiqueta As System.Windows.Forms.Label
    Friend WithEvents AbrirArchivo As System.Windows.Forms.OpenFileDialog

    Friend WithEvents txtRecargoVenta As System.Windows.Forms.TextBox
End Class
