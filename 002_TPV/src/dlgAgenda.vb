' Shows one month of appointments as a grid of day buttons and opens a day's appointments when a
' button is clicked. ActualizaCalendario rebuilds the grid from FechaActual: disabled filler
' buttons for the previous month come first, so the 1st falls under its weekday with Monday as the
' first column, then one button per day. A grouped query on CitasAgenda counts appointments per
' day to label and colour the buttons. Every navigation button and every closed child dialog sets
' or keeps FechaActual and rebuilds the grid.
Option Explicit On

Public Class dlgAgenda
    Dim FechaActual As Date
    Public NCliente As String = ""
    ''' <summary>
    ''' Sent into dlgVerCitas and read back after it closes, so its value carries over between day
    ''' clicks while this dialog stays open.
    ''' </summary>
    Dim CambiarCita As Integer = 0
    Dim FechaAnt As Date = Now
    Private Sub dlgAgenda_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FechaActual = Now.Date
        ActualizaCalendario()
    End Sub

#Region "Busquedas de citas"

    ''' <summary>
    ''' The child dialog is modal, so the grid is rebuilt only after it closes and then shows the
    ''' new appointment counts.
    ''' </summary>
    Private Sub VerCitas(ByVal Fecha As Date)
        Dim Agenda As New dlgVerCitas()
        Agenda.Owner = Me
        Agenda.DiaCitas = Fecha
        Agenda.NCliente = NCliente
        Agenda.CambiarCita = CambiarCita
        Agenda.ShowDialog()
        CambiarCita = Agenda.CambiarCita
        ActualizaCalendario()
    End Sub
#End Region


    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub dlgAgenda_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.Escape Then
            btnSalir.PerformClick()
        End If
    End Sub

    Private Sub btnVerCitasCliente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVerCitasCliente.Click
        Dim Agenda As New dlgVerCitasCliente()
        Agenda.Owner = Me
        Agenda.NCliente = NCliente
        Agenda.ShowDialog()
        ActualizaCalendario()
    End Sub

#Region "Calendario"
    Private Sub ActualizaCalendario()
        Dim FechaInicio As Date
        Dim FechaFinal As Date
        lblAño.Text = Format(FechaActual, "yyyy")
        lblMes.Text = Format(FechaActual, "MMMM").ToUpper
        ' Goes from the last index down because disposing a control takes it out of the
        ' collection. Each button has its own Font, so the font is disposed too.
        For n As Integer = flpCalendario.Controls.Count - 1 To 0 Step -1
            Dim BotonViejo As Control = flpCalendario.Controls(n)
            Dim FuenteVieja As Font = BotonViejo.Font
            BotonViejo.Dispose()
            FuenteVieja.Dispose()
        Next
        flpCalendario.Controls.Clear()

        Dim PrimerDiaMesAct As Date = CDate("01/" & Format(FechaActual, "MM/yyyy"))
        Dim DiaSemana As Integer = PrimerDiaMesAct.DayOfWeek

        ' DayOfWeek gives Sunday as 0, so it becomes 7 to make Monday 1 through Sunday 7.
        If DiaSemana = 0 Then DiaSemana = 7


        'Creamos los botones de los dias de los meses anteriores
        Dim i As Integer
        ' DiaSemana - 1 filler buttons come first. Example: the 1st is a Wednesday (3), so i = 0
        ' and 1 give offsets -2 and -1, which are the Monday and Tuesday of the week before.
        For i = 0 To DiaSemana - 2
            Dim boton1 As New Button
            boton1.Name = "BTNIni" & i
            boton1.FlatStyle = FlatStyle.Popup
            ' Cells are one seventh of the panel width and one sixth of its height, minus 1, so
            ' seven fit in a row and six rows hold a month that spans six weeks.
            boton1.Height = (flpCalendario.Height / 6) - 1
            boton1.Width = (flpCalendario.Width / 7) - 1
            boton1.Margin = New Padding(0)

            Dim Dato As New DatDia
            Dato.Fecha = CDate("01/" & Format(FechaActual, "MM/yyyy")).AddDays(-1 * (DiaSemana - 1) + i)
            ' The Tag holds the cell's date. The painting loop and BotonDia_Click read it back as
            ' Tag.Fecha.
            boton1.Tag = Dato
            boton1.BackColor = Color.LightYellow
            boton1.TextAlign = ContentAlignment.MiddleCenter
            Dim Fuente1a = New Font("Arial", 10, FontStyle.Bold)
            boton1.Font = Fuente1a
            boton1.Text = CDate("01/" & Format(FechaActual, "MM/yyyy")).AddDays(-1 * (DiaSemana - 1) + i).Day
            ' Disabled filler buttons get no clicks, and the painting loop skips them.
            boton1.Enabled = False
            AddHandler boton1.Click, AddressOf BotonDia_Click
            flpCalendario.Controls.Add(boton1)
        Next

        'Creamos los botones del mes actual
        For i = 1 To DateTime.DaysInMonth(FechaActual.Year, FechaActual.Month)
            Dim boton As New Button
            boton.Name = "BTN" & i
            boton.FlatStyle = FlatStyle.Popup
            boton.Height = (flpCalendario.Height / 6) - 1
            boton.Width = (flpCalendario.Width / 7) - 1
            boton.Margin = New Padding(0)

            Dim Dato As New DatDia
            Dato.Fecha = CDate("01/" & Format(FechaActual, "MM/yyyy")).AddDays(i - 1)
            boton.Tag = Dato
            boton.ForeColor = Color.Black
            boton.BackColor = Color.LightYellow
            boton.TextAlign = ContentAlignment.MiddleCenter
            Dim Fuente = New Font("Arial", 10, FontStyle.Bold)
            boton.Font = Fuente
            boton.Text = i
            AddHandler boton.Click, AddressOf BotonDia_Click
            flpCalendario.Controls.Add(boton)
        Next

        Dim DatosCitas As New DataSet
        FechaFinal = FechaActual
        ' FechaInicio is the 1st of the month and FechaFinal the 1st of the next month. BETWEEN
        ' includes both ends, but no enabled button matches a count for the next month's 1st.
        FechaInicio = FechaFinal.AddDays(-1 * (FechaFinal.Day - 1))
        FechaFinal = FechaInicio.AddMonths(1)
        ConsultaSQL("SELECT DAY(Fecha) as Dia, MONTH(Fecha)  as Mes, YEAR(Fecha) as Año, COUNT(*) as NCitas FROM CitasAgenda " & _
                          "WHERE Fecha BETWEEN '" & Format(FechaInicio, "dd/MM/yy") & "' AND '" & Format(FechaFinal, "dd/MM/yy") & "' " & _
                          "GROUP BY DAY(Fecha), MONTH(Fecha), YEAR(Fecha)", DatosCitas)

        ' Day, month and year make a composite key so Rows.Find can look up one day. The key is
        ' set only when rows exist, and Find is called only then as well.
        Dim Claves(3) As DataColumn
        Dim Clave As Control
        If DatosCitas.Tables(0).Rows.Count > 0 Then
            Claves(0) = DatosCitas.Tables(0).Columns(0)
            Claves(1) = DatosCitas.Tables(0).Columns(1)
            Claves(2) = DatosCitas.Tables(0).Columns(2)
            DatosCitas.Tables(0).PrimaryKey = Claves
        End If

        'Pintamos los botones del mes
        For Each Clave In flpCalendario.Controls
            Dim CBtn As Button = Clave
            If CBtn.Enabled Then
                Dim DRCitas As DataRow = Nothing
                Dim Valores(2) As Object
                Valores(0) = CDate(CBtn.Tag.Fecha).Day
                Valores(1) = CDate(CBtn.Tag.Fecha).Month
                Valores(2) = CDate(CBtn.Tag.Fecha).Year
                If DatosCitas.Tables(0).Rows.Count > 0 Then DRCitas = DatosCitas.Tables(0).Rows.Find(Valores)
                Dim BtnTag As DatDia
                If Not DRCitas Is Nothing Then
                    ' Rebuilds the date from the query columns. ExtraeCampo supplies the defaults
                    ' 1, 1 and the current year, and BtnTag replaces the button's Tag further
                    ' down.
                    BtnTag.Fecha = CDate(Format(ExtraeCampo(DRCitas("Dia"), 1, "dd/MM/yy"), "00") & "/" & Format(ExtraeCampo(DRCitas("Mes"), 1, "dd/MM/yy"), "00") & "/" & ExtraeCampo(DRCitas("Año"), Now.Year, "dd/MM/yy"))
                    ' The label shows the day, a blank line, then the count, with "Cita" when it
                    ' is 1 and "Citas" otherwise, e.g. "3 Citas".
                    CBtn.Text = BtnTag.Fecha.Day & vbCrLf & vbCrLf & ExtraeCampo(DRCitas("NCitas"), 0, "dd/MM/yy") & IIf(ExtraeCampo(DRCitas("NCitas"), 0, "dd/MM/yy") = 1, " Cita", " Citas")
                    ' Today is always painted blue, even when it has appointments, which would
                    ' otherwise make it green.
                    If CDate(CBtn.Tag.Fecha).Date = Now.Date Then
                        CBtn.BackColor = Color.DodgerBlue
                    Else
                        CBtn.BackColor = Color.LightGreen
                    End If
                    CBtn.Tag = BtnTag
                Else
                    If CDate(CBtn.Tag.Fecha).Date = Now.Date Then
                        CBtn.BackColor = Color.DodgerBlue
                    End If
                End If
            End If
        Next

    End Sub
    ''' <summary>
    ''' Opens the appointments for the date stored in the button's Tag.
    ''' </summary>
    Private Sub BotonDia_Click(ByVal Sender As Object, ByVal e As System.EventArgs)
        Dim BTN As Button = Sender
        VerCitas(CDate(BTN.Tag.Fecha))
        ActualizaCalendario()
    End Sub
#End Region

    Private Sub btnAñoSiguiente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAñoSiguiente.Click
        FechaActual = FechaActual.AddYears(1)
        ActualizaCalendario()
    End Sub

    Private Sub btnAñoAnterior_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAñoAnterior.Click
        FechaActual = FechaActual.AddYears(-1)
        ActualizaCalendario()
    End Sub

    Private Sub btnAnterior_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnterior.Click
        ' AddMonths keeps the day where it can and moves it back to the month's last day
        ' otherwise, e.g. 31 March minus one month gives the end of February. Only the month and
        ' year are used afterwards.
        FechaActual = FechaActual.AddMonths(-1)
        ActualizaCalendario()
    End Sub

    Private Sub btnSiguiente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSiguiente.Click
        FechaActual = FechaActual.AddMonths(1)
        ActualizaCalendario()
    End Sub

    Private Sub flpCalendario_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles flpCalendario.Paint

    End Sub

    ''' <summary>
    ''' Holds the date of one calendar cell and is stored in each button's Tag.
    ''' </summary>
    Structure DatDia
        Dim Fecha As Date
    End Structure
End Class
