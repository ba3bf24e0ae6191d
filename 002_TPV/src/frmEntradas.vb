Imports System.Data.SqlClient
Imports System.Drawing.Printing

Partial Public Class frmEntradas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Dim at class level, as on the lines below, declares a Private field exactly like this
    ''' explicit Private; every Boolean field here starts False unless an initializer gives it
    ''' another value.
    ''' </summary>
    Private Combo As Boolean
    Dim CodigoArt As String
    ''' <summary>
    ''' The explicit = False on this flag and the next ones only restates the default a Boolean
    ''' field already has, so removing it would change nothing.
    ''' </summary>
    Dim UsarTallas As Boolean = False
    Dim UsarEnvases As Boolean = False
    Dim UsarPrecios As Boolean = False
    Dim GrupoTallas As String
    Dim ModificarConcepto As Boolean = False
    Dim Marcados As Boolean = False
    Dim Imprimiendo As Boolean = False
    ''' <summary>
    ''' String fields without an initializer start as Nothing. The VB = comparison treats Nothing as
    ''' equal to an empty string, but instance calls such as .Length or .Trim on Nothing throw
    ''' NullReferenceException.
    ''' </summary>
    Dim Impresora As String
    ''' <summary>
    ''' A Const is substituted at each place it is used and cannot be reassigned at run time. Being
    ''' Double, any arithmetic with the Single fields below is widened to Double, and storing the
    ''' result back into a Single needs CSng under Option Strict On.
    ''' </summary>
    Const APulgada As Double = 3.94
    Dim TextoFuente As String
    ''' <summary>
    ''' These Integer counters start at 0 in each new form instance. Because they are fields, not
    ''' locals, a value set in one method is still there when another method or event handler runs.
    ''' </summary>
    Dim NEtiquetas As Integer
    Dim NLineas As Integer
    Dim NEtiqueta As Integer
    Dim NHojas As Integer
    Dim NHoja As Integer
    Dim Filas As Integer
    Dim Columnas As Integer
    ''' <summary>
    ''' Like the other numeric fields, these Single margins, sizes and gaps start at 0 and stay
    ''' zero-sized until some code assigns them.
    ''' </summary>
    Dim MargenX As Single
    Dim MargenY As Single
    Dim EtiquetaX As Single
    Dim EtiquetaY As Single
    Dim SeparacionY As Single
    Dim SeparacionX As Single
    ''' <summary>
    ''' Stays Nothing until a paper size is chosen, so any code that reads it has to allow for
    ''' Nothing.
    ''' </summary>
    Dim Papel As PaperSize = Nothing
    Dim TextoPapel As String
    ''' <summary>
    ''' A bound of 0 gives an array with one element, not an empty one, so the buffer starts with a
    ''' single Nothing slot.
    ''' </summary>
    Dim BufferEtiq2(0) As Comun.Etiq
    ''' <summary>
    ''' Starting from an empty string rather than Nothing lets instance calls on this field work
    ''' before any code assigns it.
    ''' </summary>
    Dim CodigoEtiqueta As String = ""
    '--------------------------------
    Dim BloqCalc As Boolean = False
    ''' <summary>
    ''' Starting VAT rate, taken as a percentage. At 16, a net of 100.00 carries 16.00 of tax, for
    ''' 116.00 in all.
    ''' </summary>
    Dim ValorIVA As Double = 16
    ''' <summary>
    ''' Starts at zero, so no surcharge is added until another value is assigned.
    ''' </summary>
    Dim ValorRecargo As Double = 0

#Region " Código generado por el Diseñador de Windows Forms "

    ''' <summary>
    ''' Field initializers, such as the one for OrdenarFilas, run right after MyBase.New and before
    ''' InitializeComponent. They must not touch any control, because the controls exist only once
    ''' InitializeComponent has run.
    ''' </summary>
    Public Sub New()
        ' The base constructor call must be the first statement of a constructor; if it were left
        ' out, VB would insert the same parameterless call.
        MyBase.New()

        InitializeComponent()
    End Sub
    ''' <summary>
    ''' When disposing is False the call comes from the finalizer, so other managed objects must not
    ''' be touched. Only MyBase.Dispose runs in that case.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' A call through the public Dispose() arrives here with disposing set to True, and only
        ' that path disposes the designer's container.
        If disposing Then
            ' components stays Nothing if the designer added no container-owned component, so it
            ' is checked before disposing.
            If Not (components Is Nothing) Then
                ' Disposing the container disposes each component that was added to it, so those
                ' components need no separate Dispose call here.
                components.Dispose()
            End If
        End If
        ' This runs on both paths so the base Form can release its own resources, including its
        ' window handle and its child controls.
        MyBase.Dispose(disposing)
    End Sub
    ''' <summary>
    ''' A plain field with no initializer, so it starts as Nothing; the check in Dispose relies on
    ''' that.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents is needed for Handles clauses to bind to these controls. Assigning a new object
    ''' to any of these fields moves its Handles-bound handlers to the new object.
    ''' </summary>
    Friend WithEvents Imagenes As System.Windows.Forms.ImageList
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' A ToolBarButton has no Click event of its own. Clicks surface as the owning ToolBar's
    ''' ButtonClick event, whose e.Button identifies which of these button objects was pressed.
    ''' </summary>
    Friend WithEvents btnCerrar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnNuevo As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnModificar As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnGuardar As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnDeshacer As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnEliminar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnFicha As System.Windows.Forms.ToolBarButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtAlbProveedor As System.Windows.Forms.TextBox
    Friend WithEvents txtObservaciones As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Value carries a time of day as well as the date, which matters wherever it is compared or
    ''' stored.
    ''' </summary>
    Friend WithEvents dtFecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbNEntrada As System.Windows.Forms.Label
    Friend WithEvents btnBuscaProveedor As System.Windows.Forms.Button
    Friend WithEvents CabEntrada As System.Windows.Forms.GroupBox
    Friend WithEvents btnAñadir As System.Windows.Forms.Button
    Friend WithEvents btnQuitar As System.Windows.Forms.Button
    ''' <summary>
    ''' SubItems(0) of a ListViewItem is the item's own Text, so the first column shows Text and
    ''' each later column shows the sub-item at its own index, counted from 1.
    ''' </summary>
    Friend WithEvents lstEntradas As System.Windows.Forms.ListView
    ''' <summary>
    ''' SelectedIndex is -1 while nothing is selected, and SelectedItem is then Nothing, so code
    ''' reading the selection has to allow for that.
    ''' </summary>
    Friend WithEvents cbAlmacen As System.Windows.Forms.ComboBox
    Friend WithEvents txtCantidad As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Text is always a string, so numeric use needs a conversion; CDbl on non-numeric text such as
    ''' "abc" throws InvalidCastException.
    ''' </summary>
    Friend WithEvents txtPrecio As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnBuscarArticulo As System.Windows.Forms.Button
    Friend WithEvents btnAbrir As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' One ToolTip instance can serve many controls, each given its own text through SetToolTip.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txtCodArticulo As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Each ColumnHeader's Index is set by the order in which the headers are added to the
    ''' ListView, and that position, not the field name, decides which sub-item the column shows.
    ''' </summary>
    Friend WithEvents cCodigo As System.Windows.Forms.ColumnHeader
    Friend WithEvents cTalla As System.Windows.Forms.ColumnHeader
    Friend WithEvents PanelTalla As System.Windows.Forms.Panel
    Friend WithEvents cmbTalla As System.Windows.Forms.ComboBox
    Friend WithEvents lblTalla As System.Windows.Forms.Label
    Friend WithEvents cGrupoTallas As System.Windows.Forms.ColumnHeader
    Friend WithEvents cArticulo As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCodEnvase As System.Windows.Forms.ColumnHeader
    Friend WithEvents PanelEnvase As System.Windows.Forms.Panel
    Friend WithEvents cmbEnvase As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents gbObservaciones As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PanelArticulo As System.Windows.Forms.Panel
    ''' <summary>
    ''' Declared as a ScrollableControl rather than a Panel, it still supports AutoScroll but has no
    ''' BorderStyle property.
    ''' </summary>
    Friend WithEvents PanelCabecera As System.Windows.Forms.ScrollableControl
    Friend WithEvents txtProveedor As System.Windows.Forms.TextBox
    Friend WithEvents lblProveedor As System.Windows.Forms.Label
    Friend WithEvents gbDetalleAlbaran As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents btnModConcepto As System.Windows.Forms.Button
    Friend WithEvents btnImpEti As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' Checked gives the state as a Boolean; CheckState can also report Indeterminate, but only
    ''' when ThreeState is on.
    ''' </summary>
    Friend WithEvents ckAutomatico As System.Windows.Forms.CheckBox
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCrearArticulos As System.Windows.Forms.ToolBarButton
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents lblIvaCompra As System.Windows.Forms.Label
    Friend WithEvents lblCosteIvaInc As System.Windows.Forms.Label
    Friend WithEvents lblCosteSinIva As System.Windows.Forms.Label
    Friend WithEvents lblBeneficio As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents lblBeneficioPor As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents lblIvaVenta As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents lblPVPIvaInc As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents lblPVPSinIva As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents btnModPrecios As System.Windows.Forms.Button
    ''' <summary>
    ''' PrintDocument raises PrintPage once per page and raises it again while the handler sets
    ''' e.HasMorePages to True, so any count that must carry over from one page to the next has to
    ''' be kept in fields rather than locals.
    ''' </summary>
    Friend WithEvents Documento As System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' ShowDialog returns DialogResult.OK only when the user confirms, and the chosen printer is
    ''' then found in its PrinterSettings.
    ''' </summary>
    Friend WithEvents pdImpresora As System.Windows.Forms.PrintDialog
    Friend WithEvents BarraEnt As System.Windows.Forms.ToolBar
    Friend WithEvents lblAlmacen1 As System.Windows.Forms.Label
    Friend WithEvents PanelAlmacen As System.Windows.Forms.Panel
    Friend WithEvents PanelPeso As System.Windows.Forms.Panel
    Friend WithEvents txtPrecioGramo As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPeso As System.Windows.Forms.TextBox
    Friend WithEvents cCantidad As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCodArticulo As System.Windows.Forms.ColumnHeader
    Friend WithEvents cAlmacen As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCodAlmacen As System.Windows.Forms.ColumnHeader
    Friend WithEvents cPrecio As System.Windows.Forms.ColumnHeader
    Friend WithEvents cImporte As System.Windows.Forms.ColumnHeader
    Friend WithEvents cUsarPeso As System.Windows.Forms.ColumnHeader
    Friend WithEvents cPeso As System.Windows.Forms.ColumnHeader
    Friend WithEvents cPrecioPeso As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' Declared as a TextBox despite its prefix, so it exposes Text and the user can edit it unless
    ''' ReadOnly is set; the same holds for the two fields after it.
    ''' </summary>
    Friend WithEvents lbTotal As System.Windows.Forms.TextBox
    Friend WithEvents lblCdArticulo As System.Windows.Forms.TextBox
    Friend WithEvents lblCodArticulo As System.Windows.Forms.TextBox
    Friend WithEvents cCodPrecio As System.Windows.Forms.ColumnHeader
    Friend WithEvents cUsarPrecios As System.Windows.Forms.ColumnHeader
    Friend WithEvents cIndicePrecios As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtDescuento As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cDescuento As System.Windows.Forms.ColumnHeader
    Friend WithEvents cBeneficio As System.Windows.Forms.ColumnHeader
    Friend WithEvents cPVP As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblNomArtPrecios As System.Windows.Forms.Label
    Friend WithEvents lblCodArtPrecios As System.Windows.Forms.Label
    Friend WithEvents txtBeneficio As System.Windows.Forms.TextBox
    Friend WithEvents txtPVP As System.Windows.Forms.TextBox
    ''' <summary>
    ''' As with the other combo boxes, reading SelectedItem with no selection yields Nothing.
    ''' </summary>
    Friend WithEvents cmbTipoIVA As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cmbSerie As System.Windows.Forms.ComboBox
    Friend WithEvents txtBaseLineas As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtDto2 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtDto1 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    ''' <summary>
    ''' A TextBox like lbTotal, so whatever it shows can be typed over unless ReadOnly is set;
    ''' lbValorDto2 and lbTotalIVA below are declared the same way.
    ''' </summary>
    Friend WithEvents lbValorDto1 As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents lbValorDto2 As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents lbTotalIVA As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    ''' <summary>
    ''' Created at declaration, so it is never Nothing unless reassigned; without WithEvents, no
    ''' Handles clause can bind to any event it raises.
    ''' </summary>
    Private OrdenarFilas As New ListViewColumnSorter()
    Friend WithEvents txtCantidadSinCargo As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    ''' <summary>
    ''' These later headers follow the same positional rule: a column's place in the ListView
    ''' decides which sub-item it shows.
    ''' </summary>
    Friend WithEvents cCantidadSinCargo As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCantidadCargo As System.Windows.Forms.ColumnHeader
    Friend WithEvents cPDesc As System.Windows.Forms.ColumnHeader

#End Region

    ''' <summary>
    ''' Declared after the designer region; like the other Boolean flags it starts False, and the
    ''' explicit initializer only restates that default.
    ''' </summary>
    Dim Cascada As Boolean = False
End Class
