' Reverses the most recent sale, whose number is held in TicketAnterior. After the user confirms,
' it opens one connection and one transaction. It reads the ticket's lines ordered by indice and,
' for each line, finds the matching stock row and writes back a corrected quantity. It then
' deletes the ticket's header, lines and movements, commits, and refreshes the shown ticket
' number. Any error rolls the whole undo back, so stock and ticket tables change together or not
' at all.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

Partial Public Class frmTPV_PUBS_NOCHE
	Inherits System.Windows.Forms.Form
	
	Structure Impues
		Dim Impuestos As String
		Dim BaseImp As String
		Dim CuotaIVA As String
		Dim Total As String
	End Structure
	
	Structure DataArt
		Dim CodArticulo As String
		Dim Imagen As Integer
	End Structure
	
	Private Sub btnDeshacer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeshacer.Click
		Dim Cadena As String
		Dim Comando As SqlClient.SqlCommand
		Dim Within As SqlClient.SqlConnection
		Dim rs As DataSet
		Dim rsDeshacer As DataSet
		Dim rw As DataRow
		Dim N As Double
		Dim Transaccion As SqlClient.SqlTransaction = Nothing
		
		' An empty TicketAnterior means there is no sale to undo.
		If TicketAnterior = "" Then
			MsgBox("No hay ningún ticket anterior", MsgBoxStyle.Information)
			Exit Sub
		End If
		
		If MsgBox("Seguro que desea deshacer la última venta?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
			
			Within = New SqlClient.SqlConnection(CadenaConexion)
			Within.Open()
			Comando = Within.CreateCommand
			rs = New DataSet
			rsDeshacer = New DataSet
			'''sacar articulos del ticket
			Try
				' Comando and every per-line query carry this transaction, because SqlClient
				' refuses to run a command without it while the connection has a pending
				' transaction.
				Transaccion = Within.BeginTransaction()
				Comando.Transaction = Transaccion
				
				Dim ConsultaTicket As SqlClient.SqlCommand = Within.CreateCommand
				ConsultaTicket.Transaction = Transaccion
				ConsultaTicket.CommandText = "select * from Tickets where NTicket=@NTicket order by indice "
				ConsultaTicket.Parameters.AddWithValue("@NTicket", TicketAnterior)
				Dim AdaptadorTicket As New SqlClient.SqlDataAdapter(ConsultaTicket)
				AdaptadorTicket.Fill(rsDeshacer)
				
				For Each rw In rsDeshacer.Tables(0).Rows
					
					Dim ConsultaStock As SqlClient.SqlCommand = Within.CreateCommand
					ConsultaStock.Transaction = Transaccion
					ConsultaStock.CommandText = "select * from stock where  codarticulo=@CodArticulo and codalmacen=@CodAlmacen and isnull(GrupoTallas,'')=@GrupoTallas and isnull(Talla,'')=@Talla and isnull(CodEnvase,'')=@CodEnvase "
					AgregarClaveStock(ConsultaStock, rw)
					Dim AdaptadorStock As New SqlClient.SqlDataAdapter(ConsultaStock)
					' rs is reused for every line, and the Clear at the end of the loop empties
					' it, so Rows(0) is always the stock row for the current line.
					AdaptadorStock.Fill(rs)
					
					' A line with no stock row for its key is skipped without error.
					If rs.Tables(0).Rows.Count > 0 Then
						' For tickets whose number starts with "D" the line quantity is
						' subtracted, and for all others it is added back; stock 10 with a line of
						' 3 becomes 7 or 13.
						If Mid(TicketAnterior, 1, 1) = "D" Then
							N = ExtraeCampo(rs.Tables(0).Rows(0).Item("Cantidad"), 0, "dd/MM/yy") - ExtraeCampo(rw.Item("Cantidad"), 0, "dd/MM/yy")
							Cadena = "update stock set cantidad=@Cantidad where  codarticulo=@CodArticulo and isnull(GrupoTallas,'')=@GrupoTallas and isnull(Talla,'')=@Talla and isnull(CodEnvase,'')=@CodEnvase and codalmacen=@CodAlmacen "
							Comando.Parameters.Clear()
							' Str writes a period as the decimal separator and puts a leading
							' space before non-negative values.
							Comando.Parameters.AddWithValue("@Cantidad", Str(N))
							AgregarClaveStock(Comando, rw)
							Comando.CommandText = Cadena
							Comando.ExecuteNonQuery()
						Else
							N = ExtraeCampo(rs.Tables(0).Rows(0).Item("Cantidad"), 0, "dd/MM/yy") + ExtraeCampo(rw.Item("Cantidad"), 0, "dd/MM/yy")
							Cadena = "update stock set cantidad=@Cantidad where  codarticulo=@CodArticulo and isnull(GrupoTallas,'')=@GrupoTallas and isnull(Talla,'')=@Talla and isnull(CodEnvase,'')=@CodEnvase and codalmacen=@CodAlmacen "
							Comando.Parameters.Clear()
							Comando.Parameters.AddWithValue("@Cantidad", Str(N))
							AgregarClaveStock(Comando, rw)
							Comando.CommandText = Cadena
							Comando.ExecuteNonQuery()
						End If
					End If
					rs.Clear()
				Next
				
				' Clears the stock-key parameters left over from the loop so the three deletes
				' bind only @NTicket.
				Comando.Parameters.Clear()
				Comando.Parameters.AddWithValue("@NTicket", TicketAnterior)
				
				'Borramos toda la linea del ticket en la tabla de cabeceras
				Cadena = "DELETE FROM CabTicket WHERE NTicket=@NTicket"
				Comando.CommandText = Cadena
				Comando.ExecuteNonQuery()
				
				Cadena = "DELETE FROM Tickets WHERE NTicket=@NTicket"
				Comando.CommandText = Cadena
				Comando.ExecuteNonQuery()
				
				'Borramos toda la linea del ticket en la tabla de movimientos
				Cadena = "DELETE FROM Movimientos WHERE Ticket=@NTicket"
				Comando.CommandText = Cadena
				Comando.ExecuteNonQuery()
				
				Transaccion.Commit()
				
				' ACTUALIZAR EL Nº  DE TICKET A MOSTRAR
				lbNTicket.Text = "VENTA Nº: " & SacarTicket()
				gbUltimaVenta.Visible = False
				
			Catch ex As Exception
				' After Commit the transaction's Connection becomes Nothing, so an error raised
				' after the commit, for example in SacarTicket, does not attempt a rollback.
				If Transaccion IsNot Nothing AndAlso Transaccion.Connection IsNot Nothing Then
					Transaccion.Rollback()
				End If
				MsgBox(ex.Message, MsgBoxStyle.Information)
			Finally
				' Closes the connection whether the undo committed or failed.
				Within.Close()
			End Try
			
		End If
		
	End Sub
	
	''' <summary>
	''' Binds the five columns that identify a stock row as strings, matching the queries'
	''' isnull(column,'') comparisons. Both the lookup and the update use it, so they always target
	''' the same row.
	''' </summary>
	Private Sub AgregarClaveStock(ByVal cmd As SqlClient.SqlCommand, ByVal rw As DataRow)
		cmd.Parameters.AddWithValue("@CodArticulo", CStr(ExtraeCampo(rw.Item("CodArticulo"), "", "dd/MM/yy")))
		cmd.Parameters.AddWithValue("@CodAlmacen", CStr(ExtraeCampo(rw.Item("CodAlmacen"), "", "dd/MM/yy")))
		cmd.Parameters.AddWithValue("@GrupoTallas", CStr(ExtraeCampo(rw.Item("GrupoTallas"), "", "dd/MM/yy")))
		cmd.Parameters.AddWithValue("@Talla", CStr(ExtraeCampo(rw.Item("Talla"), "", "dd/MM/yy")))
		cmd.Parameters.AddWithValue("@CodEnvase", CStr(ExtraeCampo(rw.Item("CodEnvase"), "", "dd/MM/yy")))
	End Sub
End Class
