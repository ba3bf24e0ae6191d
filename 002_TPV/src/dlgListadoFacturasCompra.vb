''' <summary>
''' Builds a purchase-invoice report for a date range, with optional filters by supplier and by
''' series. On load the form is restyled and the series combo is filled. The two checkboxes show or
''' hide the supplier and series panels. A supplier code comes either from typing five characters,
''' which looks up the name, or from the search dialog through the shared Comun.NProveedor_ and
''' Comun.NombreProveedor values. Accept builds the query, loads the rows and a text summary of the
''' filters into a Dataset1, and binds the report to the viewer. Comun.SeriesOcultas decides, in
''' both the combo and the query, whether series marked not visible are left out.
''' </summary>
Public Class dlgListadoFacturasCompra
    Inherits System.Windows.Forms.Form
    Private Combo As Boolean

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    Private Sub ckProveedor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckProveedor.CheckedChanged
        If ckProveedor.Checked = True Then
            PanelProveedor.Visible = True
        Else
            PanelProveedor.Visible = False
        End If
    End Sub

    Private Sub dlgListadoTickets_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Comun.CambiarEstilo(Me)
        RellenaSeries()

    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim Condi As String
        Dim Select_ As String
        Dim Dta1 As New Dataset1
        Dim InfListado As ListadoFacturasCompra

        Condi = "Proveedor: " & IIf(ckProveedor.Checked And lblProveedor.Text <> "" And Len(txtProveedor.Text) = 5, lblProveedor.Text, "<Todos>") & vbCrLf
        Condi = Condi & "Desde la fecha: " & Format(dtInicio.Value, "dd/MM/yy") & vbCrLf
        Condi = Condi & "Hasta la fecha: " & Format(dtFinal.Value, "dd/MM/yy")

        ' Dates go into the SQL as dd/MM/yy text, so the server must read them day first. The end
        ' is moved one day on, e.g. 31/01/24 becomes '01/02/24', and is exclusive, so rows timed
        ' later on the last day still match while rows of the next day do not.
        Select_ = "SELECT FacturasPro.Serie + FacturasPro.Codigo AS Codigo, FacturasPro.Factura AS Factura, FacturasPro.Proveedor AS NProveedor,Proveedores.Nombre,FacturasPro.Fecha AS Fecha,FacturasPro.Importe as BaseImponible, FacturasPro.Total, FacturasPro.ValorIVA as TipoIVA,FacturasPro.ValorRecargo,FacturasPro.CuotaIva,FacturasPro.CuotaRecargo FROM FacturasPro LEFT OUTER JOIN Proveedores ON FacturasPro.Proveedor=Proveedores.NProveedor " & IIf(Comun.SeriesOcultas, " LEFT OUTER JOIN SeriesFacProveedor ON FacturasPro.Serie=SeriesFacProveedor.Serie ", "") & "WHERE (FacturasPro.Fecha >= '" & Format(dtInicio.Value, "dd/MM/yy") & "' AND FacturasPro.Fecha < '" & Format(dtFinal.Value.AddDays(1), "dd/MM/yy") & "') " & IIf(Comun.SeriesOcultas, "AND isnull(SeriesFacProveedor.IsVis,1)=1 ", "")
        Dim Condiproveedor As String
        If PanelProveedor.Visible = False Then
            Condiproveedor = ""
        Else
            ' A non-empty label means LeerNombrePro found this code, so an unknown or partial code
            ' adds no supplier filter instead of returning an empty report.
            If lblProveedor.Text <> "" And Len(txtProveedor.Text) = 5 Then
                Condiproveedor = " AND FacturasPro.Proveedor='" & Replace(txtProveedor.Text, "'", "''") & "'"
            Else
                Condiproveedor = ""
            End If
        End If
        Dim CondiSerie As String
        If ckSerie.Checked = True Then
            ' The combo text is used as it stands, with any single quotes doubled so they stay
            ' inside the SQL literal.
            CondiSerie = " AND FacturasPro.Serie='" & Replace(cmbSerie.Text, "'", "''") & "'"
        Else
            CondiSerie = ""
        End If

        ' Both filters must go after the WHERE date group and before ORDER BY, so the order of
        ' these two lines matters.
        Select_ = Select_ & Condiproveedor & CondiSerie
        Select_ = Select_ & " ORDER BY Fecha"

        ' The rows fill the FacturasCompra table, and the single Condiciones row gives the report
        ' its header text with the filters used.
        ConsultaSQL2(Select_, Dta1, "FacturasCompra")
        Dta1.Condiciones.AddCondicionesRow(Condi)
        InfListado = New ListadoFacturasCompra
        InfListado.SetDataSource(Dta1)
        Informe1.ReportSource = InfListado
        Informe1.Refresh()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub ckSerie_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckSerie.CheckedChanged
        If ckSerie.Checked = True Then
            PanelSerie.Visible = True
        Else
            PanelSerie.Visible = False
        End If
    End Sub

    Private Sub RellenaSeries()
        Dim Consulta As String
        Dim Dta As New DataSet
        Dim Registro As DataRow

        ' With hidden series enabled, a series whose IsVis is 0 is left out and NULL counts as
        ' visible, the same rule the report query applies.
        If Comun.SeriesOcultas = True Then
            Consulta = "SELECT Serie FROM SeriesFacProveedor WHERE ISNULL(IsVis,1)=1 ORDER BY Serie"
        Else
            Consulta = "SELECT Serie FROM SeriesFacProveedor ORDER BY Serie"
        End If

        ConsultaSQL(Consulta, Dta)
        cmbSerie.Items.Clear()

        If Dta.Tables(0).Rows.Count > 0 Then
            For Each Registro In Dta.Tables(0).Rows
                cmbSerie.Items.Add(ExtraeCampo(Registro.Item(0), "", "dd/MM/yy"))
            Next

            ' The first series is preselected, so ticking ckSerie filters at once by an existing
            ' series.
            If cmbSerie.Items.Count > 0 Then
                cmbSerie.SelectedIndex = 0
            End If

        End If
    End Sub

    Private Sub btnBuscarProveedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarProveedor.Click
        Dim dlgBuscar As New dlgBuscarProveedor
        dlgBuscar.Owner = Me
        ' The dialog is modal, and its result is read from Comun only after it closes. Setting the
        ' code fires TextChanged, which looks up the name; the next line then overwrites the
        ' label.
        dlgBuscar.ShowDialog()
        dlgBuscar.Dispose()
        txtProveedor.Text = Comun.NProveedor_
        lblProveedor.Text = Comun.NombreProveedor
    End Sub

    Private Sub txtProveedor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProveedor.TextChanged
        FormatoTextBox(sender, 1)
        ' The lookup runs only once the code has five characters; a shorter code clears the label,
        ' and Accept then ignores the supplier.
        If Len(txtProveedor.Text) = 5 Then
            lblProveedor.Text = LeerNombrePro(txtProveedor.Text)
        Else
            lblProveedor.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Returns the supplier's name, or "" when the code is empty or has no match; if several rows
    ''' match, the last one read wins.
    ''' </summary>
    Private Function LeerNombrePro(ByVal NProveedor As String) As String
        If NProveedor = "" Then
            LeerNombrePro = ""
        Else
            Dim Consulta As String
            Dim Dta As New DataSet
            Dim Registro As DataRow

            Consulta = "SELECT Nombre FROM Proveedores  WHERE NProveedor='" & Replace(NProveedor, "'", "''") & "'"

            ConsultaSQL(Consulta, Dta)

            If Dta.Tables(0).Rows.Count > 0 Then
                For Each Registro In Dta.Tables(0).Rows
                    LeerNombrePro = ExtraeCampo(Registro.Item(0), "", "dd/MM/yy")
                Next
            Else
                LeerNombrePro = ""
            End If

        End If
    End Function
End Class
