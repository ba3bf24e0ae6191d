' A Windows Forms dialog that holds its working state in private flags and numeric fields, exposes
' three public string fields that outside code can set or read, and declares the controls it works
' with. Constructing it runs InitializeComponent to build those controls. Disposing it releases
' the designer's component container before the base Form releases its own resources.
Partial Public Class dlgNuevoArticulo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Booleans with no initializer start as False by language default, so every flag in this group
    ''' begins cleared.
    ''' </summary>
    Private Operando As Boolean
    Private Bloq As Boolean
    ''' <summary>
    ''' The explicit False matches the default. These flags read False until code in the form sets
    ''' them.
    ''' </summary>
    Private Bloqueatabla As Boolean = False
    ''' <summary>
    ''' The Double fields start at 0 until assigned.
    ''' </summary>
    Private ValorIVA As Double
    Private ValorRecargo As Double
    Private ValorIVACompras As Double
    Private ValorRecargoCompras As Double
    Private BloquearCalculos As Boolean = False
    Private Prefijo As Boolean
    ''' <summary>
    ''' TextoPref starts as Nothing rather than an empty string. In VB string comparison with = the
    ''' two compare equal, but calling a method on it before assignment would fail.
    ''' </summary>
    Private TextoPref As String
    Private PropFamilia As Boolean
    Private PropMarca As Boolean
    Private PropCodArt As Boolean
    Private BloqueoGuardar As Boolean = False
    ''' <summary>
    ''' Public fields can be read and written by any code holding a reference to the form.
    ''' Initializing them to an empty string means reading one before it is set yields an empty
    ''' string, not Nothing.
    ''' </summary>
    Public NuevoCodBarras As String = ""
    Public FamiliaDefecto As String = ""
    Public MarcaDefecto As String = ""
    ''' <summary>
    ''' Imagen1 is a separate Image reference from the Imagen PictureBox declared further down, and
    ''' it starts as Nothing.
    ''' </summary>
    Private Imagen1 As Image
    Private PropNumIndependiente As Boolean

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods bind to these controls' events through Handles clauses. Assigning a
    ''' different control to one of these fields moves those bindings to the new instance. Friend
    ''' access makes them reachable from elsewhere in the same assembly.
    ''' </summary>
    Friend WithEvents opCaracteristicas As System.Windows.Forms.GroupBox
    Friend WithEvents txtIAE As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents btnEliminarCodigo As System.Windows.Forms.Button
    Friend WithEvents btnAñadirCodigo As System.Windows.Forms.Button
    ''' <summary>
    ''' This grid is an ActiveX control hosted through an interop wrapper, so the underlying COM
    ''' control must be available on the machine for the form to load.
    ''' </summary>
    Friend WithEvents tbCodBarras As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents btnMarca As System.Windows.Forms.Button
    Friend WithEvents btnFamilia As System.Windows.Forms.Button
    Friend WithEvents cbMarca As System.Windows.Forms.ComboBox
    Friend WithEvents cbFamilia As System.Windows.Forms.ComboBox
    Friend WithEvents lbCodigo As System.Windows.Forms.Label
    Friend WithEvents txtCodBarras As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtRefFab As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents opPVPOF As System.Windows.Forms.RadioButton
    Friend WithEvents opPVP1 As System.Windows.Forms.RadioButton
    Friend WithEvents opPVP2 As System.Windows.Forms.RadioButton
    Friend WithEvents opPVP3 As System.Windows.Forms.RadioButton
    Friend WithEvents PanelPrecios As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtCompra As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtBeneficio1 As System.Windows.Forms.TextBox
    Friend WithEvents cmbTipoIVACompras As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtPVP3 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtPVP2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPrecio As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtImpuestosCompras As System.Windows.Forms.TextBox
    Friend WithEvents txtPVP1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPVP As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtBeneficio As System.Windows.Forms.TextBox
    Friend WithEvents txtRecargoCompras As System.Windows.Forms.TextBox
    Friend WithEvents txtCosteCompras As System.Windows.Forms.TextBox
    Friend WithEvents cmbTipoIVA As System.Windows.Forms.ComboBox
    Friend WithEvents txtImpuestos As System.Windows.Forms.TextBox
    Friend WithEvents Barra As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCerrar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnNuevo As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnGuardar As System.Windows.Forms.ToolBarButton
    Friend WithEvents Imagenes As System.Windows.Forms.ImageList
    Friend WithEvents btnCancelar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblIAE As System.Windows.Forms.Label
    Friend WithEvents ckPeso As System.Windows.Forms.CheckBox
    Friend WithEvents PanelPeso As System.Windows.Forms.Panel
    Friend WithEvents txtPeso As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtCosteGramos As System.Windows.Forms.TextBox
    Friend WithEvents Imagen As System.Windows.Forms.PictureBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents btnCapturar As System.Windows.Forms.Button
    Friend WithEvents btnBorrarImagen As System.Windows.Forms.Button
    Friend WithEvents btnExaminar As System.Windows.Forms.Button
    ''' <summary>
    ''' A standard open-file dialog. It returns a chosen path only when ShowDialog reports OK.
    ''' </summary>
    Friend WithEvents AbrirImagen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpGeneral As System.Windows.Forms.TabPage
    Friend WithEvents tpImagen As System.Windows.Forms.TabPage
    Friend WithEvents tpPrecios As System.Windows.Forms.TabPage
    Friend WithEvents gbImagen As System.Windows.Forms.GroupBox
    Friend WithEvents PanelPreciosArt As System.Windows.Forms.Panel
    Friend WithEvents btnAñadirPrecio As System.Windows.Forms.Button
    Friend WithEvents btnModificarPrecio As System.Windows.Forms.Button
    Friend WithEvents btnEliminarPrecio As System.Windows.Forms.Button
    Friend WithEvents Label37 As System.Windows.Forms.Label

    ''' <summary>
    ''' Field initializers run before this body, after the base Form constructor.
    ''' InitializeComponent must run before any control field is touched, because until then those
    ''' fields are Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call, not from finalization. components is
        ' checked because it may never have been created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call always runs, whichever branch was taken, so the form's window handle and
        ' child controls are released even when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub
End Class
