Imports System.Data.SqlClient
Imports System.Reflection

' Lo que comparten las pruebas: el programa como lo deja Form1 al arrancar, la base TPVStandar del sustituto de
' SQL Server (./tpv test la crea con installutil antes de las pruebas) y las ventanas que el programa abre con
' ShowDialog, que la prueba contesta cuando aparecen.
Friend Module Entorno

    ' Como Form1 al arrancar: cultura española (coma decimal, fechas día/mes/año) y Comun.CadenaConexion.
    Sub Preparar()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-ES")
        TPV.Comun.CadenaConexion = TPV.Comun.Conexion.ConnectionString
    End Sub

    ' SQL contra la base del programa, con sus parámetros por parejas (nombre, valor): la primera columna de la primera fila.
    Function Valor(ByVal sql As String, ByVal ParamArray parametros() As Object) As Object
        Using c As New SqlConnection(TPV.Comun.Conexion.ConnectionString), cmd As New SqlCommand(sql, c)
            For i As Integer = 0 To parametros.Length - 1 Step 2
                cmd.Parameters.AddWithValue(parametros(i), parametros(i + 1))
            Next
            c.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Sub Ejecutar(ByVal sql As String, ByVal ParamArray parametros() As Object)
        Valor(sql, parametros)
    End Sub

    ' Las filas de una consulta, con sus parámetros por parejas (nombre, valor).
    Function Leer(ByVal sql As String, ByVal ParamArray parametros() As Object) As DataTable
        Dim t As New DataTable
        Using a As New SqlDataAdapter(sql, TPV.Comun.Conexion.ConnectionString)
            For i As Integer = 0 To parametros.Length - 1 Step 2
                a.SelectCommand.Parameters.AddWithValue(parametros(i), parametros(i + 1))
            Next
            a.Fill(t)
        End Using
        Return t
    End Function

    ' Pulsa el botón n de una barra, como un clic.
    Sub PulsarBoton(ByVal barra As ToolBar, ByVal n As Integer)
        GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(barra, New Object() {New ToolBarButtonClickEventArgs(barra.Buttons(n))})
    End Sub

    ' El control de ese nombre, esté donde esté en la ventana.
    Function Ctl(ByVal ventana As Control, ByVal nombre As String) As Object
        Return ventana.Controls.Find(nombre, True)(0)
    End Function

    ' Mueve los mensajes hasta que se cumple la condición, diez segundos a lo más (los temporizadores de las ventanas).
    Sub Esperar(ByVal Condicion As Func(Of Boolean))
        Dim Limite As Date = Now.AddSeconds(10)
        While Not Condicion() AndAlso Now < Limite
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ' Lo que devuelve la clave del registro (bajo SOFTWARE\Microsoft) a como está ahora: sus valores, o que no exista.
    Function ClaveComoEsta(ByVal ruta As String) As Action
        Dim Clave As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\" & ruta)
        Dim Valores As Dictionary(Of String, Object) = If(Clave Is Nothing, Nothing, Clave.GetValueNames.ToDictionary(Function(n) n, Function(n) Clave.GetValue(n)))
        Return Sub()
                   Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("SOFTWARE\Microsoft\" & ruta, False)
                   If Valores Is Nothing Then Exit Sub
                   Clave = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\Microsoft\" & ruta)
                   For Each v In Valores
                       Clave.SetValue(v.Key, v.Value)
                   Next
                   Clave.Close()
               End Sub
    End Function

    ' Lo que devuelve la tabla a como está ahora: la vacía y vuelve a meter sus filas.
    Function TablaComoEsta(ByVal tabla As String) As Action
        Dim Filas As DataTable = Leer("SELECT * FROM " & tabla)
        Return Sub()
                   Ejecutar("DELETE FROM " & tabla)
                   Dim cols = Filas.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName)
                   For Each r As DataRow In Filas.Rows
                       Ejecutar("INSERT INTO " & tabla & " (" & String.Join(",", cols) & ") VALUES (" & String.Join(",", r.ItemArray.Select(Function(v, i) If(IsDBNull(v), "NULL", "@p" & i))) & ")", r.ItemArray.SelectMany(Function(v, i) {"@p" & i, v}).ToArray)
                   Next
               End Sub
    End Function

    ' El diálogo de ficheros de Mono (DialogForm) una vez leída su carpeta. La lee un hilo que al acabar avisa a la
    ' ventana con BeginInvoke; si ya se cerró (ShowDialog destruye la ventana), la excepción, en ese hilo, tumba las pruebas.
    Function CarpetaLeida(ByVal Dialogo As Form) As Form
        Dim Vista As Control = Dialogo.Controls.Cast(Of Control).First(Function(c) c.GetType.Name = "MWFFileView")
        Dim Vfs As Object = Vista.GetType.GetField("vfs", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Vista)
        CType(Vfs.GetType.GetField("worker", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Vfs), Threading.Thread).Join()
        Return Dialogo
    End Function

    ' El texto del PDF que la impresora PDF (CUPS) dejó en ~/PDF desde Antes, treinta segundos a lo más; el PDF se borra.
    Function ImpresoEnPdf(ByVal Antes As Date) As String
        Dim Carpeta As String = IO.Path.Combine(IO.File.ReadAllLines("/etc/passwd").First(Function(l) l.StartsWith(Environment.UserName & ":")).Split(":"c)(5), "PDF")
        Dim Pdf As IO.FileInfo = Nothing
        For i As Integer = 1 To 60
            Pdf = If(IO.Directory.Exists(Carpeta), New IO.DirectoryInfo(Carpeta).GetFiles("*.pdf").Where(Function(a) a.LastWriteTime >= Antes).FirstOrDefault(), Nothing)
            If Pdf IsNot Nothing Then Exit For
            Threading.Thread.Sleep(500)
        Next
        Assert.NotNull(Pdf)
        Dim gs As Process = Process.Start(New ProcessStartInfo("gs", "-q -dNOPAUSE -dBATCH -sDEVICE=txtwrite -sOutputFile=- """ & Pdf.FullName & """") With {.RedirectStandardOutput = True, .UseShellExecute = False})
        ImpresoEnPdf = gs.StandardOutput.ReadToEnd()
        gs.WaitForExit()
        Pdf.Delete()
    End Function

    ' En cuanto está a la vista una ventana que cumple Es (un diálogo modal, desde dentro de su ShowDialog), Accion actúa en ella.
    Sub AlAbrirse(ByVal Es As Func(Of Form, Boolean), ByVal Accion As Action(Of Form))
        Dim Reloj As New Timer With {.Interval = 50}
        AddHandler Reloj.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       If f.Visible AndAlso Es(f) Then
                                           Reloj.Dispose()
                                           Accion(f)
                                           Exit For
                                       End If
                                   Next
                               End Sub
        Reloj.Start()
    End Sub

    ' Contesta en orden, en cuanto aparecen, las ventanas que el programa abre con ShowDialog (MessageBoxForm para
    ' un MsgBox), hasta Dispose, que libera las contestadas. Un MsgBox que no se espera se cierra con Cancelar,
    ' para que la prueba falle en vez de quedarse esperando.
    Class Contestador
        Inherits Queue(Of KeyValuePair(Of String, Action(Of Form)))
        Implements IDisposable

        Private ReadOnly Contestadas As New List(Of Form)

        Public Sub New()
            AddHandler Application.Idle, AddressOf Contestar
        End Sub

        ' La próxima ventana de esa clase.
        Public Sub Responder(ByVal ventana As String, ByVal accion As Action(Of Form))
            Enqueue(New KeyValuePair(Of String, Action(Of Form))(ventana, accion))
        End Sub

        Public Sub Responder(Of T As Form)(ByVal accion As Action(Of T))
            Responder(GetType(T).Name, Sub(f) accion(CType(f, T)))
        End Sub

        ' Los próximos MsgBox, con estos botones.
        Public Sub Responder(ByVal ParamArray botones() As DialogResult)
            For Each b As DialogResult In botones
                Responder("MessageBoxForm", Sub(m) m.DialogResult = b)
            Next
        End Sub

        ' Guarda la ventana de factura que abre el TPV (cobrada, sin imprimir factura ni recibos) y la cierra.
        Public Sub GuardarFactura(ByVal f As Form)
            Responder(DialogResult.Yes, DialogResult.No, DialogResult.No)
            PulsarBoton(Ctl(f, "Barra"), 5)
            PulsarBoton(Ctl(f, "Barra"), 1)
        End Sub

        Private Sub Contestar(ByVal sender As Object, ByVal e As EventArgs)
            Dim esperada As String = If(Count > 0, Peek.Key, "")
            Dim ventana As Form = Nothing
            For Each f As Form In Application.OpenForms
                If f.Visible AndAlso Not Contestadas.Contains(f) AndAlso (f.GetType.Name = esperada OrElse f.GetType.Name = "MessageBoxForm") Then ventana = f
            Next
            If ventana Is Nothing Then Exit Sub
            Contestadas.Add(ventana)
            If ventana.GetType.Name = esperada Then Dequeue.Value.Invoke(ventana) Else ventana.DialogResult = DialogResult.Cancel
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            RemoveHandler Application.Idle, AddressOf Contestar
            For Each f As Form In Contestadas
                f.Dispose()
            Next
        End Sub
    End Class
End Module
