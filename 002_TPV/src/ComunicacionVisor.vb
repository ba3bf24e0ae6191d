#Region "Imports..."
Imports System.Net.Sockets
Imports System.Text
#End Region
Module ComunicacionVisor


    Private SocketVisor As Net.Sockets.Socket
    Private VisorConectado As Boolean = False
    'Enviar al cliente (Visor) un texto (útil para mensajes generales)
    Public Function EnviaTexto(ByVal Texto As String) '-------------------------Enviar texto al cliente (Visor)
        EnviarTramaVisor_TCP(Texto)

    End Function
    'Borrar toda la info. que hay en la pantalla del cliente (Visor).  
    Public Sub BorrarVisor() '-------------------------Borrar lo que hay en el cliente (Visor)
        EnviarTramaVisor_TCP("")
    End Sub

    Public Sub EstablecerPosicionVisor(ByVal Posicion As Integer)
        Dim Pos As Char = Chr(49 + Posicion)
        EnviarTramaVisor_TCP(Chr(4) + Chr(1) + "P" + Pos + Chr(23))
    End Sub

    'Mostrar un pequeño demo en el visor cliente.
    Public Sub MostrarDemoVisor()
        EnviarTramaVisor_TCP("")
    End Sub
    ''' <summary>
    ''' Envia la trama al cliente (Visor) a traves del socket.
    ''' Si el envio falla se cierra el socket y el visor queda como no conectado.
    ''' </summary>
    ''' <param name="Trama"></param>
    Public Function EnviarTramaVisor_TCP(ByVal Trama As String) As String
        Dim Finalizar As Boolean = False
        Dim Buffer(1024) As Byte
        Try

            While Not Finalizar
                Dim Data As [Byte]() = System.Text.Encoding.ASCII.GetBytes(Trama)
                Try
                    SocketVisor.Send(Data)
                Catch ex As Exception
                    SocketVisor.Close()
                    VisorConectado = False
                End Try

                Finalizar = True
            End While
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical)
        End Try

    End Function

End Module
