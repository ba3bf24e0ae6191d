' Checks whether a point-of-sale terminal can be reached by opening its SQL Server database and
' reading its Terminal table. ConexionTerminal looks up the terminal's IP address in the local
' lstTerminales table through ConsultaSQL, validates it, and reports each failure to the user with
' a message box. ConexionIPTerminal runs the same remote query for a given address silently,
' returning only True or False. Both build the connection string from the address and the catalog
' named by DataBaseTPV.
Imports System.Data.SqlClient
Module ComTerminales

    Public Function ConexionTerminal(ByVal Terminal As String) As Boolean
        ' Codes must be exactly two characters. Single quotes in the code are doubled before it
        ' goes into the SQL literal.
        If Len(Terminal) <> 2 Then MsgBox("El código de terminal no es correcto", MsgBoxStyle.Exclamation) : Return False
        'Obtenemos la DIRECCION IP del Terminal pasado
        Dim datTerminal As New DataSet
        Dim strDIP As String
        Dim datFila As DataRow
        ConsultaSQL("SELECT * FROM lstTerminales WHERE NTerminal='" & Replace(Terminal, "'", "''") & "'", datTerminal)
        ' If several rows match, the loop leaves the last row's address in strDIP. Addresses
        ' shorter than 7 characters are then rejected before any connection is tried.
        If datTerminal.Tables(0).Rows.Count > 0 Then
            For Each datFila In datTerminal.Tables(0).Rows
                strDIP = ExtraeCampo(datFila.Item("DireccionIP"), "", "dd/MM/yy")
            Next
        Else
            MsgBox("El terminal especificado no existe en la base de datos", MsgBoxStyle.Exclamation)
            Return False
        End If
        'Verificamos que el la Direccion IP tenga una longitud aceptable, si no existe la conexión IMPOSIBLE
        If Len(strDIP) < 7 Then MsgBox("La direccion IP especificada para este terminal no es válida", MsgBoxStyle.Exclamation) : Return False

        'conectamos con el terminal
        Dim ConexIPTerm As New SqlConnection("workstation id=" & strDIP & ";data source=" & strDIP & ";packet size=4096;user id=sa;pwd=YOUR_PASSWORD;initial catalog=" & DataBaseTPV & "")
        ' Fill opens the connection itself and closes it afterwards, so no explicit Open is
        ' needed. Any connection or query error lands in the Catch and shows the address tried.
        Try
            ' Lets the form repaint before the query, which blocks until the server answers or the
            ' connection attempt fails.
            System.Windows.Forms.Application.DoEvents()
            Dim datIPTerm As New DataSet
            Dim dptIPTerm As New SqlDataAdapter("SELECT * FROM Terminal", ConexIPTerm)
            dptIPTerm.Fill(datIPTerm)
            ' A reachable database with an empty Terminal table counts as not configured and
            ' returns False.
            If datIPTerm.Tables(0).Rows.Count > 0 Then
                ConexionTerminal = True
            Else
                MsgBox("Fallo consultando la identificacion en el terminal." & vbNewLine & "La conexión es correcta pero el terminal no está correctamente configurado", MsgBoxStyle.Information)
                ConexionTerminal = False
            End If

        Catch ex As Exception
            MsgBox("Conexión Fallida al terminal con Direccion IP " & strDIP & vbNewLine & "Verifique las comunicaciones y la configuración de este terminal", MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same probe as ConexionTerminal but without the lookup, the length check or any messages. Any
    ''' exception, including an unreachable address, yields False.
    ''' </summary>
    Public Function ConexionIPTerminal(ByVal DirIP As String) As Boolean
        'conectamos con el terminal
        Dim datIPTerm As New DataSet
        Dim ConexIPTerm As New SqlConnection("workstation id=" & DirIP & ";data source=" & DirIP & ";packet size=4096;user id=sa;pwd=YOUR_PASSWORD;initial catalog=" & DataBaseTPV & "")
        Try
            System.Windows.Forms.Application.DoEvents()
            Dim dptIPTerm As New SqlDataAdapter("SELECT * FROM Terminal", ConexIPTerm)
            dptIPTerm.Fill(datIPTerm)
            If datIPTerm.Tables(0).Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function
End Module
