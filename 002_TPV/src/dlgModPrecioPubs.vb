''' <summary>
''' Precio de la línea que añaden los botones de artículo de los TPV de hostelería y táctil: es el
''' mismo diálogo que dlgModPrecio (txtPrecio, lblPrecio, Aceptar).
''' </summary>
Public Class dlgModPrecioPubs
    Inherits dlgModPrecio
End Class
