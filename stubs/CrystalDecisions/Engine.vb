' Stands in for Crystal Reports for .NET, namespace CrystalDecisions.CrystalReports.Engine (no Crystal runtime exists
' here). A report has no layout: no .rpt is loaded. It keeps the data the program gives it with SetDataSource, and its
' output (viewer, printer, exported file) is those rows: per table that holds rows, its name, a line with the column
' names and one line per row, fields separated by ";".
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits Component

        Private Datos As Object

        Public ReadOnly Property PrintOptions As New PrintOptions
        Public ReadOnly Property ReportDefinition As New ReportDefinition

        ''' <summary>Keeps the report's data: a DataSet or a DataTable.</summary>
        Public Sub SetDataSource(ByVal dataSet As Object)
            Datos = dataSet
        End Sub

        ''' <summary>Lets go of the report's data.</summary>
        Public Sub Close()
            Datos = Nothing
        End Sub

        ''' <summary>The data are the ones given to SetDataSource; no database stands behind the report to read again.</summary>
        Public Sub Refresh()
        End Sub

        ''' <summary>Prints the rows on PrintOptions.PrinterName (the default printer when empty). Pages count from 1;
        ''' a start page of 0 means the first one, an end page of 0 the last one.</summary>
        Public Sub PrintToPrinter(ByVal nCopies As Integer, ByVal collated As Boolean, ByVal startPageN As Integer, ByVal endPageN As Integer)
            Dim Lineas As List(Of String) = Nothing
            Dim Pagina As Integer = Math.Max(startPageN, 1)
            Dim Fuente As New Font("Courier New", 9)
            Dim Documento As New PrintDocument

            If PrintOptions.PrinterName <> "" Then Documento.PrinterSettings.PrinterName = PrintOptions.PrinterName
            Documento.PrinterSettings.Copies = CShort(nCopies)
            Documento.PrinterSettings.Collate = collated
            AddHandler Documento.PrintPage,
                Sub(sender As Object, e As PrintPageEventArgs)
                    ' Mono's printing surface takes the page's 1/100 inch units for points (1/72 inch), so
                    ' the page's lower and right parts would fall off it; scaled back, the page holds its bounds.
                    If Type.GetType("Mono.Runtime") IsNot Nothing Then e.Graphics.ScaleTransform(0.72F, 0.72F)
                    If Lineas Is Nothing Then
                        ' A line wider than the page goes on in the lines below it, so no field is cut off.
                        Dim PorLinea As Integer = Math.Max(1, CInt(Math.Floor(e.MarginBounds.Width * 100 / e.Graphics.MeasureString(New String("M"c, 100), Fuente).Width)))
                        Lineas = New List(Of String)
                        For Each Linea As String In Texto()
                            Do
                                Lineas.Add(Left(Linea, PorLinea))
                                Linea = Mid(Linea, PorLinea + 1)
                            Loop While Linea <> ""
                        Next
                    End If
                    Dim Alto As Single = Fuente.GetHeight(e.Graphics)
                    Dim PorPagina As Integer = Math.Max(1, CInt(Math.Floor(e.MarginBounds.Height / Alto)))
                    Dim Primera As Integer = (Pagina - 1) * PorPagina
                    For i As Integer = Primera To Math.Min(Primera + PorPagina, Lineas.Count) - 1
                        e.Graphics.DrawString(Lineas(i), Fuente, Brushes.Black, e.MarginBounds.Left, e.MarginBounds.Top + (i - Primera) * Alto)
                    Next
                    Pagina += 1
                    e.HasMorePages = (Pagina - 1) * PorPagina < Lineas.Count AndAlso (endPageN <= 0 OrElse Pagina <= endPageN)
                End Sub
            Documento.Print()
        End Sub

        ''' <summary>Writes the rows into the file, as text, whatever the format asked (there is no layout to render).</summary>
        Public Sub ExportToDisk(ByVal formatType As ExportFormatType, ByVal fileName As String)
            IO.File.WriteAllLines(fileName, Texto())
        End Sub

        ''' <summary>The tables of the data source that hold rows, in the data source's order.</summary>
        Friend Function Tablas() As List(Of DataTable)
            Dim Lista As New List(Of DataTable)
            If TypeOf Datos Is DataTable Then Lista.Add(Datos)
            If TypeOf Datos Is DataSet Then
                For Each Tabla As DataTable In CType(Datos, DataSet).Tables
                    If Tabla.Rows.Count > 0 Then Lista.Add(Tabla)
                Next
            End If
            Return Lista
        End Function

        Friend Function Texto() As List(Of String)
            Dim Lineas As New List(Of String)
            For Each Tabla As DataTable In Tablas()
                Dim Campos As New List(Of String)
                For Each Columna As DataColumn In Tabla.Columns
                    Campos.Add(Columna.ColumnName)
                Next
                Lineas.Add(Tabla.TableName)
                Lineas.Add(String.Join(";", Campos))
                For Each Fila As DataRowView In Tabla.DefaultView
                    Campos.Clear()
                    For Each Valor As Object In Fila.Row.ItemArray
                        ' Pictures (byte arrays) have no text form; line breaks would split the row.
                        Campos.Add(If(TypeOf Valor Is Byte(), "", Replace(Replace(Convert.ToString(Valor), vbCr, ""), vbLf, " ")))
                    Next
                    Lineas.Add(String.Join(";", Campos))
                Next
                Lineas.Add("")
            Next
            Return Lineas
        End Function
    End Class

    Public Class ReportClass
        Inherits ReportDocument

        ''' <summary>Names the typed report's layout resource; the stand-in loads no layout, so it is only kept.</summary>
        Public Overridable Property ResourceName As String
    End Class

    Public Class PrintOptions
        Public Property PrinterName As String = ""
    End Class

    ''' <summary>No layout is loaded, so a report has no sections.</summary>
    Public Class ReportDefinition
        Public ReadOnly Property Sections As New Sections
    End Class

    Public Class Sections
        Inherits ObjectModel.Collection(Of Section)
    End Class

    Public Class Section
    End Class

End Namespace
