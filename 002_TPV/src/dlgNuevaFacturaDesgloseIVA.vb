' Declares the per-instance state and WithEvents controls of a Windows Forms dialog, a constructor
' that runs InitializeComponent, and a Dispose override that releases the component container
' before the base form cleans up. With Option Strict Off, implicit narrowing conversions and late
' binding are allowed throughout the file.
Option Strict Off
Option Explicit On 
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class dlgNuevaFacturaDesgloseIVA
	Inherits System.Windows.Forms.Form
	Private NFactura As String
	Private ValorIVA As Double
	Private ActivarConceptos As Boolean = False
	Private FechaMin As Date
	Private FechaMax As Date
	Private UtilizaHueco As Boolean = False
	''' <summary>
	''' Declared with upper bound 0, so the array starts with exactly one element rather than being
	''' empty.
	''' </summary>
	Private AlbaranesIn(0) As String
	''' <summary>
	''' These public fields start at False or an empty string, and any code holding the form can
	''' read or set them directly.
	''' </summary>
	Public Guardada As Boolean = False
	Public ModFactura As Boolean = False
	Public FacturaINI As String = ""
	Friend WithEvents dgVencimientos2 As System.Windows.Forms.DataGridView
	Friend WithEvents cVencimNumero As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents cVencimFecha As TPV.DataGridDatePickerColumna
	Friend WithEvents cVencimTotal As System.Windows.Forms.DataGridViewTextBoxColumn
	Private BloqueoCalculo As Boolean = False
	Private BloqueoNumeroFecha As Boolean = False
	Private TextodgVencimientos As DataGridViewTextBoxEditingControl
	Public FacturaTPV As Boolean = False
	Friend WithEvents btnUtilizarHueco As System.Windows.Forms.Button
	Friend WithEvents cCuotaRecargo As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label47 As System.Windows.Forms.Label
	Friend WithEvents lbCuotaRecargo As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
	Public NumFacturaTPV As String = ""
#Region " Código generado por el Diseñador de Windows Forms "
	
	Public Sub New()
		MyBase.New()
		
		''Esta llamada es exigida por el diseñador de Windows Forms.
		InitializeComponent()
		
	End Sub
	
	'Form reemplaza a Dispose para limpiar la lista de componentes.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		' Components are released only when disposing is True; a call with False leaves them
		' alone.
		If disposing Then
			' Skips the call when components was never assigned, which avoids a
			' NullReferenceException.
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' The base form is disposed in both cases, after the container.
		MyBase.Dispose(disposing)
	End Sub		
	
	'Requerido por el Diseñador de Windows Forms
	Private components As System.ComponentModel.IContainer
    Friend WithEvents btnGuardar As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnCancelar As System.Windows.Forms.ToolBarButton
	Friend WithEvents Impresora As System.Windows.Forms.PrintDialog
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents FormasPago As System.Windows.Forms.GroupBox
	Friend WithEvents Panel5 As System.Windows.Forms.Panel
	Friend WithEvents Panel7 As System.Windows.Forms.Panel
#End Region
	
End Class
