Partial Class frmTPV_PUBS2
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnArt17 As System.Windows.Forms.Button
    Friend WithEvents btnArt18 As System.Windows.Forms.Button
    Friend WithEvents btnArt19 As System.Windows.Forms.Button
    Friend WithEvents btnArt20 As System.Windows.Forms.Button
    Friend WithEvents btnArt21 As System.Windows.Forms.Button
    Friend WithEvents btnArt22 As System.Windows.Forms.Button
    Friend WithEvents btnArt23 As System.Windows.Forms.Button
    Friend WithEvents btnArt24 As System.Windows.Forms.Button
    Friend WithEvents btnArt25 As System.Windows.Forms.Button
    Friend WithEvents btnArt26 As System.Windows.Forms.Button
    Friend WithEvents btnArt27 As System.Windows.Forms.Button
    Friend WithEvents btnArt28 As System.Windows.Forms.Button
    Friend WithEvents PanelArticulos As System.Windows.Forms.Panel
    Friend WithEvents PanelFamMarc As System.Windows.Forms.Panel
    Friend WithEvents btnMarcFam02 As System.Windows.Forms.Button
    Friend WithEvents btnMarcFam03 As System.Windows.Forms.Button
    Friend WithEvents btnMarcFam04 As System.Windows.Forms.Button
    Friend WithEvents btnMarcFam05 As System.Windows.Forms.Button
    Friend WithEvents btnMarcFam07 As System.Windows.Forms.Button
    Friend WithEvents btnMarcFam08 As System.Windows.Forms.Button
    Friend WithEvents btnMarcFam09 As System.Windows.Forms.Button
    Friend WithEvents btnMarcFam10 As System.Windows.Forms.Button
    Friend WithEvents btnMarcFam01 As System.Windows.Forms.Button
    Friend WithEvents btnMarcFam06 As System.Windows.Forms.Button
    Friend WithEvents cEnvase As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnACocina As System.Windows.Forms.Button
    Friend WithEvents cEnCocina As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnImprimir As System.Windows.Forms.Button
    Friend WithEvents btnVentaParcial As System.Windows.Forms.Button

End Class
