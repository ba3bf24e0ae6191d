' Stands in for the MSComm ActiveX control (MSCOMM32.OCX): its aximp wrapper AxMSCommLib.AxMSComm and the MSCommLib
' enum the code uses. Mono has no ActiveX, so this is a managed control over Mono's serial layer (MonoPosixHelper, what
' System.IO.Ports.SerialPort calls). SerialPort itself can't open a pseudo-terminal: its Open always sets the DTR and RTS
' lines, which a pseudo-terminal refuses (ENOTTY).
' CommPort n opens the device that the environment variable TPV_COM<n> names (for instance a socat pseudo-terminal),
' or else /dev/ttyS<n-1>.
Imports System.ComponentModel
Imports System.IO
Imports System.IO.Ports
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Windows.Forms

Namespace MSCommLib
    Public Enum OnCommConstants
        comEvReceive = 2
    End Enum
End Namespace

Namespace AxMSCommLib
    Public Class AxMSComm
        Inherits Control
        Implements ISupportInitialize

        ' Strings go out and come in as the ANSI bytes that Chr and Asc use.
        Private Shared ReadOnly Ansi As Encoding = Encoding.GetEncoding(1252)
        Private Puerto As Integer = -1 ' descriptor of the open device
        Private mCommEvent As Short
        Private WithEvents Sondeo As New Timer With {.Interval = 50}

        ''' <summary>The ActiveX state the designer passes on; this control keeps none.</summary>
        Public Property OcxState As AxHost.State
        Public Property CommPort As Short = 1
        ''' <summary>"baud,parity,data bits,stop bits", used when the port opens.</summary>
        Public Property Settings As String = "9600,n,8,1"
        Public Property RTSEnable As Boolean
        Public Property DTREnable As Boolean
        ''' <summary>Most characters one read of Input takes (0: all there are).</summary>
        Public Property InputLen As Short
        ''' <summary>Characters waiting that raise OnComm (0: none does).</summary>
        Public Property RThreshold As Short

        ''' <summary>Raised on the form's thread, with CommEvent = comEvReceive, while RThreshold characters or more wait.</summary>
        Public Event OnComm As EventHandler

        Public Sub New()
            Visible = False ' the control has no face at run time
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Property PortOpen As Boolean
            Get
                Return Puerto <> -1
            End Get
            Set(ByVal value As Boolean)
                If value AndAlso Puerto = -1 Then
                    Dim s() As String = Settings.Split(","c)
                    Dim Dispositivo As String = Environment.GetEnvironmentVariable("TPV_COM" & CommPort)
                    If String.IsNullOrEmpty(Dispositivo) Then Dispositivo = "/dev/ttyS" & (CommPort - 1)
                    Dim fd As Integer = open_serial(Dispositivo)
                    If fd = -1 OrElse Not set_attributes(fd, CInt(s(0)), CType("noems".IndexOf(Char.ToLower(s(1)(0))), Parity), CInt(s(2)),
                                                          If(s(3) = "1.5", StopBits.OnePointFive, CType(CInt(s(3)), StopBits)), Handshake.None) Then
                        Dim Errno As Integer = Marshal.GetLastWin32Error()
                        If fd <> -1 Then close_serial(fd)
                        Throw New IOException(Dispositivo & ": error " & Errno)
                    End If
                    ' A pseudo-terminal has no DTR or RTS line: it refuses these two, which then change nothing.
                    set_signal(fd, SenalDTR, DTREnable)
                    set_signal(fd, SenalRTS, RTSEnable)
                    Puerto = fd
                    Sondeo.Start()
                ElseIf Not value AndAlso Puerto <> -1 Then
                    Sondeo.Stop()
                    close_serial(Puerto)
                    Puerto = -1
                End If
            End Set
        End Property

        ''' <summary>Sends a String (as ANSI bytes) or a Byte().</summary>
        Public WriteOnly Property Output As Object
            Set(ByVal value As Object)
                If Puerto = -1 Then Throw New InvalidOperationException("Operation valid only when the port is open")
                Dim b() As Byte = If(TypeOf value Is Byte(), CType(value, Byte()), Ansi.GetBytes(CStr(value)))
                If write_serial(Puerto, b, 0, b.Length, -1) = -1 Then Throw New IOException("error " & Marshal.GetLastWin32Error())
            End Set
        End Property

        ''' <summary>Takes what has arrived (up to InputLen characters) without waiting; "" when nothing has.</summary>
        Public ReadOnly Property Input As Object
            Get
                Dim n As Integer = get_bytes_in_buffer(Puerto, True)
                If InputLen > 0 Then n = Math.Min(n, InputLen)
                If n <= 0 Then Return ""
                Dim b(n - 1) As Byte
                n = read_serial(Puerto, b, 0, n)
                Return Ansi.GetString(b, 0, Math.Max(0, n))
            End Get
        End Property

        ''' <summary>Characters still waiting to go out.</summary>
        Public ReadOnly Property OutBufferCount As Short
            Get
                Return CShort(Math.Max(0, get_bytes_in_buffer(Puerto, False)))
            End Get
        End Property

        Public ReadOnly Property CommEvent As Short
            Get
                Return mCommEvent
            End Get
        End Property

        Private Sub Sondeo_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Sondeo.Tick
            If RThreshold > 0 AndAlso get_bytes_in_buffer(Puerto, True) >= RThreshold Then
                ' No second OnComm while a handler (which may show a message) is still running.
                Sondeo.Stop()
                mCommEvent = MSCommLib.OnCommConstants.comEvReceive
                RaiseEvent OnComm(Me, EventArgs.Empty)
                If Puerto <> -1 Then Sondeo.Start()
            End If
        End Sub

        Private Const SenalDTR As Integer = 8, SenalRTS As Integer = 16

        <DllImport("MonoPosixHelper", SetLastError:=True)>
        Private Shared Function open_serial(ByVal devfile As String) As Integer
        End Function

        <DllImport("MonoPosixHelper", SetLastError:=True)>
        Private Shared Function set_attributes(ByVal fd As Integer, ByVal baudRate As Integer, ByVal parity As Parity, ByVal dataBits As Integer, ByVal stopBits As StopBits, ByVal handshake As Handshake) As Boolean
        End Function

        <DllImport("MonoPosixHelper", SetLastError:=True)>
        Private Shared Function set_signal(ByVal fd As Integer, ByVal signal As Integer, ByVal value As Boolean) As Integer
        End Function

        <DllImport("MonoPosixHelper", SetLastError:=True)>
        Private Shared Function get_bytes_in_buffer(ByVal fd As Integer, ByVal input As Boolean) As Integer
        End Function

        <DllImport("MonoPosixHelper", SetLastError:=True)>
        Private Shared Function read_serial(ByVal fd As Integer, ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer) As Integer
        End Function

        <DllImport("MonoPosixHelper", SetLastError:=True)>
        Private Shared Function write_serial(ByVal fd As Integer, ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer, ByVal timeout As Integer) As Integer
        End Function

        <DllImport("MonoPosixHelper", SetLastError:=True)>
        Private Shared Function close_serial(ByVal fd As Integer) As Integer
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then PortOpen = False : Sondeo.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace
