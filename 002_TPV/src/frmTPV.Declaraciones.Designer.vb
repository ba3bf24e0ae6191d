#Region "Imports"

Imports Comun
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Threading

Imports System.Security.Cryptography

Imports System.Math

Imports System.Runtime.Serialization.Formatters.Binary

#End Region

Partial Public Class frmTPV
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    ''' <summary>
    ''' Both indexes start at 0, the language default, which is also a valid first position, so
    ''' 0 alone cannot mean that nothing is selected.
    ''' </summary>
    Private IndFamilia As Integer
    Private IndProductos As Integer
    Private FocoProductos As Boolean
    ''' <summary>
    ''' Holds the grid's text editing control, which the grid hosts only while a cell is being
    ''' edited.
    ''' </summary>
    Private TextodgConceptos As DataGridViewTextBoxEditingControl

    ''' <summary>
    ''' Nothing until assigned.
    ''' </summary>
    Private Cierre1 As Cierre


    ''' <summary>
    ''' WithEvents lets Handles clauses attach to this field, and assigning a different grid to
    ''' it moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents lstTicket1 As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lbTotalFinal As System.Windows.Forms.Label
    Friend WithEvents txtDto As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbTotalImporte As System.Windows.Forms.Label
    Friend WithEvents btnCliente As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    ''' <summary>
    ''' These thirteen columns run from cCantidad1 to cValorRecargo1. Code that reads cells by
    ''' index rather than through these column fields depends on the designer's column order.
    ''' </summary>
    Friend WithEvents cCantidad1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cConcepto1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cPrecio1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cDto1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cPVP1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cImporte1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cCodArticulo1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cCodAlmacen1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGrupoTallas1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cTalla1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cCodPrecio1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cValorIVA1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cValorRecargo1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    ''' <summary>
    ''' System.Windows.Forms.Timer ticks on the UI thread, so its handler can update controls
    ''' directly, but a slow handler freezes the screen until it returns.
    ''' </summary>
    Friend WithEvents tmrLimpiarA0 As System.Windows.Forms.Timer
    ''' <summary>
    ''' ActiveX wrapper around the MSComm serial control, here for the customer display. The COM
    ''' control must be registered on the machine, or creating the form fails.
    ''' </summary>
    Friend WithEvents ComVisor As AxMSCommLib.AxMSComm

#End Region




    Private components As System.ComponentModel.IContainer
    Friend WithEvents btnVendedor As System.Windows.Forms.Button
    Friend WithEvents grOperaciones As System.Windows.Forms.GroupBox
    Friend WithEvents ImgFamilias As System.Windows.Forms.ImageList
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lbDescripcion As System.Windows.Forms.Label
    Friend WithEvents txtObservaciones As System.Windows.Forms.TextBox
    Friend WithEvents btnVenta As System.Windows.Forms.Button
    Friend WithEvents btnCanVenta As System.Windows.Forms.Button
    Friend WithEvents btnQuitar As System.Windows.Forms.Button
    Friend WithEvents ActCambios As System.Windows.Forms.Timer
    Friend WithEvents lbNTicket As System.Windows.Forms.Label
    Friend WithEvents lbFechaHora As System.Windows.Forms.Label
    Friend WithEvents btnCierre As System.Windows.Forms.Button
    Friend WithEvents btnConManual As System.Windows.Forms.Button
    Friend WithEvents btnDevolucion As System.Windows.Forms.Button
    Friend WithEvents btnFactura As System.Windows.Forms.Button
    Friend WithEvents btnMovimientos As System.Windows.Forms.Button
    Friend WithEvents lbArticulo As System.Windows.Forms.Label
    ''' <summary>
    ''' Also an ActiveX wrapper, so it needs the MSFlexGrid control registered, just as the
    ''' MSComm ports do.
    ''' </summary>
    Friend WithEvents Tabla As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblCdArticulo As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lbCodBarras As System.Windows.Forms.Label
    Friend WithEvents lbRefFab As System.Windows.Forms.Label
    Friend WithEvents btnBuscarFac As System.Windows.Forms.Button
    Friend WithEvents btnBusqueda As System.Windows.Forms.Button
    ''' <summary>
    ''' This is a TextBox despite its prefix, so the price shown here can be edited, unlike the
    ''' total labels.
    ''' </summary>
    Friend WithEvents lbPrecio As System.Windows.Forms.TextBox
    Friend WithEvents btnTickets As System.Windows.Forms.Button
    Friend WithEvents btnNoCobrar As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnCantidad As System.Windows.Forms.Button

End Class
