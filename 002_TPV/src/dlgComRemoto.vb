' Windows Forms dialog that declares the controls, toolbar buttons and working state for a
' remote-communication screen. The constructor builds the controls, and Dispose releases the
' designer's component container before the base form cleans up.
Partial Public Class dlgComRemoto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' VB array bounds are inclusive upper limits, so this is a 1 by 100 grid of Stoc, indices (0,
    ''' 0) to (0, 99).
    ''' </summary>
    Dim Matriz(0, 99) As Stoc
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lbBaseDatos As System.Windows.Forms.Label
    ''' <summary>
    ''' Starts as 3 rows by 1 column of strings, since bounds 2 and 0 give indices 0..2 and 0..0.
    ''' </summary>
    Dim TermActivos(2, 0) As String
    ''' <summary>
    ''' Public so the caller can set the remote user and password on the dialog instance.
    ''' </summary>
    Public UsuarioRemoto As String
    Public PasswordRemoto As String
    Friend WithEvents ckStock As System.Windows.Forms.CheckBox
    Friend WithEvents ckLeerArticulos As System.Windows.Forms.CheckBox

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents BarraTipo As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCerrar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnEstado As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnLeer As System.Windows.Forms.ToolBarButton
    Friend WithEvents Imagenes As System.Windows.Forms.ImageList
    Friend WithEvents lblIP As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ckTickets As System.Windows.Forms.CheckBox
    Friend WithEvents lblEstado As System.Windows.Forms.Label
    Friend WithEvents Progreso As System.Windows.Forms.ProgressBar
    Friend WithEvents lblProgreso As System.Windows.Forms.Label
    Friend WithEvents ckFacturas As System.Windows.Forms.CheckBox
    Friend WithEvents txtLog As System.Windows.Forms.TextBox
    Friend WithEvents ckProveedores As System.Windows.Forms.CheckBox
    Friend WithEvents ckArticulos As System.Windows.Forms.CheckBox
    Friend WithEvents ckClientes As System.Windows.Forms.CheckBox
    Friend WithEvents PanelArticulos As System.Windows.Forms.Panel
    Friend WithEvents cbFamilias As System.Windows.Forms.ComboBox
    Friend WithEvents cbMarcas As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents gbTerminal As System.Windows.Forms.GroupBox
    Friend WithEvents gbLectura As System.Windows.Forms.GroupBox
    Friend WithEvents gbActualizacion As System.Windows.Forms.GroupBox
    Friend WithEvents ckImagenes As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' InitializeComponent must run first, or the WithEvents control fields stay Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit Dispose and only if it was created. The
        ' base call below still runs in every case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
