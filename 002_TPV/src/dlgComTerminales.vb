' Declares part of a partial Windows Forms dialog: two private arrays, a constructor that builds
' the form's controls, disposal of its component container, and WithEvents fields for a toolbar,
' combo boxes, check boxes, labels, a progress bar, a text box, a panel and group boxes.
Imports VB=Microsoft.VisualBasic
Imports System
Imports Microsoft.Win32

Partial Public Class dlgComTerminales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Bounds are upper limits, so Matriz holds 1 by 100 elements and TermActivos 3 by 1 strings;
    ''' ReDim Preserve can only resize the last dimension.
    ''' </summary>
    Private Matriz(0, 99) As Stoc, TermActivos(2, 0) As String

#Region " Código generado por el Diseñador de Windows Forms "

    Public Sub New()
        ' The base Form must exist before InitializeComponent creates and adds child controls.
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False when called from a finalizer, where managed objects must not be
        ' touched; components stays Nothing when no container was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case, so the base form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets Handles clauses bind event handlers; assigning a new object to a field moves
    ''' those handlers to it.
    ''' </summary>
    Friend WithEvents BarraTipo As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCerrar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnEstado As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnLeer As System.Windows.Forms.ToolBarButton
    Friend WithEvents Imagenes As System.Windows.Forms.ImageList
    Friend WithEvents cmbTerminales As System.Windows.Forms.ComboBox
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
    Friend WithEvents ckStock As System.Windows.Forms.CheckBox
    Friend WithEvents PanelArticulos As System.Windows.Forms.Panel
    Friend WithEvents cbFamilias As System.Windows.Forms.ComboBox
    Friend WithEvents cbMarcas As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents gbTerminal As System.Windows.Forms.GroupBox
    Friend WithEvents gbLectura As System.Windows.Forms.GroupBox
    Friend WithEvents gbActualizacion As System.Windows.Forms.GroupBox

    Friend WithEvents ckImagenes As System.Windows.Forms.CheckBox
#End Region

End Class
