' Sets up the point-of-sale screen and handles its keyboard and keypad input. On load it picks the
' default waiter, fills the family or brand button panel, takes the next ticket number and
' restores the default table. It then opens the waiter or table selector when no default exists.
' The handlers share form-level state: CodVendedor/NomVendedor, DatosFamMarc,
' MinFamMarc/MaxFamMarc, ListaPrecios and CantidadInd. SacarTicket builds the next ticket number
' from the highest counter stored in three ticket tables.
Option Strict Off
Option Explicit On

#Region "Imports"

Imports System.Data.SqlClient

#End Region

Partial Public Class frmTPV_PUBS2
	Inherits System.Windows.Forms.Form

#Region "Declaraciones"

#End Region

	Private Sub frmTPV_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

		Dim RegistrosLocal As DataRow
		Dim DatosGlobal As New DataSet
		Dim imagenTemp As Image

		' Starts the timer whose Tick handler keeps lbFechaHora showing the current day and time.
		ActCambios.Enabled = True

		btnVendedor.Text = "   CAMARERO(F1):"
		btnMesa.Text = "    MESA(F3):"
		btnMarcFam.Enabled = False

		lbFechaHora.Text = Format(Now, "dd/MM/yy HH:mm")

		' Both panels start hidden; only the buttons filled from the query below are made visible
		' again.
		OcultarBotonesFamMarc()
		OcultarBotonesArticulos()

		'Compruebo si hay algun camarero por defecto 
		ConsultaSQL("SELECT Codigo,Nombre FROM Usuarios WHERE Defecto='1'", DatosGlobal)

		'SI EXISTE USUARIO POR DEFECTO
		If DatosGlobal.Tables(0).Rows.Count > 0 Then
			'CARGO AL VENDEDOR
			For Each RegistrosLocal In DatosGlobal.Tables(0).Rows
				' If several users have Defecto='1', each row overwrites the previous one, so the
				' last row returned wins.
				CodVendedor = ExtraeCampo(RegistrosLocal.Item(0))
				NomVendedor = ExtraeCampo(RegistrosLocal.Item(1))
			Next

			btnVendedor.Text = "   CAMARERO(F1): " & Rellena(CodVendedor, 2) & " - " & NomVendedor

			' Keeps only the first 23 characters of the sale button caption, discarding anything
			' appended after that fixed prefix.
			btnVenta.Text = Mid(btnVenta.Text, 1, 23)
			lbNTicket.Text = "VENTA Nº: " & SacarTicket()
			CargarTicket()
			Calcular()
			' The family/brand toggle stays disabled until a waiter is known, both here and in
			' btnVendedor_Click.
			btnMarcFam.Enabled = True

			'CARGO LAS FAMILIAS
			If btnMarcFam.Text = "MARCAS (F2)" Then

				' When the toggle caption offers "MARCAS", the panel is showing families, so
				' families are loaded; the other branch loads brands. MostrarTPV null counts as
				' shown.
				ConsultaSQL("SELECT Familias.Familia,Familias.Codigo,ImagenesFam.Imagen,Familias.CFondoBoton,Familias.CTextoBoton " &
										"FROM Familias LEFT OUTER JOIN ImagenesFam ON Familias.Codigo=ImagenesFam.CodFamilia " &
										"WHERE isnull(Familias.MostrarTPV,1)=1 " &
										"ORDER BY Familias.FAMILIA", DatosFamMarc)


				Dim NumMaxFamMarc As Integer = 0

				' MinFamMarc is set to 0 here, so the visibility index below equals the fill
				' index, and each row lands on control 0, 1, 2, ... of PanelFamMarc.
				MinFamMarc = NumMaxFamMarc

				For Each RegistrosLocal In DatosFamMarc.Tables(0).Rows

					PanelFamMarc.Controls(NumMaxFamMarc).Text = ExtraeCampo(RegistrosLocal.Item(0))
					PanelFamMarc.Controls(NumMaxFamMarc).Tag = ExtraeCampo(RegistrosLocal.Item(1))
					' As ARGB integers, -1 is opaque white and -16777216 (&HFF000000) is opaque
					' black. These are the values passed alongside the background and text colour
					' columns.
					PanelFamMarc.Controls(NumMaxFamMarc).BackColor = Color.FromArgb(CInt(ExtraeCampo(RegistrosLocal.Item(3), -1)))
					PanelFamMarc.Controls(NumMaxFamMarc).ForeColor = Color.FromArgb(CInt(ExtraeCampo(RegistrosLocal.Item(4), -16777216)))

					imagenTemp = LeerImagenSQL(RegistrosLocal.Item(2))

					If Not imagenTemp Is Nothing Then
						Try
							' Image failures are swallowed, so a broken picture leaves the button
							' with its text and colours but no image.
							imagenTemp = TamañoImagen(imagenTemp, 60, 65)
							ImagenBotonFamMarc(PanelFamMarc.Controls(NumMaxFamMarc).Name, imagenTemp)
						Catch ex As Exception
						End Try
					End If

					PanelFamMarc.Controls(NumMaxFamMarc - MinFamMarc).Visible = True
					' Stops filling once the last control in the panel is reached. Example: with 3
					' rows and 20 buttons, the index ends at 3 and MaxFamMarc becomes 2, the index
					' of the last filled button.
					If NumMaxFamMarc - MinFamMarc < PanelFamMarc.Controls.Count - 1 Then
						NumMaxFamMarc += 1
					Else
						Exit For
					End If

				Next
				MaxFamMarc = NumMaxFamMarc - 1
			ElseIf btnMarcFam.Text = "FAMILIAS (F2)" Then

				' Same filling as the family branch, but taking names, codes, images and colours
				' from Marcas/ImagenesMarca.
				ConsultaSQL("SELECT Marcas.Marca,Marcas.Codigo,ImagenesMarca.Imagen,Marcas.CFondoBoton,Marcas.CTextoBoton " &
										"FROM Marcas LEFT OUTER JOIN ImagenesMarca ON Marcas.Codigo=ImagenesMarca.CodMarca " &
										"WHERE isnull(Marcas.MostrarTPV,1)=1 " &
										"ORDER BY Marcas.Marca", DatosFamMarc)

				Dim NumMaxFamMarc As Integer = 0

				MinFamMarc = NumMaxFamMarc

				For Each RegistrosLocal In DatosFamMarc.Tables(0).Rows

					PanelFamMarc.Controls(NumMaxFamMarc).Text = ExtraeCampo(RegistrosLocal.Item(0))
					PanelFamMarc.Controls(NumMaxFamMarc).Tag = ExtraeCampo(RegistrosLocal.Item(1))
					PanelFamMarc.Controls(NumMaxFamMarc).BackColor = Color.FromArgb(CInt(ExtraeCampo(RegistrosLocal.Item(3), -1)))
					PanelFamMarc.Controls(NumMaxFamMarc).ForeColor = Color.FromArgb(CInt(ExtraeCampo(RegistrosLocal.Item(4), -16777216)))

					imagenTemp = LeerImagenSQL(RegistrosLocal.Item(2))

					If Not imagenTemp Is Nothing Then
						Try
							imagenTemp = TamañoImagen(imagenTemp, 60, 65)
							ImagenBotonFamMarc(PanelFamMarc.Controls(NumMaxFamMarc).Name, imagenTemp)
						Catch ex As Exception
						End Try
					End If


					PanelFamMarc.Controls(NumMaxFamMarc - MinFamMarc).Visible = True
					If NumMaxFamMarc - MinFamMarc < PanelFamMarc.Controls.Count - 1 Then
						NumMaxFamMarc += 1
					Else
						Exit For
					End If

				Next
				MaxFamMarc = NumMaxFamMarc - 1
			End If

		Else
			' With no default waiter, opens the waiter selector so one is chosen before selling.
			btnVendedor.PerformClick()
		End If

		'Compruebo mesa predeterminada
		ConsultaSQL("SELECT CodMesa,Nombre,CodAgrupacion,NomAgrupacion,CodCamarero,NomCamarero,PVP " & _
		"FROM Mesas WHERE Predeterminada='1'", DatosGlobal)

		' Only the first default table is used, because the loop exits after one row.
		If DatosGlobal.Tables(0).Rows.Count > 0 Then
			For Each RegistrosLocal In DatosGlobal.Tables(0).Rows
				Dim CodMesa As String

				' A table belonging to a grouping is shown and keyed by the grouping code and name
				' instead of its own. Either way, ListaPrecios comes from the PVP column.
				If ExtraeCampo(RegistrosLocal.Item("CodAgrupacion")) <> "" Then
					CodMesa = ExtraeCampo(RegistrosLocal.Item("CodAgrupacion"))
					btnMesa.Text = "    MESA(F3): " + ExtraeCampo(RegistrosLocal.Item("CodAgrupacion")) & " - " & ExtraeCampo(RegistrosLocal.Item("NomAgrupacion"))
					ListaPrecios = ExtraeCampo(RegistrosLocal.Item("PVP"), 0)
				Else
					CodMesa = ExtraeCampo(RegistrosLocal.Item("CodMesa"))
					btnMesa.Text = "    MESA(F3): " + ExtraeCampo(RegistrosLocal.Item("CodMesa")) & " - " & ExtraeCampo(RegistrosLocal.Item("Nombre"))
					ListaPrecios = ExtraeCampo(RegistrosLocal.Item("PVP"), 0)
				End If

				btnVenta.Text = Mid(btnVenta.Text, 1, 23)

				' A waiter stored on the table replaces the default waiter chosen above.
				If ExtraeCampo(RegistrosLocal.Item("CodCamarero")) <> "" Then
					CodVendedor = ExtraeCampo(RegistrosLocal.Item("CodCamarero"))
					NomVendedor = ExtraeCampo(RegistrosLocal.Item("NomCamarero"))
					btnVendedor.Text = "   CAMARERO(F1): " & CodVendedor & " - " & NomVendedor
				End If

				lbNTicket.Text = "VENTA Nº: " & SacarTicket()
				CargarTicket()
				Calcular()
				btnMarcFam.Enabled = True

				Exit For
			Next
		Else
			' Without a default table, opens the table selector.
			btnMesa.PerformClick()
		End If

	End Sub

	Private Sub ActCambios_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)

		' Refreshed on each timer tick, using the long format with the upper-cased weekday name.
		lbFechaHora.Text = UCase(Format(Now, "dddd     dd/MM/yy   HH:mm"))

	End Sub

	Private Sub btnVendedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

		' The dialog is shown modally, and the result is read afterwards from CodVendedor and
		' NomVendedor. If CodVendedor is still empty, the form is left unchanged.
		Dim objCamarero As New dlgCamarero
		Dim RegistrosLocal As DataRow
		Dim imagenTemp As Image

		objCamarero.Owner = Me
		objCamarero.ShowDialog()

		If CodVendedor <> "" Then
			btnVendedor.Text = "   CAMARERO(F1): " & Rellena(CodVendedor, 2) & " - " & NomVendedor

			btnVenta.Text = Mid(btnVenta.Text, 1, 23)
			Calcular()
			btnMarcFam.Enabled = True

			' The family/brand panel is only built the first time a waiter is chosen. Once
			' DatosFamMarc holds a table, later waiter changes keep the existing buttons.
			If DatosFamMarc.Tables.Count <= 0 Then
				OcultarBotonesFamMarc()

				If btnMarcFam.Text = "MARCAS (F2)" Then

					ConsultaSQL("SELECT Familias.Familia,Familias.Codigo,ImagenesFam.Imagen,Familias.CFondoBoton,Familias.CTextoBoton " & _
											"FROM Familias LEFT OUTER JOIN ImagenesFam ON Familias.Codigo=ImagenesFam.CodFamilia " & _
											"WHERE isnull(Familias.MostrarTPV,1)=1 " & _
											"ORDER BY Familias.FAMILIA", DatosFamMarc)

					Dim NumMaxFamMarc As Integer = 0

					MinFamMarc = NumMaxFamMarc

					For Each RegistrosLocal In DatosFamMarc.Tables(0).Rows

						PanelFamMarc.Controls(NumMaxFamMarc).Text = ExtraeCampo(RegistrosLocal.Item(0))
						PanelFamMarc.Controls(NumMaxFamMarc).Tag = ExtraeCampo(RegistrosLocal.Item(1))
						PanelFamMarc.Controls(NumMaxFamMarc).BackColor = Color.FromArgb(CInt(ExtraeCampo(RegistrosLocal.Item(3), -1)))
						PanelFamMarc.Controls(NumMaxFamMarc).ForeColor = Color.FromArgb(CInt(ExtraeCampo(RegistrosLocal.Item(4), -16777216)))

						imagenTemp = LeerImagenSQL(RegistrosLocal.Item(2))

						If Not imagenTemp Is Nothing Then
							Try
								imagenTemp = TamañoImagen(imagenTemp, 60, 65)
								ImagenBotonFamMarc(PanelFamMarc.Controls(NumMaxFamMarc).Name, imagenTemp)
							Catch ex As Exception
							End Try
						End If

						' Same fill and stop rule as in frmTPV_Load: one button per row, up to the
						' last control in PanelFamMarc.
						PanelFamMarc.Controls(NumMaxFamMarc - MinFamMarc).Visible = True
						If NumMaxFamMarc - MinFamMarc < PanelFamMarc.Controls.Count - 1 Then
							NumMaxFamMarc += 1
						Else
							Exit For
						End If

					Next
					MaxFamMarc = NumMaxFamMarc - 1

				ElseIf btnMarcFam.Text = "FAMILIAS (F2)" Then

					ConsultaSQL("SELECT Marcas.Marca,Marcas.Codigo,ImagenesMarca.Imagen,Marcas.CFondoBoton,Marcas.CTextoBoton " & _
											"FROM Marcas LEFT OUTER JOIN ImagenesMarca ON Marcas.Codigo=ImagenesMarca.CodMarca " & _
											"WHERE isnull(Marcas.MostrarTPV,1)=1 " & _
											"ORDER BY Marcas.Marca", DatosFamMarc)

					Dim NumMaxFamMarc As Integer = 0

					MinFamMarc = NumMaxFamMarc

					For Each RegistrosLocal In DatosFamMarc.Tables(0).Rows

						PanelFamMarc.Controls(NumMaxFamMarc).Text = ExtraeCampo(RegistrosLocal.Item(0))
						PanelFamMarc.Controls(NumMaxFamMarc).Tag = ExtraeCampo(RegistrosLocal.Item(1))
						PanelFamMarc.Controls(NumMaxFamMarc).BackColor = Color.FromArgb(CInt(ExtraeCampo(RegistrosLocal.Item(3), -1)))
						PanelFamMarc.Controls(NumMaxFamMarc).ForeColor = Color.FromArgb(CInt(ExtraeCampo(RegistrosLocal.Item(4), -16777216)))

						imagenTemp = LeerImagenSQL(RegistrosLocal.Item(2))

						If Not imagenTemp Is Nothing Then
							Try
								imagenTemp = TamañoImagen(imagenTemp, 60, 65)
								ImagenBotonFamMarc(PanelFamMarc.Controls(NumMaxFamMarc).Name, imagenTemp)
							Catch ex As Exception
							End Try
						End If

						PanelFamMarc.Controls(NumMaxFamMarc - MinFamMarc).Visible = True

						If NumMaxFamMarc - MinFamMarc < PanelFamMarc.Controls.Count - 1 Then
							NumMaxFamMarc += 1
						Else
							Exit For
						End If

					Next
					MaxFamMarc = NumMaxFamMarc - 1
				End If
			End If
		End If

	End Sub

	''' <summary>
	''' Ticket numbers follow the pattern caja + two-digit year + terminal + "00" + six-digit
	''' counter. The returned counter is one above the highest counter found for this caja, year and
	''' terminal across CabTicket, CabTicketAparc and CabTicketActual, so a new ticket does not
	''' reuse a number held in any of them.
	''' </summary>
	Function SacarTicket() As String

		Dim DatosGlobal As DataSet
		Dim Ticket_1 As Object
		Dim Ticket_2 As String

		ConsultaSQL("SELECT MAX(right(NTicket,6)) AS Ticket FROM CabTicket WHERE (SUBSTRING(NTicket, 1, 1)='" + CajaActual + "') and (SUBSTRING(NTicket, 2, 2) = '" + Format(Now, "yy") + "') AND (SUBSTRING(NTicket, 4, 2) = '" + CodigoTerminal + "')", DatosGlobal)

		'La primera cifra indica en cual caja se realiza
		'el 2º y el 3º las 2 ultimas de año,las siguentes dos el tpv y el resto es un contador
		If IsDBNull(DatosGlobal.Tables(0).Rows(0).Item(0)) Then
			' With no previous ticket for this caja, year and terminal, the counter starts at
			' 000001.
			Ticket_2 = CajaActual + Format(Now, "yy") + CodigoTerminal & "00000001"
		Else
			Ticket_2 = CajaActual + Format(Now, "yy") + CodigoTerminal & "00" & RellenaCar(CStr(Val(DatosGlobal.Tables(0).Rows(0).Item(0)) + 1), 6, "0")
		End If

		Ticket_1 = Ticket_2

		ConsultaSQL("SELECT MAX(right(NTicket,6)) AS Ticket FROM CabTicketAparc WHERE (SUBSTRING(NTicket, 1, 1)='" + CajaActual + "') and (SUBSTRING(NTicket, 2, 2) = '" + Format(Now, "yy") + "') AND (SUBSTRING(NTicket, 4, 2) = '" + CodigoTerminal + "')", DatosGlobal)

		'La primera cifra indica en cual caja se realiza
		'el 2º y el 3º las 2 ultimas de año,las siguentes dos el tpv y el resto es un contador
		If IsDBNull(DatosGlobal.Tables(0).Rows(0).Item(0)) Then
			Ticket_2 = CajaActual + Format(Now, "yy") + CodigoTerminal & "00000001"
		Else
			Ticket_2 = CajaActual + Format(Now, "yy") + CodigoTerminal & "00" & RellenaCar(CStr(Val(DatosGlobal.Tables(0).Rows(0).Item(0)) + 1), 6, "0")
		End If

		' Mid(...,8,6) takes the six counter characters, assuming a one-character caja and a
		' two-character terminal, and compares them as text. Example: CabTicket max 41 gives
		' 000042 and CabTicketAparc max 50 gives 000051. "000042" is not greater, so 000051 is
		' kept.
		If Mid(Ticket_1, 8, 6) > Mid(Ticket_2, 8, 6) Then Ticket_2 = Ticket_1

		Ticket_1 = Ticket_2

		ConsultaSQL("SELECT MAX(right(NTicket,6)) AS Ticket FROM CabTicketActual WHERE (SUBSTRING(NTicket, 1, 1)='" + CajaActual + "') and (SUBSTRING(NTicket, 2, 2) = '" + Format(Now, "yy") + "') AND (SUBSTRING(NTicket, 4, 2) = '" + CodigoTerminal + "')", DatosGlobal)

		'La primera cifra indica en cual caja se realiza
		'el 2º y el 3º las 2 ultimas de año,las siguentes dos el tpv y el resto es un contador
		If IsDBNull(DatosGlobal.Tables(0).Rows(0).Item(0)) Then
			Ticket_2 = CajaActual + Format(Now, "yy") + CodigoTerminal & "00000001"
		Else
			Ticket_2 = CajaActual + Format(Now, "yy") + CodigoTerminal & "00" & RellenaCar(CStr(Val(DatosGlobal.Tables(0).Rows(0).Item(0)) + 1), 6, "0")
		End If

		' Continuing the example: if CabTicketActual has no rows, it gives 000001, so 000051 stays
		' as the result.
		If Mid(Ticket_1, 8, 6) > Mid(Ticket_2, 8, 6) Then Ticket_2 = Ticket_1

		SacarTicket = Ticket_2

		' Calcular is run after every ticket number lookup, including the calls from frmTPV_Load.
		Calcular()

	End Function

	Private Sub btnConManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

		Dim objConceptoManual As New frmConManual

		' The waiter caption without a waiter is 16 characters ("   CAMARERO(F1):"). Positions
		' 18-19 are the first two characters of the waiter code, so an empty result means no
		' waiter has been selected.
		If Mid(btnVendedor.Text, 18, 2) = "" Then
			MsgBox("SELECCIONE UN CAMARERO PARA REALIZAR LA OPERACIÓN", MsgBoxStyle.Exclamation)
		Else
			objConceptoManual.Owner = Me
			' Aceptar is cleared before the dialog and read after it closes. A line is added only
			' when it comes back True.
			Aceptar = False
			objConceptoManual.ShowDialog()
			If Aceptar = True Then
				' A manual line carries only quantity, description and price as typed; the
				' remaining five arguments are passed empty.
				AñadirLinTicket(objConceptoManual.txtCantidad.Text, objConceptoManual.txtConcepto.Text, objConceptoManual.txtPrecio.Text, "", "", "", "", "")
			End If
		End If

	End Sub

	Private Sub frmTPV_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

		' Shift plus a function key maps to a second set of buttons. Exit Sub prevents the same
		' key from also triggering its unshifted action below.
		If e.Shift Then
			Select Case e.KeyCode
				Case Windows.Forms.Keys.F1
					btnCanVenta.PerformClick()
				Case Windows.Forms.Keys.F2
					btnQuitar.PerformClick()
				Case Windows.Forms.Keys.F3
					btnConManual.PerformClick()
				Case Windows.Forms.Keys.F8
					btnNoCobrar.PerformClick()
				Case Windows.Forms.Keys.F7
					btnAcciones.PerformClick()
			End Select
			Exit Sub
		End If

		Select Case e.KeyCode
			Case Windows.Forms.Keys.F1
				btnVendedor.PerformClick()
			Case Windows.Forms.Keys.F2
				btnMarcFam.PerformClick()
			Case Windows.Forms.Keys.F3
				btnMesa.PerformClick()
			Case Windows.Forms.Keys.F4
				btnPropiedades.PerformClick()
			Case Windows.Forms.Keys.F5
				btnVenta.PerformClick()
			Case Windows.Forms.Keys.F9
				btnBusqueda.PerformClick()
			Case Windows.Forms.Keys.F11
				btnModificar.PerformClick()
			Case Windows.Forms.Keys.Escape
				btnSalir.PerformClick()
			Case Windows.Forms.Keys.NumPad0
				' When the quantity still shows the untouched default "1", it is cleared before
				' btn0 runs.
				If txtCantidad.Text = "1" And CantidadInd = False Then
					txtCantidad.Text = ""
				End If
				btn0.PerformClick()
			Case Windows.Forms.Keys.NumPad1
				' Each keypad digit only acts when its on-screen button is visible, so hidden
				' keypad buttons cannot be reached from the keyboard.
				If btn1.Visible = True Then
					btn1.PerformClick()
				End If
			Case Windows.Forms.Keys.NumPad2
				If btn2.Visible = True Then
					btn2.PerformClick()
				End If
			Case Windows.Forms.Keys.NumPad3
				If btn3.Visible = True Then
					btn3.PerformClick()
				End If
			Case Windows.Forms.Keys.NumPad4
				If btn4.Visible = True Then
					btn4.PerformClick()
				End If
			Case Windows.Forms.Keys.NumPad5
				If btn5.Visible = True Then
					btn5.PerformClick()
				End If
			Case Windows.Forms.Keys.NumPad6
				If btn6.Visible = True Then
					btn6.PerformClick()
				End If
			Case Windows.Forms.Keys.NumPad7
				If btn7.Visible = True Then
					btn7.PerformClick()
				End If
			Case Windows.Forms.Keys.NumPad8
				If btn8.Visible = True Then
					btn8.PerformClick()
				End If
			Case Windows.Forms.Keys.NumPad9
				If btn9.Visible = True Then
					btn9.PerformClick()
				End If
			Case Windows.Forms.Keys.OemMinus
				If btnSigno.Visible = True Then
					btnSigno.PerformClick()
				End If
			Case Windows.Forms.Keys.Delete
				If btnSup.Visible = True Then
					btnSup.PerformClick()
				End If
		End Select
	End Sub

	''' <summary>
	''' The first digit replaces the quantity shown and marks typing as started through CantidadInd.
	''' Later digits are appended; for example, 4 then 7 gives "47".
	''' </summary>
	Private Sub btn7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

		If CantidadInd = False Then
			txtCantidad.Text = "7"
			CantidadInd = True
		Else
			txtCantidad.Text = txtCantidad.Text & "7"
		End If

	End Sub

	''' <summary>
	''' Same replace-then-append rule as btn7_Click, for the digit 4.
	''' </summary>
	Private Sub btn4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

		If CantidadInd = False Then
			txtCantidad.Text = "4"
			CantidadInd = True
		Else
			txtCantidad.Text = txtCantidad.Text & "4"
		End If

	End Sub

End Class
