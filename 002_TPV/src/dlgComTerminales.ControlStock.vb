' Runs a stock reconciliation between this terminal and the other terminals listed in
' cmbTerminales, writing progress to txtLog. ControlStock drives a fixed sequence:
' VerificaTerminales records the reachable terminals in TermActivos, LecturaStock fills Matriz,
' CalcularStock merges everyone's movements, and ActualizarStock writes the result locally and to
' each active terminal. In Matriz the row index identifies a stock record, column CodigoTerminal
' holds this terminal's data, and other columns hold terminal data keyed by code. Each step reads
' the shared arrays left by the one before, so none of them can run alone. Any failure ends the
' sequence.
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Partial Public Class dlgComTerminales
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

#Region " Codigo para el control de stock "
    ''' <summary>
    ''' Entry point. Stock is only recalculated when every terminal answered, or when some answered
    ''' and the user agrees to go on; if none answered nothing is read or written.
    ''' </summary>
    Private Sub ControlStock()
        Dim Actualizar As Boolean

        Actualizar = False
        txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Inicio del Control de Stock: Verificando terminales activos" & vbCrLf

        Dim Verificado1 As Integer
        Dim Verificado2 As Boolean
        Verificado1 = VerificaTerminales()

        ' Index 0 of the combo is never probed, so "all active" means Items.Count - 1 terminals;
        ' for example, 4 items need 3 answers.
        If Verificado1 = cmbTerminales.Items.Count - 1 Then
            Actualizar = True
            txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Inicio del Control de Stock: Verificación terminada, todos los terminales están activos " & vbCrLf
        ElseIf Verificado1 >= 1 And Verificado1 < cmbTerminales.Items.Count - 1 Then
            If MsgBox("Hay conectados " & Verificado1 & " terminales de " & cmbTerminales.Items.Count - 1 & "." & vbCrLf & _
                    "El Control de stock será mas eficiente si todos los terminales están activos" & _
                    "¿Desea continuar con el control de stock con los terminales disponibles?", MsgBoxStyle.YesNo) = vbYes Then
                Actualizar = True
                txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Inicio del Control de Stock: Verificación terminada, Existen " & Verificado1 & " de " & cmbTerminales.Items.Count - 1 & " activos" & vbCrLf
            Else
                txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Fin del Control de stock: Control de stock interrumpido por el usuario" & vbCrLf
            End If
        Else
            txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Fin del Control de stock: No se ha podido conectar a ningún terminal; Revise las conexiones " & vbCrLf
        End If

        ' Each later step relies on the arrays the previous one filled, so the first failure stops
        ' the sequence and logs which step failed.
        If Actualizar Then
            Verificado2 = LecturaStock()
            If Verificado2 = False Then
                txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Fin del Control de stock: Hubo un problema leyendo el stock en los terminales" & vbCrLf
                Exit Sub
            End If
            If Not CalcularStock() Then
                txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Fin del Control de stock: Hubo un problema recalculando el stock" & vbCrLf
                Exit Sub
            End If
            If Not ActualizarStock() Then
                txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Fin del Control de stock: ha ocurrido un error actualizando terminales" & vbCrLf
                Exit Sub
            End If
            txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Fin del Control de stock: La Actualización ha finalizado satisfactoriamente" & vbCrLf

        End If

    End Sub
    ''' <summary>
    ''' Returns how many terminals answered. ReDim clears TermActivos first, so a terminal that does
    ''' not answer keeps Nothing in row 1; later code detects active terminals by comparing that row
    ''' with the combo text.
    ''' </summary>
    Private Function VerificaTerminales() As Integer
        Dim contador As Integer = 0

        'creo una matriz con los terminales que
        'se puede conectar
        ReDim TermActivos(2, Math.Max(cmbTerminales.Items.Count - 1, 0))
        TermActivos(0, 0) = ""
        TermActivos(1, 0) = ""

        ' Row 0 holds the last two characters of the combo text, later used as the Matriz column
        ' for that terminal; row 1 holds the full text used as the "active" marker.
        For i As Integer = 1 To cmbTerminales.Items.Count - 1
            'si se consigue conectar escribo en la matriz TermActivos
            If TerminalConectado(i) Then
                TermActivos(0, i) = VB.Right(cmbTerminales.Items(i), 2)
                TermActivos(1, i) = cmbTerminales.Items(i)
                contador += 1
            End If
        Next

        Return contador
    End Function
    ''' <summary>
    ''' Loads this terminal's Stock table into column CodigoTerminal of Matriz, then calls
    ''' LeerStockTerminal for each active terminal. Returns False when the table is empty, in which
    ''' case no terminal is read, or when any terminal read fails.
    ''' </summary>
    Private Function LecturaStock() As Boolean
        Dim DaStock As DataSet
        Dim SQLst As String
        Dim Contador As Integer

        Contador = 0
        ' Rows with a blank warehouse or an article code that starts with a space are left out.
        ' The ORDER BY fixes the row order, and CalcularStock pairs the columns of Matriz by this
        ' row index g.
        SQLst = ("SELECT * FROM Stock " _
            & "WHERE RTrim(CodAlmacen) <> '' AND Left(CodArticulo,1)<>' ' " _
            & "ORDER BY CodArticulo,CodAlmacen,GrupoTallas,Talla,CodEnvase")
        ConsultaSQL(SQLst, DaStock)

        If DaStock.Tables(0).Rows.Count > 0 Then
            ' ReDim discards the previous contents. The 100 columns match the range of a two-digit
            ' terminal code.
            ReDim Matriz(DaStock.Tables(0).Rows.Count - 1, 99)

            For Each Registro As DataRow In DaStock.Tables(0).Rows
                Dim RegistroStock As Stoc

                RegistroStock.CodArticulo = ExtraeCampo(Registro("CodArticulo"), "", "dd/MM/yy")
                RegistroStock.CodAlmacen = ExtraeCampo(Registro("CodAlmacen"), "", "dd/MM/yy")
                RegistroStock.GrupoTallas = ExtraeCampo(Registro("GrupoTallas"), "", "dd/MM/yy")
                RegistroStock.Talla = ExtraeCampo(Registro("Talla"), "", "dd/MM/yy")
                RegistroStock.CodEnvase = ExtraeCampo(Registro("CodEnvase"), "", "dd/MM/yy")
                'recupera el stock del publicStock
                RegistroStock.Cantidad = ExtraeCampo(Registro("Cantidad"), 0, "dd/MM/yy")
                'recupera el stock anterior del publicStock
                RegistroStock.CantidadAnt = ExtraeCampo(Registro("CantidadAnt"), 0, "dd/MM/yy")
                'recupera el stock mínimo del publicStock
                RegistroStock.Minimo = ExtraeCampo(Registro("CantidadMin"), 0, "dd/MM/yy")

                Matriz(Contador, CodigoTerminal) = RegistroStock

                Contador += 1
            Next

            LecturaStock = True

            ' A failed read only sets the result to False; the loop still reads the remaining
            ' terminals.
            For Contador = 1 To cmbTerminales.Items.Count - 1
                If TermActivos(1, Contador) = cmbTerminales.Items(Contador) Then
                    If Not LeerStockTerminal(Contador) Then LecturaStock = False
                End If
            Next
        Else
            LecturaStock = False
        End If
    End Function
    ''' <summary>
    ''' New stock is the common previous quantity minus the sum of each source's movement
    ''' (CantidadAnt - Cantidad). Example: this terminal has CantidadAnt 10 and Cantidad 7, so 3; an
    ''' accepted terminal has 10 and 8, so 2 more; Calculo is 5, and Cantidad and CantidadAnt both
    ''' become 5.
    ''' </summary>
    Private Function CalcularStock() As Boolean
        Dim ErrorGrave As Boolean
        Dim Calculo As Double
        Dim Resultado As MsgBoxResult

        Try
            ErrorGrave = False
            Resultado = MsgBoxResult.No

            'Selecciona los terminales que llevan diferente versión del stock
            Dim hayDupl(TermActivos.GetLength(1) - 1) As TerComp

            ' One entry per TermActivos column, so index i of an active terminal is always in
            ' range. It defaults to "counted" until the user answers otherwise.
            For j As Integer = 0 To hayDupl.GetLength(0) - 1
                hayDupl(j).Comparado = False
                hayDupl(j).Resultado = MsgBoxResult.Yes
            Next

            ' First pass: the user is asked at most once per terminal, on the first row where its
            ' previous quantity differs from this terminal's. The answer is stored in hayDupl and
            ' applies to all rows.
            For g As Integer = 0 To Matriz.GetLength(0) - 1
                Calculo = 0
                Calculo = Matriz(g, CodigoTerminal).CantidadAnt - Matriz(g, CodigoTerminal).Cantidad
                For i As Integer = 1 To cmbTerminales.Items.Count - 1
                    'solo los terminales activos
                    If TermActivos(1, i) = cmbTerminales.Items(i) Then
                        'Compara con todos los terminales menos con el Maestro
                        If Matriz(g, CodigoTerminal).CantidadAnt <> Matriz(g, TermActivos(0, i)).CantidadAnt And Not hayDupl(i).Comparado Then

                            'se pregunta por el resto
                            Resultado = MsgBox("El terminal '" & TermActivos(1, i) & "' no fué actualizado la última vez " & vbCrLf & _
                                    "o nunca ha sido actualizado. También podría deberse a una regularización de stock reciente " & vbCrLf & _
                                    "y que esta sea la primera vez que se actualiza desde entonces" & vbCrLf & _
                                     "¿Desea tener en cuenta los cambios en el stock de este terminal?" & vbCrLf & _
                                     "Pulse 'Si' para calcular el stock de este terminal, pulse 'No' para sobreescribir el stock de este terminal con el calculado por el resto de terminales)", MsgBoxStyle.YesNo)
                            hayDupl(i).Resultado = Resultado
                            hayDupl(i).Comparado = True

                        End If
                    End If
                Next
            Next

            ' Second pass does the calculation. Terminals whose previous quantities all matched
            ' add their movement directly. Terminals already asked add it only if the user
            ' answered Yes.
            For g As Integer = 0 To Matriz.GetLength(0) - 1
                Calculo = 0
                Calculo = Matriz(g, CodigoTerminal).CantidadAnt - Matriz(g, CodigoTerminal).Cantidad
                For i As Integer = 1 To cmbTerminales.Items.Count - 1
                    'solo los terminales activos
                    If TermActivos(1, i) = cmbTerminales.Items(i) Then
                        'Compara con todos los terminales menos con el Maestro
                        If Matriz(g, CodigoTerminal).CantidadAnt = Matriz(g, TermActivos(0, i)).CantidadAnt And Not hayDupl(i).Comparado Then
                            Calculo = Calculo + Matriz(g, TermActivos(0, i)).CantidadAnt - Matriz(g, TermActivos(0, i)).Cantidad
                        ElseIf Not hayDupl(i).Comparado Then
                            'se pregunta por el resto
                            Resultado = MsgBox("El terminal '" & TermActivos(1, i) & "' no fué actualizado la última vez " & vbCrLf & _
                                    "o nunca ha sido actualizado. También podría deberse a una regularización de stock reciente " & vbCrLf & _
                                    "y que esta sea la primera vez que se actualiza desde entonces" & vbCrLf & _
                                     "¿Desea tener en cuenta los cambios en el stock de este terminal?" & vbCrLf & _
                                     "Pulse 'Si' para calcular el stock de este terminal, pulse 'No' para sobreescribir el stock de este terminal con el calculado por el resto de terminales)", MsgBoxStyle.YesNo)
                            hayDupl(i).Resultado = Resultado
                            hayDupl(i).Comparado = True
                            If Resultado = vbYes Then
                                Calculo = Calculo + Matriz(g, TermActivos(0, i)).CantidadAnt - Matriz(g, TermActivos(0, i)).Cantidad
                            End If
                        ElseIf hayDupl(i).Resultado = vbYes Then
                            Calculo = Calculo + Matriz(g, TermActivos(0, i)).CantidadAnt - Matriz(g, TermActivos(0, i)).Cantidad
                        End If
                    End If
                Next
                ' CantidadAnt is set to the new quantity so that the next run measures movements
                ' from this common baseline.
                Matriz(g, CodigoTerminal).Cantidad = Matriz(g, CodigoTerminal).CantidadAnt - Calculo
                Matriz(g, CodigoTerminal).CantidadAnt = Matriz(g, CodigoTerminal).Cantidad
            Next

            CalcularStock = True
        Catch ex As Exception
            txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Error: Fallo durante el cálculo del nuevo Stock" & vbCrLf
            CalcularStock = False
        End Try
    End Function
    ''' <summary>
    ''' Replaces this terminal's Stock table with column CodigoTerminal of Matriz, then calls
    ''' ActualizarStockTerminal for each active terminal. Matriz is reset only when every terminal
    ''' was updated.
    ''' </summary>
    Private Function ActualizarStock() As Boolean
        Dim Sentencia As SqlCommand
        Dim Que As String
        Dim Comprobar As Boolean
        Dim i As Long
        Dim StockOk As Boolean = False
        Dim ATran As SqlTransaction

        ' With no rows the function exits before assigning a result, so it returns False.
        If Matriz.GetLength(0) <= 0 Then
            txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Finalizada actualización de Stock en terminal " & CodigoTerminal & vbCrLf
            Exit Function
        End If

        'Actualiza el Stock en este terminal
        Sentencia = Conexion.CreateCommand
        i = 0

        Try
            lblProgreso.Text = "Actualizando Stock del Terminal '" & CodigoTerminal & "'"
            Application.DoEvents()
            Progreso.Value = 0
            Application.DoEvents()

            Conexion.Open()
            ' The DELETE and all INSERTs share one transaction, so a failed insert rolls the table
            ' back to its previous contents instead of leaving it half empty.
            ATran = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion")
            With Sentencia
                .Connection = Conexion
                .Transaction = ATran

                'borra el contenido actual
                Que = ("DELETE FROM Stock")

                .CommandText = Que
                .ExecuteNonQuery()

                For i = 0 To Matriz.GetLength(0) - 1
                    ' Percentage of rows done, capped at 100. With 5 rows, i = 2 gives 2 / 4 * 100
                    ' = 50. Math.Max avoids division by zero when there is a single row.
                    Progreso.Value = IIf(Math.Round(i / Math.Max(Matriz.GetLength(0) - 1, 1) * 100, 0) > 100, 100, Math.Round(i / Math.Max(Matriz.GetLength(0) - 1, 1) * 100, 0))
                    lblProgreso.Text = "Actualizando stock del Terminal '" & CodigoTerminal & "': Registro " & i & " de " & Matriz.GetLength(0)
                    Application.DoEvents()

                    ' The same command object is reused for every row, so parameters from the
                    ' previous insert must be removed first.
                    .Parameters.Clear()
                    Que = ("INSERT INTO Stock(CodAlmacen,CodArticulo,Cantidad,CantidadAnt,CantidadMin,GrupoTallas,Talla,CodEnvase) " _
                        & "VALUES(@CodAlmacen,@CodArticulo,@Cantidad,@CantidadAnt,@CantidadMin,@GrupoTallas,@Talla,@CodEnvase)")
                    ' Nothing values in the text fields are sent as empty strings.
                    .Parameters.AddWithValue("@CodAlmacen", If(Matriz(i, CodigoTerminal).CodAlmacen, ""))
                    .Parameters.AddWithValue("@CodArticulo", If(Matriz(i, CodigoTerminal).CodArticulo, ""))
                    .Parameters.AddWithValue("@Cantidad", Matriz(i, CodigoTerminal).Cantidad)
                    .Parameters.AddWithValue("@CantidadAnt", Matriz(i, CodigoTerminal).CantidadAnt)
                    .Parameters.AddWithValue("@CantidadMin", Matriz(i, CodigoTerminal).Minimo)
                    .Parameters.AddWithValue("@GrupoTallas", If(Matriz(i, CodigoTerminal).GrupoTallas, ""))
                    .Parameters.AddWithValue("@Talla", If(Matriz(i, CodigoTerminal).Talla, ""))
                    .Parameters.AddWithValue("@CodEnvase", If(Matriz(i, CodigoTerminal).CodEnvase, ""))

                    .CommandText = Que
                    .ExecuteNonQuery()
                Next

                ATran.Commit()

                ActualizarStock = True

            End With
        Catch ex As Exception
            ' Rollback can itself throw, for example when Open failed and ATran was never created.
            ' That error is ignored so that the original failure is still logged.
            Try
                ATran.Rollback("Transaccion")
            Catch ex1 As Exception
            End Try
            txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Error actualizando Stock en terminal " & CodigoTerminal & vbCrLf
            ActualizarStock = False
            Exit Function
        Finally
            ' Runs on every path, including the Exit Function in the Catch, so the connection
            ' never stays open.
            Conexion.Close()
        End Try
        Progreso.Value = 0
        lblProgreso.Text = "Actualización de Stock Finalizada"

        ' By this point the local table is already committed. A failure here only makes the result
        ' False; the local changes stay and the loop continues with the remaining terminals.
        Comprobar = True
        'Actualiza el stock en el resto de terminales
        For i = 1 To cmbTerminales.Items.Count - 1
            If TermActivos(1, i) = cmbTerminales.Items(i) Then
                If Not ActualizarStockTerminal(i) Then Comprobar = False
            End If
        Next
        If Comprobar Then
            txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Finalizada actualización de Stock en terminal " & CodigoTerminal & vbCrLf
            ' Leaves a single empty row per column so that the next run starts without the
            ' quantities from this run.
            ReDim Matriz(0, 99)
        Else
            ActualizarStock = False
        End If

    End Function
#End Region

End Class
