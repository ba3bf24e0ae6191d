' Exports the report currently loaded in Impresora to a file in the temp folder and opens a mail
' popup with that file attached. Button1 starts the flow: ExportarDocumento asks for a file name
' and gets the extension from FormatoExportacion, then hands the path to EnviarDocumento.
Imports CrystalDecisions.Shared

Public Class dlgImprimir

    Private Sub btnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub
    Private Sub ExportarDocumento(ByVal TipoExportacion As CrystalDecisions.Shared.ExportFormatType)

        Dim Nombre As String
        Dim Extension As String

        Nombre = InputBox("Nombre para el archivo a enviar", "Archivo adjunto", "Documento")
        ' An empty name, which is also what InputBox returns on Cancel, stops before anything is
        ' exported.
        If Nombre = "" Then Exit Sub

        With Impresora.ReportSource
            Extension = FormatoExportacion(TipoExportacion)
            ' With the default name and PDF the file is written as the temp path plus
            ' "Documento.pdf".
            .ExportToDisk(TipoExportacion, System.IO.Path.GetTempPath & Nombre & Extension)
        End With

        ' The path is rebuilt identically, so the attachment is the file just exported.
        EnviarDocumento(ExportFormatType.PortableDocFormat, System.IO.Path.GetTempPath & Nombre & Extension)

    End Sub
    ''' <summary>
    ''' Formats not listed fall through and return Nothing, so the file gets no extension.
    ''' </summary>
    Function FormatoExportacion(ByVal TipoExportacion As ExportFormatType) As String

        Select Case TipoExportacion
            Case ExportFormatType.CrystalReport
                Return ".rpt"
            Case ExportFormatType.WordForWindows
                Return ".doc"
            Case ExportFormatType.PortableDocFormat
                Return ".pdf"
            Case ExportFormatType.Excel
                Return ".xls"
            Case ExportFormatType.ExcelRecord
                Return ".xls"
        End Select

    End Function
    Private Sub EnviarDocumento(ByVal TipoExportacion As CrystalDecisions.Shared.ExportFormatType, ByVal Ruta As String)

        Dim Adjuntos As New TPV.SendFileTo.MAPI

        With Adjuntos

            .AddAttachment(Ruta)
            .SendMailPopup("", _
                           "")

        End With

    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ExportarDocumento(ExportFormatType.PortableDocFormat)
    End Sub
End Class
