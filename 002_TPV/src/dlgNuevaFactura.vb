' Declares the fields of a partial Windows Forms dialog class. Private working values sit
' alongside public flags that outside code can set or read, and alongside references to the form's
' controls: a ListView with named columns, a DataGridView with three columns, a toolbar and a
' print dialog. The constructor runs the base Form constructor and then InitializeComponent, which
' sets up the controls. Dispose releases the component container before passing control to the
' base class. Each field declared WithEvents can be named in Handles clauses, so handlers follow
' whatever control instance is assigned to that field.
Imports System
Imports TPV.ClaseTpv
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Management


Partial Public Class dlgNuevaFactura
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Class-level Dim makes these fields Private. The String starts as Nothing and the Double
    ''' fields start at 0 until code assigns them.
    ''' </summary>
    Dim NFactura As String
    Dim ValorIVA As Double
    Dim ValorRecargo As Double
    Dim ValorRetension As Double
    ''' <summary>
    ''' Explicitly set to False, which is the default a Boolean gets anyway, so the starting state
    ''' can be read at the declaration.
    ''' </summary>
    Dim ActivarConceptos As Boolean = False
    ''' <summary>
    ''' Both Date fields hold the Date type's default value until assigned, so any range check made
    ''' before they are set compares against that default.
    ''' </summary>
    Dim FechaMin As Date
    Dim FechaMax As Date

    Dim UtilizaHueco As Boolean = False
    ''' <summary>
    ''' In Visual Basic the number in AlbaranesIn(0) is the upper bound, not the length. The array
    ''' therefore starts with one element at index 0 that holds Nothing, and growing it needs ReDim,
    ''' with Preserve to keep existing entries.
    ''' </summary>
    Dim AlbaranesIn(0) As String

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Public fields can be written and read by any code holding a reference to the dialog, so they
    ''' can be set before it is shown and checked after it closes. Guardada and ModFactura both
    ''' start False.
    ''' </summary>
    Public Guardada As Boolean = False
    Public ModFactura As Boolean = False
    Public FacturaINI As String = ""
#End Region

    ''' <summary>
    ''' These grid and column fields sit outside the designer regions but are still WithEvents, so
    ''' Handles clauses on them work the same way as for the controls declared further down.
    ''' </summary>
    Friend WithEvents dgVencimientos2 As System.Windows.Forms.DataGridView
    Friend WithEvents cVencimNumero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cVencimFecha As TPV.DataGridDatePickerColumna
    Friend WithEvents cVencimTotal As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Private and a class-level Dim give the same access, so BloqueoCalculo and BloqueoNumeroFecha
    ''' are both visible only inside this class, and each starts False.
    ''' </summary>
    Private BloqueoCalculo As Boolean = False
    Dim BloqueoNumeroFecha As Boolean = False
    ''' <summary>
    ''' Typed as the editing control a DataGridView hosts while a text-box cell is in edit mode. The
    ''' grid reuses that control from cell to cell, so a stored reference points at whichever cell
    ''' is being edited. Because this field is not WithEvents, handlers on it must be attached with
    ''' AddHandler rather than Handles.
    ''' </summary>
    Dim TextodgVencimientos As DataGridViewTextBoxEditingControl

    Public FacturaTPV As Boolean = False
    Public NumFacturaTPV As String = ""

    Friend WithEvents btnUtilizarHueco As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridDatePickerColumna1 As TPV.DataGridDatePickerColumna
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Of the four public Boolean fields on the dialog, ModificarStock is the only one that starts
    ''' True; Guardada, ModFactura and FacturaTPV start False.
    ''' </summary>
    Public ModificarStock As Boolean = True

#Region " Código generado por el Diseñador de Windows Forms "

    ''' <summary>
    ''' The base Form constructor runs first, then InitializeComponent creates and configures the
    ''' controls. Until that call returns, every control field is still Nothing, so no code placed
    ''' before it may touch them.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        ' El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()
    End Sub

    ' Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only a True disposing argument releases managed resources, because a False call comes
        ' from finalization. The IsNot Nothing test keeps the call from failing when no container
        ' was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Dispose runs whatever the disposing value, so the Form always releases its
        ' window handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

    ' Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The access modifiers vary across these declarations. Protected fields are reachable from
    ''' derived classes, Friend fields from anywhere in the assembly, and Public fields from any
    ''' code, so the modifier decides which controls other code can reach.
    ''' </summary>
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents btnCerrar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnImprimir As System.Windows.Forms.ToolBarButton
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Protected WithEvents Imagenes As System.Windows.Forms.ImageList
    Protected WithEvents Tabla1 As System.Windows.Forms.GroupBox
    Protected WithEvents Observaciones As System.Windows.Forms.GroupBox
    Protected WithEvents Label19 As System.Windows.Forms.Label
    Protected WithEvents Label10 As System.Windows.Forms.Label
    Protected WithEvents Label7 As System.Windows.Forms.Label
    Protected WithEvents Label9 As System.Windows.Forms.Label
    Protected WithEvents Label8 As System.Windows.Forms.Label
    Protected WithEvents Label4 As System.Windows.Forms.Label
    Protected WithEvents Label2 As System.Windows.Forms.Label
    Protected WithEvents Label5 As System.Windows.Forms.Label
    Protected WithEvents Label6 As System.Windows.Forms.Label
    Protected WithEvents lblDescripcion As System.Windows.Forms.Label
    Protected WithEvents lblFPago As System.Windows.Forms.Label
    Protected WithEvents Label11 As System.Windows.Forms.Label
    Protected WithEvents Label20 As System.Windows.Forms.Label
    Protected WithEvents Label1 As System.Windows.Forms.Label
    Protected WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' ToolBarButton items raise no click event of their own. Their clicks arrive through this
    ''' ToolBar's ButtonClick event, whose arguments name the button pressed, so btnGuardar,
    ''' btnImprimir and the other toolbar buttons are told apart inside that handler.
    ''' </summary>
    Protected WithEvents Barra As System.Windows.Forms.ToolBar
    Protected WithEvents lblCP As System.Windows.Forms.Label
    Protected WithEvents lblPais As System.Windows.Forms.Label
    Protected WithEvents lblProvincia As System.Windows.Forms.Label
    Protected WithEvents lblPoblacion As System.Windows.Forms.Label
    Protected WithEvents lblDireccion As System.Windows.Forms.Label
    Protected WithEvents lblNombre As System.Windows.Forms.Label
    Protected WithEvents lblCContabilidad As System.Windows.Forms.Label
    Protected WithEvents lblCIF As System.Windows.Forms.Label
    Protected WithEvents txtNCliente As System.Windows.Forms.TextBox
    Protected WithEvents txtObservaciones As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A DateTimePicker's Value carries a time of day as well as the date, so comparing it with
    ''' whole dates may need its Date part.
    ''' </summary>
    Protected WithEvents dpFecha As System.Windows.Forms.DateTimePicker
    Protected WithEvents cmbSerie As System.Windows.Forms.ComboBox
    Protected WithEvents btnGuardar As System.Windows.Forms.ToolBarButton
    Protected WithEvents btnBuscar As System.Windows.Forms.Button
    Protected WithEvents cmbFPago As System.Windows.Forms.ComboBox
    Protected WithEvents btnCambiarFP As System.Windows.Forms.Button
    Protected WithEvents txtCuenta As System.Windows.Forms.TextBox
    Protected WithEvents txtDC As System.Windows.Forms.TextBox
    Protected WithEvents txtOficina As System.Windows.Forms.TextBox
    Protected WithEvents txtEntidad As System.Windows.Forms.TextBox
    Protected WithEvents Label22 As System.Windows.Forms.Label
    Protected WithEvents Label24 As System.Windows.Forms.Label
    Protected WithEvents Label26 As System.Windows.Forms.Label
    Protected WithEvents Label15 As System.Windows.Forms.Label
    Protected WithEvents btnAñadir As System.Windows.Forms.Button
    Protected WithEvents btnEliminar As System.Windows.Forms.Button
    Protected WithEvents lblBaseImponible As System.Windows.Forms.Label
    Protected WithEvents btnModificar As System.Windows.Forms.Button
    Protected WithEvents DatosCliente As System.Windows.Forms.GroupBox
    Protected WithEvents DatosFactura As System.Windows.Forms.GroupBox
    Protected WithEvents FormasPago As System.Windows.Forms.GroupBox
    Protected WithEvents lblTotalFactura As System.Windows.Forms.Label
    Protected WithEvents Label12 As System.Windows.Forms.Label
    Protected WithEvents lblCuota As System.Windows.Forms.Label
    Protected WithEvents cmbTipoIVA As System.Windows.Forms.ComboBox
    Protected WithEvents Label14 As System.Windows.Forms.Label
    Protected WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents PanelRectificativa As System.Windows.Forms.GroupBox
    Public WithEvents Label25 As System.Windows.Forms.Label
    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents Label29 As System.Windows.Forms.Label
    Public WithEvents Label30 As System.Windows.Forms.Label
    Public WithEvents Label32 As System.Windows.Forms.Label
    Public WithEvents Label33 As System.Windows.Forms.Label
    Public WithEvents Label35 As System.Windows.Forms.Label
    Public WithEvents Label36 As System.Windows.Forms.Label
    Public WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents lblBaseRec As System.Windows.Forms.Label
    Friend WithEvents lblTipoIVARec As System.Windows.Forms.Label
    Friend WithEvents lblCuotaRec As System.Windows.Forms.Label
    Friend WithEvents lblTotalRec As System.Windows.Forms.Label
    Friend WithEvents btnBuscarFac As System.Windows.Forms.Button
    Friend WithEvents txtFacturaRec As System.Windows.Forms.TextBox
    Friend WithEvents btnNuevo As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCancelar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' Despite its name, txtNumero is declared as a Label, so it only displays text and offers the
    ''' user no editing.
    ''' </summary>
    Friend WithEvents txtNumero As System.Windows.Forms.Label
    ''' <summary>
    ''' A single ToolTip component can serve many controls, each given its own text through
    ''' SetToolTip.
    ''' </summary>
    Friend WithEvents ttConceptos As System.Windows.Forms.ToolTip
    Friend WithEvents btnAñadirAlbaran As System.Windows.Forms.Button
    Friend WithEvents PanelDescuento As System.Windows.Forms.Panel
    Friend WithEvents txtDescuento As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnModFactura As System.Windows.Forms.ToolBarButton
    Friend WithEvents PanelRectificativa2 As System.Windows.Forms.GroupBox
    Public WithEvents lblFechaRec2 As System.Windows.Forms.Label
    Public WithEvents Label37 As System.Windows.Forms.Label
    Public WithEvents lblFacturaRec2 As System.Windows.Forms.Label
    Public WithEvents Label39 As System.Windows.Forms.Label
    Public WithEvents lblTotalRec2 As System.Windows.Forms.Label
    Public WithEvents Label40 As System.Windows.Forms.Label
    Public WithEvents Label41 As System.Windows.Forms.Label
    Public WithEvents lblCuotaIVARec2 As System.Windows.Forms.Label
    Public WithEvents Label42 As System.Windows.Forms.Label
    Public WithEvents Label43 As System.Windows.Forms.Label
    Public WithEvents lblTipoIVARec2 As System.Windows.Forms.Label
    Public WithEvents Label45 As System.Windows.Forms.Label
    Public WithEvents Label46 As System.Windows.Forms.Label
    Public WithEvents lblBaseRec2 As System.Windows.Forms.Label
    Public WithEvents Label48 As System.Windows.Forms.Label
    Public WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents btnElimVencim As System.Windows.Forms.Button
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents lblTotalVencim As System.Windows.Forms.Label
    Friend WithEvents btnAñadirVencim As System.Windows.Forms.Button
    Friend WithEvents ckDescuento As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A PrintDialog prints nothing by itself. It only lets the user pick a printer and settings,
    ''' which are read from its PrinterSettings after ShowDialog returns OK.
    ''' </summary>
    Friend WithEvents Impresora As System.Windows.Forms.PrintDialog
    Friend WithEvents btnPrevisualizar As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' The ColumnHeader fields give named handles to Tabla's columns, but row values live in each
    ''' ListViewItem's SubItems, indexed by column position. Reordering the Columns collection
    ''' therefore changes which index each value must use.
    ''' </summary>
    Friend WithEvents Tabla As System.Windows.Forms.ListView
    Friend WithEvents cCantidad As System.Windows.Forms.ColumnHeader
    Friend WithEvents cConcepto As System.Windows.Forms.ColumnHeader
    Friend WithEvents cTalla As System.Windows.Forms.ColumnHeader
    Friend WithEvents cPrecioUni As System.Windows.Forms.ColumnHeader
    Friend WithEvents cTotal As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCodArticulo As System.Windows.Forms.ColumnHeader
    Friend WithEvents cGrupoTallas As System.Windows.Forms.ColumnHeader
    Friend WithEvents cAlmacen As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCodEnvase As System.Windows.Forms.ColumnHeader
    Friend WithEvents cDto As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmbSerieRec As System.Windows.Forms.ComboBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents txtDescuentoEur As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Declared last among the ColumnHeader fields. Its position in Tabla, like that of every
    ''' column, depends on the order in which columns are added to the ListView's Columns
    ''' collection, not on the order of these declarations.
    ''' </summary>
    Friend WithEvents cCodigo As System.Windows.Forms.ColumnHeader

#End Region

End Class
