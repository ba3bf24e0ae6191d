' Holds the state and controls of a Windows Forms dialog, as one part of a partial class. The
' constructor builds the controls through InitializeComponent, and Dispose releases the components
' container before handing off to the base form. Serie and NFactura are its public fields, and
' both start as empty strings rather than Nothing.
Imports CrystalDecisions
Partial Public Class dlgFacturaPro
    Inherits System.Windows.Forms.Form
    Public Serie As String = ""
    Public NFactura As String = ""
    Private Numero As String
    Private ValorIVA As Double
    ''' <summary>
    ''' An upper bound of 0 gives a one-element array, not an empty one.
    ''' </summary>
    Private AlbaranesIn(0) As String  'Array de marcados
    Private CambiaCombo1 As Boolean
    Private CambiaCombo2 As Boolean
    Private CambiaCombo3 As Boolean
    Private ValorRecargo As Double
    Private filaalm As String
    Private columnaalm As String
    Private ModificarConcepto As Boolean = False
    Private UsarTallas As Boolean = False
    Private GrupoTallas As String
    Private UsarEnvases As Boolean = False
    Private Marcados As Boolean = False  'Marcados para facturar

    ''' <summary>
    ''' WithEvents lets handlers elsewhere in the class attach to these controls with Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents dgVencimientos2 As System.Windows.Forms.DataGridView
    Friend WithEvents cVencimNumero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cVencimFecha As TPV.DataGridDatePickerColumna
    Friend WithEvents cVencimTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Private TextodgVencimientos As DataGridViewTextBoxEditingControl

    ''' <summary>
    ''' InitializeComponent must run before any control declared here is used, since until then
    ''' these fields are Nothing.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose call, not on the finalizer
        ' path where disposing is False.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base form is disposed on both paths.
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ttConceptos As System.Windows.Forms.ToolTip
    Friend WithEvents DatosFactura As System.Windows.Forms.GroupBox
    Friend WithEvents dpFecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Imagenes As System.Windows.Forms.ImageList
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCancelar As System.Windows.Forms.ToolBarButton
    Friend WithEvents Barra As System.Windows.Forms.ToolBar
    Friend WithEvents btnCerrar As System.Windows.Forms.ToolBarButton
End Class
