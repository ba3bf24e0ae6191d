' Lets the user enter a new invoice number and accepts it only if it is consistent with the
' invoices already stored. The number is built as 1 series character, 2 year digits, 2 terminal
' digits and 5 sequence digits, then checked in btnAceptar_Click in order: length, existing
' series, uniqueness in both the local Facturas table and the one in DataBaseTPV2, and finally the
' dpFecha date against neighbouring invoices. The date check uses CompruebaFactura when the number
' differs from lblNumero and CompruebaFactura2 when it is unchanged. Choosing a year lists the
' numbering gaps of that prefix in lstHuecos, and btnUsar copies a chosen gap back into the input
' fields.
Option Explicit On
Public Class dlgNumFactura

    ''' <summary>
    ''' Set to True only on the two success paths of btnAceptar_Click, and reset to False by
    ''' btnCancelar.
    ''' </summary>
    Public Aceptar As Boolean = False
    ''' <summary>
    ''' Re-entrancy guard for txtNumero_TextChanged.
    ''' </summary>
    Private Bloquear As Boolean = False
    ''' <summary>
    ''' Assigned at the start of every Aceptar click, before validation, so it keeps the last
    ''' attempted number even when Aceptar stays False.
    ''' </summary>
    Public NFactura As String = ""

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' Each part has a fixed width, e.g. "A" & "24" & "01" & "00007" gives "A240100007"; a
        ' shorter txtNumero makes the total length differ from 10 and is rejected below.
        NFactura = lblSerie.Text & cmbAño.SelectedItem & lblTerminal.Text & txtNumero.Text

        If txtNumero.Text = "" Then
            MsgBox("El campo Nº Nuevo no puede estar en blanco", MsgBoxStyle.Information)
            SetFocus2(txtNumero)
        ElseIf Len(NFactura) <> 10 Then
            MsgBox("El campo Nº Nuevo de factura debe tener una longitud de 10 caracteres: " & vbCrLf & _
                    "1 de la serie, 2 del año, 2 del Terminal y 5 numeros identificativos", MsgBoxStyle.Information)

            SetFocus2(txtNumero)
        Else
            Dim dsCompruebaSerie As New DataSet
            ' The series is the first character of the assembled number, and it must exist in
            ' SeriesFacturacion.
            ConsultaSQL("SELECT Serie FROM SeriesFacturacion " _
                        & "WHERE Serie='" & SQLTexto(Mid(NFactura, 1, 1)) & "'", dsCompruebaSerie)

            If dsCompruebaSerie.Tables(0).Rows.Count <= 0 Then
                MsgBox("No existe la serie de facturacion del número de factura introducido", MsgBoxStyle.Information)
                SetFocus2(txtNumero)
            Else
                ' lblNumero holds the invoice's current number; an unchanged number skips the
                ' uniqueness query and uses the looser date check in CompruebaFactura2.
                If lblNumero.Text <> NFactura Then
                    ' Both databases are searched, and the invoice's own current code is excluded
                    ' so it never counts as a collision with itself.
                    ConsultaSQL("SELECT Codigo FROM Facturas WHERE Codigo='" & SQLTexto(NFactura) & "' AND Codigo<>'" & SQLTexto(lblNumero.Text) & "'" & _
                                " UNION SELECT " & DataBaseTPV2 & "..Facturas.Codigo " & _
                                "FROM " & DataBaseTPV2 & "..Facturas WHERE " & DataBaseTPV2 & "..Facturas.Codigo='" & SQLTexto(NFactura) & "' AND " & DataBaseTPV2 & "..Facturas.Codigo<>'" & SQLTexto(lblNumero.Text) & "'", dsCompruebaSerie)

                    If dsCompruebaSerie.Tables(0).Rows.Count > 0 Then
                        MsgBox("El nuevo Nº de Factura introducido ya está siendo utilizado por otra factura." & vbCrLf & _
                               "No se ha podido cambiar el Nº de Factura", MsgBoxStyle.Information)
                        SetFocus2(txtNumero)
                    ElseIf CompruebaFactura(NFactura) = False Then
                    Else
                        Aceptar = True
                        Me.Close()
                    End If
                Else
                    ' Each failing check shows its own message, so the dialog just stays open
                    ' here.
                    If CompruebaFactura2(NFactura) = False Then
                    Else
                        Aceptar = True
                        Me.Close()
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' The caller can tell a cancelled dialog from an accepted one only by this flag.
        Aceptar = False
        Me.Close()
    End Sub

    Private Sub txtNumero_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumero.TextChanged
        ' If FormatoTextBox changes the text, the nested TextChanged event sees Bloquear = True
        ' and returns, instead of formatting again.
        If Bloquear = False Then
            Bloquear = True
            FormatoTextBox(sender, 1)
            Bloquear = False
        End If
    End Sub

    Private Sub dlgNumFactura_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendEnter(Me)
        End If
    End Sub

    ''' <summary>
    ''' Checks that dpFecha fits where the new number Num falls in the combined numbering of both
    ''' databases for its 5-character prefix: inside a gap, above the highest code, or below the
    ''' first code. It returns False after showing a message when the date does not fit.
    ''' </summary>
    Private Function CompruebaFactura(ByVal Num As String) As Boolean
        Dim dsFacturas As New DataSet
        Dim Resultado As Boolean

        If Len(Num) <> 10 Then
            Resultado = False
            MsgBox("El Nº introducido no es correcto", MsgBoxStyle.Critical)
        Else
            Dim N1 As String
            Dim N2 As String
            Dim F1 As Date
            Dim F2 As Date
            Dim N0 As String
            Dim F0 As Date

            'Mete los 2 números de factura, uno posterior y otro anterior, que se encuentran justo después y antes de un hueco en la numeración de la facturación.
            ConsultaSQL("SELECT Facturas.Codigo,Facturas.Fecha FROM Facturas WHERE LEFT(Codigo,5)='" & SQLTexto(Mid(Num, 1, 5)) & "'" & _
                        " UNION SELECT " & DataBaseTPV2 & "..Facturas.Codigo," & DataBaseTPV2 & "..Facturas.Fecha " & _
                        "FROM " & DataBaseTPV2 & "..Facturas WHERE LEFT(" & DataBaseTPV2 & "..Facturas.Codigo,5)='" & SQLTexto(Mid(Num, 1, 5)) & "' " & _
                        "Order By Facturas.Codigo", dsFacturas)
            ' Rows come ordered by code. N1 tracks the end of the current run of consecutive
            ' numbers, compared on characters 2-10 as a number.
            For Each dRowFacturas As DataRow In dsFacturas.Tables(0).Rows
                ' N1 starts as Nothing, whose Len is 0, so the first row only seeds N1/F1.
                If Len(N1) = 10 Then
                    If CLng(Mid(N1, 2, 9)) + 1 = CDbl(Mid(CStr(ExtraeCampo(dRowFacturas(0), "", "dd/MM/yy")), 2, 9)) Then
                        N1 = CStr(ExtraeCampo(dRowFacturas(0), "", "dd/MM/yy"))
                        F1 = CDate(ExtraeCampo(dRowFacturas(1), "", "dd/MM/yy"))
                    Else
                        ' A jump in numbering marks a gap between N1 and N2. For example, with N1
                        ' = A240100002 and N2 = A240100005, a Num of A240100003 lies inside it.
                        N2 = CStr(ExtraeCampo(dRowFacturas(0), "", "dd/MM/yy"))
                        F2 = CDate(ExtraeCampo(dRowFacturas(1), "", "dd/MM/yy"))

                        If CLng(Mid(Num, 2, 9)) < CLng(Mid(N2, 2, 9)) And CLng(Mid(Num, 2, 9)) > CLng(Mid(N1, 2, 9)) Then
                            ' A number placed in a gap must carry a date between the dates of the
                            ' invoices on either side, inclusive.
                            If F2.Date >= dpFecha.Value.Date And F1.Date <= dpFecha.Value.Date Then
                                Resultado = True
                                Return Resultado
                            Else
                                Resultado = False
                                MsgBox("Fecha incorrecta: la fecha para este Nº de factura debe estar entre el " & Format(F1, "dd/MM/yy") & " y " & _
                                       "el " & Format(F2, "dd/MM/yy") & vbCrLf & _
                                       "al estar utilizando un Nº de Factura correspondiente a un hueco." & vbCrLf & _
                                       "No se ha podido cambiar el Nº de Factura ni la fecha", MsgBoxStyle.Critical)

                                SetFocus2(dpFecha)
                                ' Exit Function returns the Boolean default, False.
                                Exit Function
                            End If
                        End If
                        ' The upper end of the gap becomes the new lower bound, so later gaps are
                        ' measured from it.
                        N1 = N2
                        F1 = F2
                    End If
                Else
                    N1 = CStr(ExtraeCampo(dRowFacturas(0), "", "dd/MM/yy"))
                    F1 = CDate(ExtraeCampo(dRowFacturas(1), "", "dd/MM/yy"))
                    ' N0/F0 keep the first (lowest) code of the prefix for the below-range check
                    ' further down.
                    N0 = N1
                    F0 = F1
                End If
            Next

            'Si el numero de factura del cual se quiere cambiar la fecha se deja como el "Maximo" (en TPV2004 o en TPV2005020702) TPV comprueba que la nueva fecha no sea anterior a la factura no "Maxima" posterior 
            'y la fecha de la factura "Maxima" del otro TPV puesto que es mas probable que la fecha sea la correcta.
            Dim N3 As String
            ' N3/F3 describe the local table and N4/F4 the DataBaseTPV2 table; the higher of the
            ' two is kept in N3/F3.
            Dim N4 As String
            Dim F3 As Date
            Dim F4 As Date

            'Mete el numero de factura "Maximo" en una misma serie.
            ConsultaSQL("SELECT Max(Facturas.Codigo),Max(Facturas.Fecha) FROM Facturas WHERE LEFT(Codigo,5)='" & SQLTexto(Mid(Num, 1, 5)) & "' ", dsFacturas)

            ' Max(Codigo) and Max(Fecha) are separate aggregates, so F3 is the latest date of the
            ' prefix, not necessarily the date of N3.
            For Each dRowFacturas As DataRow In dsFacturas.Tables(0).Rows
                N3 = CStr(ExtraeCampo(dRowFacturas(0), "", "dd/MM/yy"))
                ' The date is assigned only when non-empty, so F3 keeps Date's default value when
                ' the query found nothing.
                If ExtraeCampo(dRowFacturas(1), "", "dd/MM/yy") <> "" Then F3 = CDate(ExtraeCampo(dRowFacturas(1), "", "dd/MM/yy"))
            Next

            'Mete el numero de factura del otro TPV
            ConsultaSQL("SELECT max(" & DataBaseTPV2 & "..Facturas.Codigo),max(" & DataBaseTPV2 & "..Facturas.Fecha) " & _
                        "FROM " & DataBaseTPV2 & "..Facturas WHERE LEFT(" & DataBaseTPV2 & "..Facturas.Codigo,5)='" & SQLTexto(Mid(Num, 1, 5)) & "'", dsFacturas)

            For Each dRowFacturas As DataRow In dsFacturas.Tables(0).Rows
                N4 = CStr(ExtraeCampo(dRowFacturas(0), "", "dd/MM/yy"))
                If ExtraeCampo(dRowFacturas(1), "", "dd/MM/yy") <> "" Then F4 = CDate(ExtraeCampo(dRowFacturas(1), "", "dd/MM/yy"))
            Next

            ' If neither database has an invoice with this prefix, there is no date to compare
            ' with, so the function returns True.
            If N3 = "" Then
                'Cuando no existen facturas tras el numero que se quiere dejar, puede ser porque se dejo como ultimo numero de factura desde el maestro, y no existe en el otro TPV
                If N4 <> "" Then
                    N3 = N4
                    F3 = F4
                Else
                    Resultado = True
                    Return Resultado
                End If
            Else
                If N4 <> "" Then
                    ' Compares the numeric part of the two codes, so the later code and its date
                    ' win.
                    If CLng(Mid(N3, 2, 9)) < CLng(Mid(N4, 2, 9)) Then
                        N3 = N4
                        F3 = F4
                    End If
                End If
            End If

            ' A number beyond every existing code needs a date no earlier than F3. For example, if
            ' F3 is 10/03/24, then 09/03/24 is rejected and 10/03/24 passes.
            If CLng(Mid(N3, 2, 9)) < CLng(Mid(Num, 2, 9)) Then
                If F3.Date <= dpFecha.Value.Date Then
                    Resultado = True
                Else
                    Resultado = False
                    MsgBox("Fecha incorrecta: la fecha para este Nº de factura debe ser mayor o igual a " & Format(F3, "dd/MM/yy") & vbCrLf & _
                           "No se ha podido cambiar el Nº de Factura ni la fecha", MsgBoxStyle.Critical)
                End If


            Else
                ' N0 holds the first code of the prefix. If it is above Num, Num's date may not be
                ' later than F0.
                If N0 <> "" Then
                    If CLng(Mid(N0, 2, 9)) > CLng(Mid(Num, 2, 9)) Then
                        If F0.Date >= dpFecha.Value.Date Then
                            Resultado = True
                        Else
                            Resultado = False
                            MsgBox("Fecha incorrecta: la fecha para este Nº de factura debe ser menor o igual a " & Format(F0, "dd/MM/yy") & vbCrLf & _
                                   "No se ha podido cambiar el Nº de Factura ni la fecha", MsgBoxStyle.Critical)
                        End If

                    End If
                Else
                    Resultado = True
                End If
            End If
        End If

        ' Any path that assigned nothing, such as Num lying at or above N0 but not inside a gap or
        ' above the highest code, returns False without a message.
        Return Resultado
    End Function

    'Cuando se deja el Mismo Nº de factura, no se tiene en cuenta la restriccion con el numero de factura 
    Private Function CompruebaFactura2(ByVal Num As String) As Boolean
        ' Same combined, ordered query as CompruebaFactura, but here Num already exists, so only
        ' its immediate neighbours in that list bound the date.
        Dim dsFacturas As New DataSet
        Dim Resultado As Boolean

        Dim N1 As String
        Dim N2 As String
        Dim F1 As Date
        Dim F2 As Date
        ' Stays empty until Num is met in the ordered rows, which separates "before Num" from
        ' "after Num".
        Dim lastN As String = ""

        N1 = ""
        N2 = ""

        'Mete los 2 números de factura, uno posterior y otro anterior, que se encuentran justo después y antes de un hueco en la numeración de la facturación.
        ConsultaSQL("SELECT Facturas.Codigo,Facturas.Fecha FROM Facturas WHERE LEFT(Codigo,5)='" & SQLTexto(Mid(Num, 1, 5)) & "'" & _
                    " UNION SELECT " & DataBaseTPV2 & "..Facturas.Codigo," & DataBaseTPV2 & "..Facturas.Fecha " & _
                    "FROM " & DataBaseTPV2 & "..Facturas WHERE LEFT(" & DataBaseTPV2 & "..Facturas.Codigo,5)='" & SQLTexto(Mid(Num, 1, 5)) & "' " & _
                    "Order By Facturas.Codigo", dsFacturas)
        ' For example, with codes 001 (1 Mar), 002 (5 Mar) and 003 (9 Mar) and Num = 002, N1 ends
        ' as 001 and N2 becomes 003, so the date must fall between 1 and 9 March.
        For Each dRowFacturas As DataRow In dsFacturas.Tables(0).Rows
            If Num = ExtraeCampo(dRowFacturas(0), "", "dd/MM/yy") Then
                lastN = CStr(ExtraeCampo(dRowFacturas(0), "", "dd/MM/yy"))
            Else
                If lastN = "" Then

                    ' Every row before Num overwrites N1/F1, so only the nearest lower code
                    ' remains.
                    N1 = CStr(ExtraeCampo(dRowFacturas(0), "", "dd/MM/yy"))
                    F1 = CDate(ExtraeCampo(dRowFacturas(1), "", "dd/MM/yy"))
                Else

                    N2 = CStr(ExtraeCampo(dRowFacturas(0), "", "dd/MM/yy"))
                    F2 = CDate(ExtraeCampo(dRowFacturas(1), "", "dd/MM/yy"))

                    ' Only the first row after Num matters.
                    Exit For
                End If
            End If
        Next

        ' With no following invoice only a lower bound applies, with no previous one only an upper
        ' bound, and with neither any date is accepted. If Num is absent from both tables, every
        ' row lands in N1 and only the last one bounds the date.
        If N2 = "" Then
            If N1 = "" Then
                Return True
            Else
                If dpFecha.Value.Date >= F1.Date Then
                    Return True
                Else
                    Resultado = False
                    MsgBox("Fecha incorrecta: la fecha para este Nº de factura debe ser mayor o igual a " & Format(F1, "dd/MM/yy") & vbCrLf & _
                           "No se ha podido cambiar el Nº de Factura ni la fecha", MsgBoxStyle.Critical)
                End If
            End If
        Else
            If N1 = "" Then
                If dpFecha.Value.Date <= F2.Date Then
                    Return True
                Else
                    Resultado = False
                    MsgBox("Fecha incorrecta: la fecha para este Nº de factura debe ser menor o igual a " & Format(F2, "dd/MM/yy") & vbCrLf & _
                           "No se ha podido cambiar el Nº de Factura ni la fecha", MsgBoxStyle.Critical)
                End If
            Else
                If dpFecha.Value.Date >= F1.Date And dpFecha.Value.Date <= F2.Date Then
                    Return True
                Else
                    Resultado = False
                    MsgBox("Fecha incorrecta: la fecha para este Nº de factura debe estar entre el " & Format(F1, "dd/MM/yy") & " y " & _
                           "el " & Format(F2, "dd/MM/yy") & vbCrLf & _
                           "ya que este número de factura se encuentra entre otros dos con las fechas mencionadas." & vbCrLf & _
                           "No se ha podido cambiar el Nº de Factura ni la fecha", MsgBoxStyle.Critical)

                End If
            End If

        End If

        ' Reached only after a date message, with Resultado still False.
        Return Resultado
    End Function


    Private Sub dlgNumFactura_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Fills lstHuecos with every missing number between consecutive existing codes of the prefix
    ''' formed by series, selected year and terminal, across both databases. Numbers before the
    ''' first code or after the last one are not listed.
    ''' </summary>
    Private Sub BuscarHuecosFacturacion()
        Dim N1 As String
        Dim N2 As String
        Dim F1 As String

        Dim dsFacturas As New DataSet
        lstHuecos.Items.Clear()
        ConsultaSQL("SELECT Facturas.Codigo,Facturas.Fecha FROM Facturas WHERE LEFT(Codigo,5)='" & SQLTexto(lblSerie.Text & cmbAño.SelectedItem & lblTerminal.Text) & "' " & _
                    "UNION " & _
                    "SELECT " & DataBaseTPV2 & "..Facturas.Codigo," & DataBaseTPV2 & "..Facturas.Fecha " & _
                    "FROM " & DataBaseTPV2 & "..Facturas WHERE " & _
                    "LEFT(" & DataBaseTPV2 & "..Facturas.Codigo,5)='" & SQLTexto(lblSerie.Text & cmbAño.SelectedItem & lblTerminal.Text) & "' " & _
                    "Order By Facturas.Codigo", dsFacturas)

        ' Same run-tracking walk as in CompruebaFactura: N1 is the last code of the current
        ' consecutive run.
        For Each dRowFacturas As DataRow In dsFacturas.Tables(0).Rows
            If Len(N1) = 10 Then
                If CLng(Mid(N1, 2, 9)) + 1 = CLng(Mid(CStr(ExtraeCampo(dRowFacturas(0), "", "dd/MM/yy")), 2, 9)) Then
                    N1 = CStr(ExtraeCampo(dRowFacturas(0), "", "dd/MM/yy"))
                    F1 = CStr(ExtraeCampo(dRowFacturas(1), "", "dd/MM/yy"))
                Else
                    N2 = CStr(ExtraeCampo(dRowFacturas(0), "", "dd/MM/yy"))
                    Dim F2 As String = CStr(ExtraeCampo(dRowFacturas(1), "", "dd/MM/yy"))
                    ' Adds every number strictly between the two codes. For example, 240100002 and
                    ' 240100005 give 240100003 and 240100004.
                    For L As Long = CLng(Mid(N1, 2, 9)) + 1 To CLng(Mid(N2, 2, 9)) - 1
                        ' The 9-digit zero padding restores the year, terminal and sequence
                        ' digits, so each entry is again a 10-character code with the series in
                        ' front.
                        lstHuecos.Items.Add(Mid(N1, 1, 1) & Format(L, "000000000"))
                    Next
                    N1 = CStr(ExtraeCampo(dRowFacturas(0), "", "dd/MM/yy"))
                    F1 = CStr(ExtraeCampo(dRowFacturas(1), "", "dd/MM/yy"))
                End If
            Else
                N1 = CStr(ExtraeCampo(dRowFacturas(0), "", "dd/MM/yy"))
                F1 = CStr(ExtraeCampo(dRowFacturas(1), "", "dd/MM/yy"))
            End If
        Next
        ' The list was just rebuilt with nothing selected, so the button is disabled until the
        ' next SelectedIndexChanged.
        btnUsar.Enabled = False

    End Sub

    Private Sub lstHuecos_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstHuecos.SelectedIndexChanged
        ' Using a gap requires exactly one selected entry.
        If lstHuecos.SelectedItems.Count <= 0 Then
            btnUsar.Enabled = False
        ElseIf lstHuecos.SelectedItems.Count = 1 Then
            btnUsar.Enabled = True
        Else
            btnUsar.Enabled = False
        End If
    End Sub

    Private Sub btnUsar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUsar.Click
        If lstHuecos.SelectedItems.Count = 1 Then
            ' Splits the 10-character gap code at the same widths btnAceptar_Click uses to join
            ' it: year at characters 2-3, terminal at 4-5, sequence at 6-10.
            cmbAño.SelectedIndex = cmbAño.FindStringExact(Mid(lstHuecos.SelectedItems(0).Text, 2, 2))
            lblTerminal.Text = Mid(lstHuecos.SelectedItems(0).Text, 4, 2)
            txtNumero.Text = Mid(lstHuecos.SelectedItems(0).Text, 6, 5)

        End If
    End Sub

    Private Sub cmbAño_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAño.SelectedIndexChanged
        ' Every year change rebuilds the gap list for the new prefix.
        BuscarHuecosFacturacion()
    End Sub

    'Duplica las comillas simples de un valor que se inserta en una sentencia SQL
    Private Function SQLTexto(ByVal Valor As String) As String
        ' Every text value built into the queries of this class, whether typed or read from
        ' labels, passes through here so that a quote inside it cannot end the SQL string literal
        ' early. For example, a'b becomes a''b.
        Return Replace(Valor, "'", "''")
    End Function
End Class
