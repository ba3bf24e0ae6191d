' Declares the fields of a Windows Forms dialog and its construction and disposal, as one part of
' a partial class. The public fields are for callers to set; the private flags and strings start
' at fixed defaults. The constructor calls the base constructor, then InitializeComponent. Dispose
' releases the components container only on an explicit dispose, then always hands off to the base
' Form.
Partial Public Class dlgAlbaran
    Inherits System.Windows.Forms.Form

    Private TranspasoRemoto As Boolean = False
    Private TranspasoFichero As Boolean = False
    ''' <summary>
    ''' These public fields have no initializer, so until a caller assigns them NAlbaran is Nothing
    ''' and Nuevo and Facturado are False.
    ''' </summary>
    Public NAlbaran As String
    Public Nuevo As Boolean
    Public Facturado As Boolean
    Private ModAlbaran As Boolean = False

    'Código generado por el Diseñador de Windows Forms

    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents cmbTerminales As System.Windows.Forms.ComboBox
    Friend WithEvents lblterminal As System.Windows.Forms.Label
    Friend WithEvents btnTermConectado As System.Windows.Forms.Button
    Private ActivarConceptos As Boolean = False
    Friend WithEvents pbTranspaso As System.Windows.Forms.ProgressBar
    Friend WithEvents lblTranspaso As System.Windows.Forms.Label
    ''' <summary>
    ''' These start as empty strings rather than Nothing, so comparing or concatenating them needs
    ''' no null check.
    ''' </summary>
    Private ProvTerm As String = ""
    Private AlbaranTerm As String = ""
    Friend WithEvents cPrecio As System.Windows.Forms.ColumnHeader
    Friend WithEvents cPVP As System.Windows.Forms.ColumnHeader
    Private AlmTerm As String = ""

    ''' <summary>
    ''' Later setup must come after InitializeComponent, since it is the only other call here.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from the finalizer, so only the base class is
        ' told to clean up.
        If disposing Then
            ' Checking for Nothing first keeps Dispose from throwing when no components container
            ' was ever assigned.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' This runs on both paths, so the base Form always gets its own Dispose call.
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods declared with Handles attach to these controls' events, and Friend
    ''' makes them visible to other code in the same assembly.
    ''' </summary>
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ttConceptos As System.Windows.Forms.ToolTip
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmbSerie As System.Windows.Forms.ComboBox
    Friend WithEvents dpFecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DatosFactura As System.Windows.Forms.GroupBox
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCerrar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnNuevo As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnGuardar As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCancelar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnImprimir As System.Windows.Forms.ToolBarButton
    Friend WithEvents Barra As System.Windows.Forms.ToolBar
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtObservaciones As System.Windows.Forms.TextBox
    Friend WithEvents Observaciones As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents btnModificar As System.Windows.Forms.Button
    Friend WithEvents btnEliminar As System.Windows.Forms.Button
    Friend WithEvents btnAñadir As System.Windows.Forms.Button
    Friend WithEvents Tabla1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents txtNCliente As System.Windows.Forms.TextBox
    Friend WithEvents lblPais As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
End Class
