''' <summary>
''' La línea del historial que añade o modifica frmClientes es la misma que la de
''' dlgHistorialCliente (fecha, concepto, comentario y tratamiento): el diálogo es
''' dlgAñadirHistorialTPV.
''' </summary>
Public Class dlgAñadirHistorial
    Inherits dlgAñadirHistorialTPV
End Class
