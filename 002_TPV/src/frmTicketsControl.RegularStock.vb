' Adjusts stock quantities from the lines of a sales ticket and sets up the ticket-control form's
' drawer list, initial filters and filter panel. RegularStock reads a ticket's lines in index
' order, looks up each article, and rewrites the matching stock row for plain articles or for each
' component of a composite one. On load, the form turns Evento and EventoCombo off, fills its
' lists and default selections, turns the flags back on, then builds the table and totals.
' TextoSQL quotes every text value placed into the SQL built here.
Imports System.Data.SqlClient
Imports CrystalDecisions.ReportSource
Imports Microsoft.VisualBasic.DateAndTime
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmTicketsControl
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal, e.g. O'Neil
    ''' becomes O''Neil.
    ''' </summary>
    Private Shared Function TextoSQL(ByVal Valor As Object) As String
        Return Replace(CStr(Valor), "'", "''")
    End Function

    ''' <summary>
    ''' Devolucion True subtracts each ticket line's quantity from stock; False adds it. A stock row
    ''' is matched on article, warehouse, size group and size. When no stock row matches, nothing is
    ''' changed for that line.
    ''' </summary>
    Public Sub RegularStock(ByVal AñaTicket As String, ByVal Devolucion As Boolean)
        Dim rsStock As DataSet
        Dim Compuesto As Boolean
        Dim lstCompuesto() As String
        Dim RsTickets As DataSet
        Dim Art As New DataSet
        Dim Cant As Double

        ConsultaSQL("select * from Tickets where NTicket='" & TextoSQL(AñaTicket) & "' order by indice ", RsTickets)
        For Each Rw As DataRow In RsTickets.Tables(0).Rows

            ConsultaSQL("Select * from articulos where codarticulo='" & TextoSQL(ExtraeCampo(Rw.Item("CodArticulo"), "", "dd/MM/yy")) & "'", Art)
            ' Reset for every line, so an article missing from articulos is handled as a plain
            ' article.
            Compuesto = False
            If Art.Tables(0).Rows.Count > 0 Then
                Compuesto = ExtraeCampo(Art.Tables(0).Rows.Item(0).Item("Compuesto"), False, "dd/MM/yy")
                ' LstCompuesto holds components separated by "|", each as "code$quantity"; empty
                ' entries are skipped below.
                lstCompuesto = ExtraeCampo(Art.Tables(0).Rows.Item(0).Item("LstCompuesto"), "", "dd/MM/yy").split("|")
            End If

            If Compuesto = False Then
                ' isnull(...,'') lets a NULL size group or size in stock match an empty value on
                ' the ticket line.
                ConsultaSQL("select * from stock where  codarticulo='" & TextoSQL(ExtraeCampo(Rw.Item("CodArticulo"), "", "dd/MM/yy")) & "' and codalmacen='" & TextoSQL(ExtraeCampo(Rw.Item("CodAlmacen"), "", "dd/MM/yy")) & "' and isnull(GrupoTallas,'')='" & TextoSQL(ExtraeCampo(Rw.Item("GrupoTallas"), "", "dd/MM/yy")) & "' and isnull(Talla,'')='" & TextoSQL(ExtraeCampo(Rw.Item("Talla"), "", "dd/MM/yy")) & "' ", rsStock)
                If rsStock.Tables(0).Rows.Count > 0 Then
                    If Devolucion = True Then
                        Cant = ExtraeCampo(rsStock.Tables(0).Rows(0).Item("Cantidad"), 0, "dd/MM/yy") - ExtraeCampo(Rw.Item("Cantidad"), 0, "dd/MM/yy")
                        ' Str always writes a period as the decimal separator and puts a leading
                        ' space before non-negative numbers.
                        EjecutaSQL("update stock set cantidad='" & Str(Cant) & "' where  codarticulo='" & TextoSQL(ExtraeCampo(Rw.Item("CodArticulo"), "", "dd/MM/yy")) & "' and isnull(GrupoTallas,'')='" & TextoSQL(ExtraeCampo(Rw.Item("GrupoTallas"), "", "dd/MM/yy")) & "' and isnull(Talla,'')='" & TextoSQL(ExtraeCampo(Rw.Item("Talla"), "", "dd/MM/yy")) & "' and codalmacen='" & TextoSQL(ExtraeCampo(Rw.Item("CodAlmacen"), "", "dd/MM/yy")) & "' ", True)
                    Else
                        Cant = ExtraeCampo(rsStock.Tables(0).Rows(0).Item("Cantidad"), 0, "dd/MM/yy") + ExtraeCampo(Rw.Item("Cantidad"), 0, "dd/MM/yy")
                        EjecutaSQL("update stock set cantidad='" & Str(Cant) & "' where  codarticulo='" & TextoSQL(ExtraeCampo(Rw.Item("CodArticulo"), "", "dd/MM/yy")) & "' and isnull(GrupoTallas,'')='" & TextoSQL(ExtraeCampo(Rw.Item("GrupoTallas"), "", "dd/MM/yy")) & "' and isnull(Talla,'')='" & TextoSQL(ExtraeCampo(Rw.Item("Talla"), "", "dd/MM/yy")) & "' and codalmacen='" & TextoSQL(ExtraeCampo(Rw.Item("CodAlmacen"), "", "dd/MM/yy")) & "' ", True)
                    End If
                End If
            Else
                Dim itemCompuesto As String
                For Each itemCompuesto In lstCompuesto
                    If itemCompuesto <> "" Then
                        ' The text before "$" is the component's article code and the text after
                        ' it is the quantity per unit sold.
                        Dim Articulo As String = itemCompuesto.Split("$")(0)
                        Dim CantArt As String = itemCompuesto.Split("$")(1)
                        ConsultaSQL("select * from stock where  codarticulo='" & TextoSQL(Articulo) & "' and codalmacen='" & TextoSQL(ExtraeCampo(Rw.Item("CodAlmacen"), "", "dd/MM/yy")) & "' and isnull(GrupoTallas,'')='" & TextoSQL(ExtraeCampo(Rw.Item("GrupoTallas"), "", "dd/MM/yy")) & "' and isnull(Talla,'')='" & TextoSQL(ExtraeCampo(Rw.Item("Talla"), "", "dd/MM/yy")) & "' ", rsStock)
                        If rsStock.Tables(0).Rows.Count > 0 Then
                            If Devolucion = True Then
                                ' Component stock changes by the ticket quantity times the
                                ' per-unit quantity. For example, with entry "A1$2", 3 sold and 10
                                ' in stock, a return gives 10 - 3*2 = 4 and a sale gives 16.
                                Cant = ExtraeCampo(rsStock.Tables(0).Rows(0).Item("Cantidad"), 0, "dd/MM/yy") - ExtraeCampo(Rw.Item("Cantidad"), 0, "dd/MM/yy") * CantArt
                                EjecutaSQL("update stock set cantidad='" & Str(Cant) & "' where  codarticulo='" & TextoSQL(Articulo) & "' and isnull(GrupoTallas,'')='" & TextoSQL(ExtraeCampo(Rw.Item("GrupoTallas"), "", "dd/MM/yy")) & "' and isnull(Talla,'')='" & TextoSQL(ExtraeCampo(Rw.Item("Talla"), "", "dd/MM/yy")) & "' and codalmacen='" & TextoSQL(ExtraeCampo(Rw.Item("CodAlmacen"), "", "dd/MM/yy")) & "' ", True)
                            Else
                                Cant = ExtraeCampo(rsStock.Tables(0).Rows(0).Item("Cantidad"), 0, "dd/MM/yy") + ExtraeCampo(Rw.Item("Cantidad"), 0, "dd/MM/yy") * CantArt
                                EjecutaSQL("update stock set cantidad='" & Str(Cant) & "' where  codarticulo='" & TextoSQL(Articulo) & "' and isnull(GrupoTallas,'')='" & TextoSQL(ExtraeCampo(Rw.Item("GrupoTallas"), "", "dd/MM/yy")) & "' and isnull(Talla,'')='" & TextoSQL(ExtraeCampo(Rw.Item("Talla"), "", "dd/MM/yy")) & "' and codalmacen='" & TextoSQL(ExtraeCampo(Rw.Item("CodAlmacen"), "", "dd/MM/yy")) & "' ", True)
                            End If
                        End If

                    End If
                Next itemCompuesto

            End If

            ' Empties the stock data before the next ticket line is looked up.
            rsStock.Clear()
        Next
        RsTickets.Clear()
    End Sub

    Private Sub RellenaCajones()
        Dim Rs As New DataSet
        cmbCajon.Items.Clear()
        ' Lists each distinct drawer code once, with a NULL code counted as '01', sorted by code.
        ConsultaSQL("SELECT isnull(CodCajon,'01') as CodCajon FROM Movimientos GROUP BY isnull(CodCajon,'01') ORDER BY CodCajon", Rs)
        If Rs.Tables(0).Rows.Count > 0 Then
            For Each Fra As DataRow In Rs.Tables(0).Rows
                cmbCajon.Items.Add(ExtraeCampo(Fra.Item("CodCajon"), "01", "dd/MM/yy"))
            Next
        End If
        ' Selects the current drawer CodigoCajon when it is in the list; otherwise the first entry
        ' is chosen if there is one.
        cmbCajon.SelectedIndex = cmbCajon.FindStringExact(CodigoCajon)
        If cmbCajon.Items.Count > 0 And cmbCajon.SelectedIndex < 0 Then
            cmbCajon.SelectedIndex = 0
        End If
    End Sub

    Private Sub frmTicketsControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CambiarEstilo(Me)
        ' Both flags stay False while the lists, default selections and date ranges are set, and
        ' are set True before GeneraTabla runs.
        Evento = False
        EventoCombo = False

        RellenaTerminales()
        RellenaCajones()
        RellenaVendedores()

        cmbSerie.SelectedIndex = 0
        cmbFiltro.SelectedIndex = 0
        cmbSeriesCierres.SelectedIndex = 0
        cmbSerieEntSal.SelectedIndex = 0
        ' Each date range starts one month before the current date.
        dpDesde.Value = Now.AddMonths(-1)
        dpDesdeCierres.Value = Now.AddMonths(-1)
        dpDesdeEntSal.Value = Now.AddMonths(-1)

        Evento = True
        EventoCombo = True
        GeneraTabla()
        Bloquear()
        Me.OpcionNinguno.Focus()
        Me.calculaTotales()
    End Sub


    ''' <summary>
    ''' Checking shows the filter panel. Unchecking hides it and rebuilds the table with
    ''' GeneraTabla.
    ''' </summary>
    Private Sub OpcionFiltrar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpcionFiltrar.CheckedChanged
        If OpcionFiltrar.Checked = True Then
            pFiltro.Visible = True
        Else
            pFiltro.Visible = False
            GeneraTabla()
        End If
    End Sub

End Class
