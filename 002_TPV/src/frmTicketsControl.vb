' Declares the class-level state and the Windows Forms controls of a form with three tab pages
' (tpTickets, tpCierres and tpEntSal), each with a list view, date pickers and combo boxes. It
' also holds an SQL Server connection and three column sorters. The constructor runs the base Form
' constructor and then InitializeComponent, which must build the controls before any handler uses
' them. The filter strings, flags and connection are fields, so every method of the form reads and
' writes the same values. Dispose releases the designer's component container before handing off
' to the base form.
Imports System.Data.SqlClient

Partial Public Class frmTicketsControl
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Evento and EventoCombo start False; as fields they keep their value between event handler
    ''' calls until some method sets them.
    ''' </summary>
    Dim Evento As Boolean = False
    ''' <summary>
    ''' Filtro, FiltroSerie and the vendor and terminal variants start as Nothing; VB string
    ''' concatenation treats Nothing as an empty string, but an Is Nothing test does not match an
    ''' empty string.
    ''' </summary>
    Dim Filtro As String
    Dim FiltroSerie As String
    Dim NTicket As String
    ''' <summary>
    ''' TotalTicket alone starts as an empty string rather than Nothing, so its string members such
    ''' as Length can be called before it is first assigned, where they would throw on the Nothing
    ''' fields.
    ''' </summary>
    Dim TotalTicket As String = ""
    Dim EventoCombo As Boolean = False
    Dim FiltroVendedor As String
    Dim FiltroVendedor3 As String
    Dim FiltroTerminal As String
    Dim FiltroTerminal2 As String
    Dim FiltroTerminal3 As String


    ''' <summary>
    ''' Built from the CadenaConexion value at the moment the form is constructed; creating a
    ''' SqlConnection does not open it, but a malformed connection string throws an
    ''' ArgumentException here, so the form itself then fails to construct.
    ''' </summary>
    Dim Conexion2 As New SqlConnection(CadenaConexion)
    ''' <summary>
    ''' Three separate instances, so a list view given its own sorter keeps its sort column and
    ''' direction apart from the other lists.
    ''' </summary>
    Dim OrdenarTickets As New ListViewColumnSorter()
    Dim OrdenarCierres As New ListViewColumnSorter()
    Dim OrdenarMovimientos As New ListViewColumnSorter()

#Region " Código generado por el Diseñador de Windows Forms "

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Public Sub New()
        ' Instance field initializers, including Conexion2 and the sorters, run right after this
        ' call and before InitializeComponent.
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call; during finalization it is False, and
        ' managed objects such as the component container must not be touched then.
        If disposing Then
            ' components stays Nothing when the form has no component that needs it, so the check
            ' avoids a NullReferenceException.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Called whether or not disposing is True, so the base Form still releases its window
        ' handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' WithEvents lets handlers bind to these controls with Handles clauses; assigning a new object
    ''' to one of these fields moves those bindings to the new object.
    ''' </summary>
    Friend WithEvents Imagenes As System.Windows.Forms.ImageList

    Friend WithEvents cContabilizado As System.Windows.Forms.ColumnHeader

    Friend WithEvents Total As System.Windows.Forms.ColumnHeader
    Friend WithEvents Tabla1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Tabla is a ListView, while Tabla1 is a GroupBox despite the similar name.
    ''' </summary>
    Friend WithEvents Tabla As System.Windows.Forms.ListView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblTotalNeto As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents cmbSerie As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DirEntrega As System.Windows.Forms.GroupBox
    Friend WithEvents OpcionFiltrar As System.Windows.Forms.RadioButton
    Friend WithEvents OpcionNinguno As System.Windows.Forms.RadioButton
    Friend WithEvents pFiltro As System.Windows.Forms.Panel
    Friend WithEvents btnFiltrar As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' The tickets, tpCierres and tpEntSal pages each have their own Desde/Hasta picker pair, so a
    ''' range chosen on one tab leaves the others unchanged.
    ''' </summary>
    Friend WithEvents dpHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents dpDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmbFiltro As System.Windows.Forms.ComboBox
    Friend WithEvents pClientes As System.Windows.Forms.Panel
    Friend WithEvents btnBuscarCliente As System.Windows.Forms.Button
    Friend WithEvents lblCliente As System.Windows.Forms.Label
    Friend WithEvents txtCliente As System.Windows.Forms.TextBox
    Friend WithEvents pTickets As System.Windows.Forms.Panel
    Friend WithEvents txtTicket As System.Windows.Forms.TextBox
    Friend WithEvents cNTicket As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCodCliente As System.Windows.Forms.ColumnHeader
    Friend WithEvents cNomCliente As System.Windows.Forms.ColumnHeader
    Friend WithEvents cFecha As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCodVendedor As System.Windows.Forms.ColumnHeader
    Friend WithEvents cNomVendedor As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbVendedores As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' BarraTipo is the older ToolBar control; its buttons are ToolBarButton items rather than
    ''' controls, so clicks arrive through the toolbar's ButtonClick event with the pressed button
    ''' in the event arguments.
    ''' </summary>
    Friend WithEvents BarraTipo As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCerrar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnVer As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnEliminar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnContabilizar As System.Windows.Forms.ToolBarButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbTerminales As System.Windows.Forms.ComboBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpTickets As System.Windows.Forms.TabPage
    Friend WithEvents tpCierres As System.Windows.Forms.TabPage
    Friend WithEvents lstCierres As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cMovimiento As System.Windows.Forms.ColumnHeader
    Friend WithEvents cFechaCierre As System.Windows.Forms.ColumnHeader
    Friend WithEvents cTerminalCierre As System.Windows.Forms.ColumnHeader
    Friend WithEvents cSerieCierre As System.Windows.Forms.ColumnHeader
    Friend WithEvents cVendedorCierre As System.Windows.Forms.ColumnHeader
    Friend WithEvents cTotalCierre As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmbSeriesCierres As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents dpDesdeCierres As System.Windows.Forms.DateTimePicker
    Friend WithEvents dpHastaCierres As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbTermCierres As System.Windows.Forms.ComboBox
    Friend WithEvents tpEntSal As System.Windows.Forms.TabPage
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents dpDesdeEntSal As System.Windows.Forms.DateTimePicker
    Friend WithEvents dpHastaEntSal As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmbTermEntSal As System.Windows.Forms.ComboBox
    Friend WithEvents cmbVendEntSal As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSerieEntSal As System.Windows.Forms.ComboBox
    Friend WithEvents lstEntSal As System.Windows.Forms.ListView
    Friend WithEvents c3Concepto As System.Windows.Forms.ColumnHeader
    Friend WithEvents cDescuento As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCobrado As System.Windows.Forms.ColumnHeader
    Friend WithEvents cPendiente As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' Keeping each toolbar button as a field lets a ButtonClick handler tell them apart by
    ''' comparing the pressed button against these references.
    ''' </summary>
    Friend WithEvents btnImprimir As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents c3Tipo As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCajonCierre As System.Windows.Forms.ColumnHeader
    Friend WithEvents cCodCajon As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnFiltrarCierres As System.Windows.Forms.Button
    Friend WithEvents btnFiltrarMovimientos As System.Windows.Forms.Button
    ''' <summary>
    ''' A single ToolTip component serves the whole form; each control's hint text is registered on
    ''' this component rather than on the control itself.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cNumCierre As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbCajon As System.Windows.Forms.ComboBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    ''' <summary>
    ''' lbTotEnt, lbTotSal and lbSaldo are Labels, so any total shown in them is text and has to be
    ''' parsed back before it is used in arithmetic.
    ''' </summary>
    Friend WithEvents lbTotEnt As System.Windows.Forms.Label
    Friend WithEvents lbTotSal As System.Windows.Forms.Label
    Friend WithEvents lbSaldo As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtConcepto As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents lbTotalCob As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents lbTotalDesc As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents lbTotalPend As System.Windows.Forms.Label
    ''' <summary>
    ''' A ColumnHeader's position in its ListView's Columns collection, not its declaration order
    ''' here, sets which subitem index of each ListViewItem appears under it.
    ''' </summary>
    Friend WithEvents cTotalDesc As System.Windows.Forms.ColumnHeader
#End Region

End Class
