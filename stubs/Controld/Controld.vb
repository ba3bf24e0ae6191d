' Stands in for the Controld licensing library (Controld.Office and Controld.clsFunciones). Its licence check cannot
' be passed here: BusAcPro and ReLi always refuse, so the program offers its demo.
Namespace Controld

    Public Class Office

        ''' <summary>Whether the product is activated on this machine: never.</summary>
        Public Function BusAcPro(ByVal VersionProducto As String) As Boolean
            Return False
        End Function

        ''' <summary>Whether the activation code fits product, client and generated key: never.</summary>
        Public Function ReLi(ByVal Producto As String, ByVal Cliente As String, ByVal ClaveGenerada As String, ByVal CodigoActivacion As String) As Boolean
            Return False
        End Function
    End Class

    ''' <summary>The library's helpers; the code imports the class but calls none of them.</summary>
    Public Class clsFunciones
    End Class
End Namespace
