Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "
    Public Sub New()
        ' The fields below are set before InitializeComponent, so they already hold values while
        ' the controls are built. Moving them after that call leaves them Nothing during it.
        MyBase.New()

        OrdenarFilas = New ListViewColumnSorter()
        ' Both start as empty strings rather than Nothing.
        CliActual = ""
        NClienteIni = ""
        OrdenarTickets = New ListViewColumnSorter()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose. On the finalizer path
        ' disposing is False, and they must not be touched.
        If disposing Then
            ' components stays Nothing when the designer adds no component that needs it, so the
            ' check is required.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs on both paths so the base Form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Puede modificarse utilizando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.

#End Region

End Class
