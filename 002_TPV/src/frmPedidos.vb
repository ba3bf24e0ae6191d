' Holds the designer-built part of the orders form: its constructor, its disposal of the component
' container, the Friend WithEvents control fields, and the private state that the rest of this
' partial class shares. The constructor runs the base Form constructor, then InitializeComponent,
' so every control field is set before any other code in the class touches it. The fields after
' the region track which article options are active, keep the layout counters and sizes for label
' printing, and hold the tax defaults and a column sorter for the entries list.
Imports System.Drawing.Printing

Partial Public Class frmPedidos
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

    ''' <summary>
    ''' Any extra setup belongs after InitializeComponent, because the control fields are still
    ''' Nothing until that call has created them.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are disposed only on an explicit Dispose, where disposing is True, and only
        ' if the container exists. On the finalizer path, with disposing False, managed components
        ' are left alone.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base Form is disposed on both paths, so the window handle and the base resources are
        ' always released.
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in this class bind to these controls. Friend makes them
    ''' reachable from other code in the same assembly.
    ''' </summary>
    Friend WithEvents Imagenes As System.Windows.Forms.ImageList
    Friend WithEvents pdImpresora As System.Windows.Forms.PrintDialog
    ''' <summary>
    ''' These column headers belong to the entries list. Their order in the ListView sets the index
    ''' of each subitem in a row, so changing the order also changes which column any index-based
    ''' lookup reads.
    ''' </summary>
    Friend WithEvents cPrecioPeso As System.Windows.Forms.ColumnHeader
    Friend WithEvents cPrecio As System.Windows.Forms.ColumnHeader
    Friend WithEvents cDescuento As System.Windows.Forms.ColumnHeader
    Friend WithEvents cPeso As System.Windows.Forms.ColumnHeader
    Friend WithEvents cAlmacen As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCodAlmacen As System.Windows.Forms.ColumnHeader
    Friend WithEvents cUsarPeso As System.Windows.Forms.ColumnHeader
    Friend WithEvents cImporte As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCodPrecio As System.Windows.Forms.ColumnHeader
    Friend WithEvents cBeneficio As System.Windows.Forms.ColumnHeader
    Friend WithEvents cPVP As System.Windows.Forms.ColumnHeader
    Friend WithEvents cIndicePrecios As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCodEnvase As System.Windows.Forms.ColumnHeader
    Friend WithEvents cUsarPrecios As System.Windows.Forms.ColumnHeader
    Friend WithEvents cArticulo As System.Windows.Forms.ColumnHeader
    Friend WithEvents cGrupoTallas As System.Windows.Forms.ColumnHeader
    Friend WithEvents cTalla As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCodArticulo As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCodigo As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCantidad As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' The numbered ToolBarButton fields carry no action name of their own, unlike the btn fields
    ''' next to them.
    ''' </summary>
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnNuevo As System.Windows.Forms.ToolBarButton
    Friend WithEvents BarraEnt As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCerrar As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnModificar As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnGuardar As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnDeshacer As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnEliminar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnAbrir As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnFicha As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnImpEti As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCrearArticulos As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents gbDetalleAlbaran As System.Windows.Forms.GroupBox
    Friend WithEvents lstEntradas As System.Windows.Forms.ListView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtPVP As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtBeneficio As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtDescuento As System.Windows.Forms.TextBox
    Friend WithEvents lblCodArticulo As System.Windows.Forms.TextBox
    Friend WithEvents lblCdArticulo As System.Windows.Forms.TextBox
    Friend WithEvents PanelPeso As System.Windows.Forms.Panel
    Friend WithEvents txtPeso As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPrecioGramo As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PanelAlmacen As System.Windows.Forms.Panel
    Friend WithEvents cbAlmacen As System.Windows.Forms.ComboBox
    Friend WithEvents lblAlmacen1 As System.Windows.Forms.Label
    Friend WithEvents btnModConcepto As System.Windows.Forms.Button
    Friend WithEvents txtCodArticulo As System.Windows.Forms.TextBox
    Friend WithEvents btnBuscarArticulo As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnQuitar As System.Windows.Forms.Button
    Friend WithEvents btnAñadir As System.Windows.Forms.Button
    Friend WithEvents txtPrecio As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtCantidad As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents PanelEnvase As System.Windows.Forms.Panel
    Friend WithEvents cmbEnvase As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents PanelTalla As System.Windows.Forms.Panel
    Friend WithEvents cmbTalla As System.Windows.Forms.ComboBox
    Friend WithEvents lblTalla As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lbTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtObservaciones As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnModPrecios As System.Windows.Forms.Button
    Friend WithEvents lblIvaVenta As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents lblPVPIvaInc As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents lblPVPSinIva As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents lblBeneficio As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
#End Region

    ''' <summary>
    ''' A class-level Dim is Private. The Boolean fields start as False, and the String fields
    ''' CodigoArt and GrupoTallas start as Nothing, not as a string value.
    ''' </summary>
    Dim Combo As Boolean
    Dim CodigoArt As String

    Dim UsarTallas As Boolean = False
    Dim UsarEnvases As Boolean = False
    Dim UsarPrecios As Boolean = False
    Dim GrupoTallas As String
    Dim ModificarConcepto As Boolean = False
    Dim Marcados As Boolean = False
    Dim Imprimiendo As Boolean = False
    '--- Variables Impresión Etiquetas ----
    Dim Impresora As String
    Private Const APulgada As Double = 3.94

    ''' <summary>
    ''' These counters and sizes start at zero for each new form instance. Nothing here sets the
    ''' label grid, so it has no rows, columns, margins or spacing until other code assigns them.
    ''' </summary>
    Private TextoFuente As String
    Private NEtiquetas As Integer
    Private NLineas As Integer
    Private NEtiqueta As Integer
    Private NHojas As Integer
    Private NHoja As Integer
    Private Filas As Integer
    Private Columnas As Integer
    Private MargenX As Single
    Private MargenY As Single
    Private EtiquetaX As Single
    Private EtiquetaY As Single
    Private SeparacionY As Single
    Private SeparacionX As Single
    ''' <summary>
    ''' No paper size is chosen when the form is created, so code that reads Papel must cope with
    ''' Nothing.
    ''' </summary>
    Private Papel As PaperSize = Nothing
    Private TextoPapel As String
    ''' <summary>
    ''' A VB array declared with (0) has an upper bound of 0, so the buffer starts with exactly one
    ''' Comun.Etiq slot, at index 0, rather than being empty.
    ''' </summary>
    Private BufferEtiq2(0) As Comun.Etiq
    '--- Localmente necesitamos esto para saber que eitqueta vamos a imprimir
    Private CodigoEtiqueta As String = ""

    ''' <summary>
    ''' Starts unset, so nothing is blocked when the form opens.
    ''' </summary>
    Private BloqCalc As Boolean = False

    ''' <summary>
    ''' The VAT value starts at 16 and the surcharge at 0. These are only the starting values for
    ''' each new form instance.
    ''' </summary>
    Private ValorIVA As Double = 16
    Private ValorRecargo As Double = 0


    ''' <summary>
    ''' The sorter is created together with the form, so each form instance gets its own
    ''' ListViewColumnSorter object.
    ''' </summary>
    Private OrdenarFilas As New ListViewColumnSorter()

End Class
