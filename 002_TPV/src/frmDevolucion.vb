' Windows Forms form part that holds the form's state flags and amounts, builds its controls
' through InitializeComponent in the constructor, and releases the designer's component container
' when disposed. The other members are the controls and columns that designer code creates.
Partial Public Class frmDevolucion
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"
    Private ExisteTicket As Boolean = False
    Private EventoBuscar As Boolean
    ''' <summary>
    ''' EventoTecla, BloqueoTeclas and ExisteTicket start False explicitly; EventoBuscar gets the
    ''' same False by language default.
    ''' </summary>
    Private EventoTecla As Boolean = False
    Private BloqueoTeclas As Boolean = False
    ''' <summary>
    ''' Pendiente and Cobrado have no initializer, so they begin at 0.0 for every new form instance.
    ''' </summary>
    Private Pendiente As Double
    Private Cobrado As Double
    ''' <summary>
    ''' PuntosDevolucion and Cambio are Public, so code outside the form can read or set them on an
    ''' instance.
    ''' </summary>
    Public PuntosDevolucion As Double
    Public Cambio As Boolean
#End Region

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' InitializeComponent must run right after the base constructor; until it does, every control
    ''' field below is Nothing.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The container is disposed only on an explicit Dispose (disposing True) and only if it was
    ''' created; the base call runs in every case.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls, and assigning a new object to a
    ''' field moves those handlers to it.
    ''' </summary>
    Friend WithEvents lstTicket As System.Windows.Forms.ListView
    Friend WithEvents lstCantidad As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstConcepto As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstPrecio As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstImporte As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbNDevolucion As System.Windows.Forms.Label
    Friend WithEvents lbVenta As System.Windows.Forms.Label
    Friend WithEvents lstDevolucion As System.Windows.Forms.ListView
    Friend WithEvents txtNTicket As System.Windows.Forms.TextBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents lbVenta1 As System.Windows.Forms.Label
    Friend WithEvents btnPasaTodo As System.Windows.Forms.Button
    Friend WithEvents btnPasa1 As System.Windows.Forms.Button
    Friend WithEvents btnQuita1 As System.Windows.Forms.Button
    Friend WithEvents btnQuitaTodo As System.Windows.Forms.Button
    Friend WithEvents btnImprimir As System.Windows.Forms.Button
    Friend WithEvents ttAyuda As System.Windows.Forms.ToolTip
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents PrintDocument2 As System.Drawing.Printing.PrintDocument
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnAlmacen As System.Windows.Forms.Button
    Friend WithEvents btnModificar As System.Windows.Forms.Button

#End Region

End Class
