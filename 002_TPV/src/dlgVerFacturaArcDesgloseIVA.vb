' Declares the controls of a Windows Forms dialog and handles its construction and disposal. The
' constructor runs InitializeComponent before any other setup. Dispose releases the components
' container only on an explicit dispose, then always hands off to the base Form. Option Strict Off
' allows implicit narrowing conversions and late binding in this file.
Option Strict Off
Option Explicit On 
Imports System.Data.SqlClient
Partial Public Class dlgVerFacturaArcDesgloseIVA
#Region " Windows Form Designer generated code "

    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' InitializeComponent must run first so the control fields below are set before any code
    ''' touches them.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The disposing flag is False when reached from the finalizer, so owned components are
        ' released only on an explicit Dispose.
        If disposing Then
            ' The components container can be Nothing when no designer component needed it, hence
            ' the check.
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' Runs whether or not disposing is True, so the Form's own cleanup always happens.
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets code in the same assembly reach each control and lets methods with
    ''' Handles clauses receive its events; assigning a new control to a field moves those handlers
    ''' to it.
    ''' </summary>
    Friend WithEvents cCobrado As System.Windows.Forms.ColumnHeader
    Friend WithEvents cTotalFac As System.Windows.Forms.ColumnHeader
    Friend WithEvents cFechaFac As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCodigo As System.Windows.Forms.ColumnHeader
    Friend WithEvents Imagenes As System.Windows.Forms.ImageList
    Friend WithEvents cDto As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents FormaPago As System.Windows.Forms.GroupBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents lstVencimientos As System.Windows.Forms.ListView
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents PanelFPago As System.Windows.Forms.Panel
    Friend WithEvents lblDescripcion As System.Windows.Forms.Label
    Friend WithEvents lblFPago As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents lblCuenta As System.Windows.Forms.Label
    Friend WithEvents lblDC As System.Windows.Forms.Label
    Friend WithEvents lblOficina As System.Windows.Forms.Label
    Friend WithEvents lblEntidad As System.Windows.Forms.Label
    Friend WithEvents lblFormaPago As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents lblDescuentoEur As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
#End Region

End Class
