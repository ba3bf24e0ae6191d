' Declares the controls of a Windows Forms settings window as fields of this partial class, so
' that the other part of the class can build them, read them and write them. The window is
' organised into TabPage fields, each holding GroupBox and Panel containers, which in turn hold
' check boxes, radio buttons, text boxes, combo boxes, a ListView and a PictureBox. Each control
' is declared WithEvents, so methods with Handles clauses can react to its events. Those handlers
' stay attached whichever control instance the field currently points to.
Imports System.Data.SqlClient
Imports System.Environment

Partial Public Class frmConfiguracion
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A class-level Dim is Private, so only this class can reach this Image field. Because it is
    ''' kept at form level, the Image it refers to stays referenced between event handlers, until
    ''' the field is reassigned or the form is released.
    ''' </summary>
    Dim Imagen1 As Image

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Friend makes these fields reachable from anywhere in the assembly. WithEvents means that
    ''' assigning a new control to one of them detaches Handles-clause handlers from the old
    ''' instance and attaches them to the new one.
    ''' </summary>
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtCompra As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtVenta As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtSubTicketT As System.Windows.Forms.TextBox
    Friend WithEvents txtSubTicketE As System.Windows.Forms.TextBox
    Friend WithEvents chVenta As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents ckActualizarPrecios As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' WinForms lets only one RadioButton per parent container be checked at a time. Whether this
    ''' pair acts as a single choice therefore depends on the container each one is added to.
    ''' </summary>
    Friend WithEvents opTickets As System.Windows.Forms.RadioButton
    Friend WithEvents opCierres As System.Windows.Forms.RadioButton
    Friend WithEvents gbSubTickets As System.Windows.Forms.GroupBox
    Friend WithEvents gbCierres As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtSubCierres As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents ckIAE As System.Windows.Forms.CheckBox
    Friend WithEvents tbVisor As System.Windows.Forms.TabPage
    Friend WithEvents btnModificar As System.Windows.Forms.Button
    Friend WithEvents btnQuitar As System.Windows.Forms.Button
    Friend WithEvents btnAñadir As System.Windows.Forms.Button
    ''' <summary>
    ''' A ListView shows these three ColumnHeader fields as columns only in Details view. An item's
    ''' text fills the first column, and its SubItems fill the later columns in order.
    ''' </summary>
    Friend WithEvents TablaPubli As System.Windows.Forms.ListView
    Friend WithEvents cIndice As System.Windows.Forms.ColumnHeader
    Friend WithEvents cLinea1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cLinea2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cmbPuerto As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ckDemoVisor As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The six DemoVisor text boxes are declared in the order 2 to 6 and then 1. Declaration order
    ''' does not set tab order or screen position, so the numbering, not this order, is what
    ''' distinguishes them.
    ''' </summary>
    Friend WithEvents txtDemoVisor2 As System.Windows.Forms.TextBox
    Friend WithEvents txtDemoVisor3 As System.Windows.Forms.TextBox
    Friend WithEvents txtDemoVisor4 As System.Windows.Forms.TextBox
    Friend WithEvents txtDemoVisor5 As System.Windows.Forms.TextBox
    Friend WithEvents txtDemoVisor6 As System.Windows.Forms.TextBox
    Friend WithEvents txtDemoVisor1 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    ''' <summary>
    ''' The BorrarVisor set follows the same 2 to 6, then 1 declaration order as the DemoVisor set
    ''' above.
    ''' </summary>
    Friend WithEvents txtBorrarVisor2 As System.Windows.Forms.TextBox
    Friend WithEvents txtBorrarVisor3 As System.Windows.Forms.TextBox
    Friend WithEvents txtBorrarVisor4 As System.Windows.Forms.TextBox
    Friend WithEvents txtBorrarVisor5 As System.Windows.Forms.TextBox
    Friend WithEvents txtBorrarVisor6 As System.Windows.Forms.TextBox
    Friend WithEvents txtBorrarVisor1 As System.Windows.Forms.TextBox
    Friend WithEvents ckVisor As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' An ImageList holds images that ListView, Button and similar controls can reference by index
    ''' or key.
    ''' </summary>
    Friend WithEvents Imagenes As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents lblTipoSubcuenta As System.Windows.Forms.Label
    ''' <summary>
    ''' Like the other radio pairs, these two only exclude each other if they share a parent
    ''' container.
    ''' </summary>
    Friend WithEvents opGastosBanco As System.Windows.Forms.RadioButton
    Friend WithEvents opGastosGasto As System.Windows.Forms.RadioButton
    Friend WithEvents tbTActuTerminal As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents opInternet As System.Windows.Forms.RadioButton
    Friend WithEvents opFicheros As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents ckDescArticulo As System.Windows.Forms.CheckBox
    Friend WithEvents ckNomArticulo As System.Windows.Forms.CheckBox
    Friend WithEvents ckRefFab As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtBeneficio As System.Windows.Forms.TextBox
    Friend WithEvents ckBeneficioDef As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Setting Enabled or Visible on a Panel applies to every child control inside it, so one
    ''' assignment can switch a whole block of settings at once.
    ''' </summary>
    Friend WithEvents PanelBeneficio As System.Windows.Forms.Panel
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents opIvaUnico As System.Windows.Forms.RadioButton
    Friend WithEvents opVariosIvas As System.Windows.Forms.RadioButton
    Friend WithEvents tpFichador As System.Windows.Forms.TabPage
    Friend WithEvents gbFichador As System.Windows.Forms.GroupBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtBloqFichador As System.Windows.Forms.TextBox
    Friend WithEvents ckFicharJornada As System.Windows.Forms.CheckBox
    Friend WithEvents ckFicharCambio As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' This Panel can likewise switch all of its child controls together.
    ''' </summary>
    Friend WithEvents PanelBloqueoFichador As System.Windows.Forms.Panel
    Friend WithEvents tpPDA As System.Windows.Forms.TabPage
    Friend WithEvents ckUsarPDA As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' ComboBox items are plain objects, so any selected port value must be read back from
    ''' SelectedItem or Text.
    ''' </summary>
    Friend WithEvents cmbPuertoPDA As System.Windows.Forms.ComboBox
    Friend WithEvents lblPuertoPDA As System.Windows.Forms.Label
    Friend WithEvents tbFacturacion As System.Windows.Forms.TabPage
    Friend WithEvents ckLinea1 As System.Windows.Forms.CheckBox
    Friend WithEvents txtLin1a As System.Windows.Forms.TextBox
    Friend WithEvents txtLin2b As System.Windows.Forms.TextBox
    Friend WithEvents txtLin2a As System.Windows.Forms.TextBox
    Friend WithEvents txtLin1b As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents opDescripcionArtFac As System.Windows.Forms.RadioButton
    Friend WithEvents opNombreArtFac As System.Windows.Forms.RadioButton
    Friend WithEvents ckIntroRefFabEntradas As System.Windows.Forms.CheckBox
    Friend WithEvents tpCierre As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents ckCajaaCero As System.Windows.Forms.CheckBox
    Friend WithEvents txtCambioCierre As System.Windows.Forms.TextBox
    Friend WithEvents ckPantallaCambio As System.Windows.Forms.CheckBox
    Friend WithEvents PanelSalidaCierre As System.Windows.Forms.Panel
    Friend WithEvents ckNumIndependiente As System.Windows.Forms.CheckBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtNumLinFin As System.Windows.Forms.TextBox
    Friend WithEvents tbImagenTicket As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnBorrarImagen As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    ''' <summary>
    ''' The PictureBox displays whatever Image is assigned to it; clearing that property removes the
    ''' picture from view.
    ''' </summary>
    Friend WithEvents Imagen As System.Windows.Forms.PictureBox
    Friend WithEvents ckImagen As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' OpenFileDialog only returns the chosen path through FileName after ShowDialog reports OK. It
    ''' does not load the file's contents itself.
    ''' </summary>
    Friend WithEvents AbrirImagen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents tpProgPuntos As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents ckPuntosPorCantidad As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Another Panel container, which groups its child controls so that they can be enabled or
    ''' hidden together.
    ''' </summary>
    Friend WithEvents pPuntos As System.Windows.Forms.Panel
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' TextBox fields hold strings. A value such as a number of months has to be parsed before
    ''' arithmetic, and empty or non-numeric text will not convert on its own.
    ''' </summary>
    Friend WithEvents txtMesesCaducidad As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents ckCaducidad As System.Windows.Forms.CheckBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    ''' <summary>
    ''' As with the other text boxes, an amount entered here is text until it is converted.
    ''' </summary>
    Friend WithEvents txtImporteMinimo As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Label32 is the last control field declared in this part of the class.
    ''' </summary>
    Friend WithEvents Label32 As System.Windows.Forms.Label

End Class
