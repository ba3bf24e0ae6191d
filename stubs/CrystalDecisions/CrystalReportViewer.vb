' Stands in for Crystal Reports for .NET, CrystalDecisions.Windows.Forms.CrystalReportViewer. It shows the rows of the
' report's data source, one read-only grid per table that holds rows, and, like the viewer's own toolbar, prints them
' or exports them to a file. The selection formulas are kept; the program only ever sets them empty (no filter).
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits System.Windows.Forms.UserControl

        Private Informe As Object
        Private Paginas As New TabControl
        Private Barra As New ToolStrip

        Public Property ActiveViewIndex As Integer
        Public Property DisplayGroupTree As Boolean
        Public Property SelectionFormula As String
        Public Property ViewTimeSelectionFormula As String

        Public Sub New()
            Paginas.Dock = DockStyle.Fill
            Barra.Items.Add("Imprimir", Nothing, AddressOf Imprimir)
            Barra.Items.Add("Exportar", Nothing, AddressOf Exportar)
            Controls.Add(Paginas)
            Controls.Add(Barra)
        End Sub

        Public Property ReportSource As Object
            Get
                Return Informe
            End Get
            Set(ByVal value As Object)
                Informe = value
                Paginas.TabPages.Clear()
                If Not TypeOf value Is ReportDocument Then Exit Property
                For Each Tabla As DataTable In CType(value, ReportDocument).Tablas()
                    Dim Rejilla As New DataGridView
                    Rejilla.Dock = DockStyle.Fill
                    Rejilla.ReadOnly = True
                    Rejilla.AllowUserToAddRows = False
                    Rejilla.AllowUserToDeleteRows = False
                    ' A picture column whose bytes are no image stays blank instead of raising an error dialog.
                    AddHandler Rejilla.DataError, Sub(sender As Object, e As DataGridViewDataErrorEventArgs) e.ThrowException = False
                    Rejilla.DataSource = Tabla
                    Paginas.TabPages.Add(Tabla.TableName, Tabla.TableName)
                    Paginas.TabPages(Tabla.TableName).Controls.Add(Rejilla)
                Next
            End Set
        End Property

        Private Sub Imprimir(ByVal sender As Object, ByVal e As EventArgs)
            Dim Dialogo As New PrintDialog
            Dialogo.PrinterSettings = New Drawing.Printing.PrinterSettings
            If TypeOf Informe Is ReportDocument AndAlso Dialogo.ShowDialog = DialogResult.OK Then
                With CType(Informe, ReportDocument)
                    .PrintOptions.PrinterName = Dialogo.PrinterSettings.PrinterName
                    .PrintToPrinter(Dialogo.PrinterSettings.Copies, Dialogo.PrinterSettings.Collate, Dialogo.PrinterSettings.FromPage, Dialogo.PrinterSettings.ToPage)
                End With
            End If
        End Sub

        Private Sub Exportar(ByVal sender As Object, ByVal e As EventArgs)
            Dim Dialogo As New SaveFileDialog
            Dialogo.Filter = "CSV (*.csv)|*.csv"
            If TypeOf Informe Is ReportDocument AndAlso Dialogo.ShowDialog = DialogResult.OK Then
                CType(Informe, ReportDocument).ExportToDisk(ExportFormatType.ExcelRecord, Dialogo.FileName)
            End If
        End Sub

    End Class

End Namespace
