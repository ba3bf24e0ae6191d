' Reverses the stock effect of a delivery note's lines. For each line, the quantity is taken off
' the stock row of the terminal warehouse recorded on the note and added back to the warehouse
' named on the line. All of this runs in one SQL transaction that commits only if every update
' succeeds. The shared Conexion is opened for that transaction and closed on every outcome; the
' rest of the class holds small form handlers, a check on whether a terminal is running, and plain
' data structures.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class dlgAlbaran
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only after the commit. It returns False without touching stock when the note is
    ''' missing or its AlmTerm is not exactly two characters, and also returns False after a
    ''' rollback on any error.
    ''' </summary>
    Private Function DevolverStock() As Boolean
        'se cargan las lineas del apunte seleccionado, a su vez pone el stock como estaba
        Dim SqlStr As String
        Dim cmd As SqlClient.SqlCommand
        Dim Dr As DataRow
        Dim Ds, Ds1, Ds2 As DataSet
        Dim Tran As SqlClient.SqlTransaction
        Dim NumMod As Integer
        Dim CantiFac As Double
        Dim CantiStock As Double
        Dim CodArti As String
        Dim Almacen As String
        Dim Almacen2 As String
        Dim GrupoTalla As String
        Dim Envase As String
        Dim Tall As String
        Dim AlmTerm As String
        Dim Fecha As String = ""

        DevolverStock = False
        Ds = New DataSet
        Ds1 = New DataSet
        Ds2 = New DataSet

        ' The note key is the series tag followed by the code tag, so both tags must be set before
        ' calling.
        Dim CodAlbaran As String = cmbSerie.Tag & lblCodigo.Tag
        Using Da As New SqlClient.SqlDataAdapter("SELECT AlmTerm FROM AlbaranesS WHERE Codigo=@Codigo", Conexion)
            Da.SelectCommand.Parameters.AddWithValue("@Codigo", CodAlbaran)
            Da.Fill(Ds)
        End Using
        ' With several matching rows, AlmTerm keeps the last row's value; with none, the function
        ' ends returning False.
        If Ds.Tables(0).Rows.Count > 0 Then
            For Each Dr In Ds.Tables(0).Rows
                AlmTerm = ExtraeCampo(Dr(0), "", "dd/MM/yy")
            Next Dr
        Else
            Exit Function
        End If

        ' Stock is moved back only when the stored terminal warehouse code has exactly two
        ' characters.
        If Len(AlmTerm) <> 2 Then
            Exit Function
        End If

        ' Obtiene las lineas del albaran de la tabla AlbaranesLineasS
        Ds = New DataSet
        ' The adapter opens and closes the connection by itself for this fill, which is why the
        ' explicit Open comes only afterwards.
        Using Da As New SqlClient.SqlDataAdapter("SELECT * FROM AlbaranesLineasS WHERE CodAlbaran=@CodAlbaran", Conexion)
            Da.SelectCommand.Parameters.AddWithValue("@CodAlbaran", CodAlbaran)
            Da.Fill(Ds)
        End Using

        cmd = Conexion.CreateCommand
        Conexion.Open()
        ' Both updates of every line share this transaction, so a failure on any line undoes all
        ' earlier lines too.
        Tran = Conexion.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion2")
        cmd.Connection = Conexion
        cmd.Transaction = Tran

        Try
            ' Actualiza el stock de la tabla Stock para cada linea del apunte seleccionado.

            If Ds.Tables(0).Rows.Count > 0 Then
                NumMod = 0
                ' For example, with Cantidad 5 the article's row in the terminal warehouse drops
                ' by 5 and its row in the line's warehouse rises by 5. A negative Cantidad moves
                ' stock the other way.
                For Each Dr In Ds.Tables(0).Rows
                    CantiStock = ExtraeCampo(Dr("Cantidad"), 0, "dd/MM/yy")
                    CantiFac = CantiStock * -1
                    CodArti = ExtraeCampo(Dr("CodArticulo"), "", "dd/MM/yy")
                    Almacen = ExtraeCampo(Dr("CodAlmacen"), "", "dd/MM/yy")
                    GrupoTalla = ExtraeCampo(Dr("GrupoTallas"), "", "dd/MM/yy")
                    Tall = ExtraeCampo(Dr("Talla"), "", "dd/MM/yy")
                    Envase = ExtraeCampo(Dr("CodEnvase"), "", "dd/MM/yy")
                    ' NULL size group, size and container columns are compared as empty strings,
                    ' so lines without those values still match. An update that matches no row
                    ' raises no error, so that line's stock is simply not moved.
                    SqlStr = "UPDATE Stock SET Cantidad=(Cantidad + @Cantidad) WHERE CodArticulo=@CodArticulo AND CodAlmacen=@CodAlmacen AND isnull(GrupoTallas,'')=@GrupoTallas AND isnull(Talla,'')=@Talla AND isnull(CodEnvase,'')=@CodEnvase"
                    cmd.CommandText = SqlStr
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@Cantidad", CantiFac)
                    cmd.Parameters.AddWithValue("@CodArticulo", CodArti)
                    ' This first update targets the note's terminal warehouse, not the line's
                    ' CodAlmacen.
                    cmd.Parameters.AddWithValue("@CodAlmacen", AlmTerm)
                    cmd.Parameters.AddWithValue("@GrupoTallas", GrupoTalla)
                    cmd.Parameters.AddWithValue("@Talla", Tall)
                    cmd.Parameters.AddWithValue("@CodEnvase", Envase)
                    cmd.ExecuteNonQuery()
                    SqlStr = "UPDATE Stock SET Cantidad=(Cantidad + @Cantidad) WHERE CodArticulo=@CodArticulo AND CodAlmacen=@CodAlmacen AND isnull(GrupoTallas,'')=@GrupoTallas AND isnull(Talla,'')=@Talla AND isnull(CodEnvase,'')=@CodEnvase"
                    cmd.CommandText = SqlStr
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@Cantidad", CantiStock)
                    cmd.Parameters.AddWithValue("@CodArticulo", CodArti)
                    cmd.Parameters.AddWithValue("@CodAlmacen", Almacen)
                    cmd.Parameters.AddWithValue("@GrupoTallas", GrupoTalla)
                    cmd.Parameters.AddWithValue("@Talla", Tall)
                    cmd.Parameters.AddWithValue("@CodEnvase", Envase)
                    cmd.ExecuteNonQuery()
                    NumMod = NumMod + 1
                    ' Keeps the form responsive during long loops while the transaction stays
                    ' open.
                    Application.DoEvents()
                Next Dr
            End If

            ' A note with no lines still commits and returns True.
            Tran.Commit()
            Return True
        Catch ex As Exception
            Try
                Tran.Rollback("Transaccion2")
            Catch SqlExcepcion As SqlClient.SqlException
                ' A transaction that can no longer be used has no Connection, so the rollback
                ' error is shown only while it still has one. The main error message below is
                ' shown either way.
                If Not Tran.Connection Is Nothing Then
                    MsgBox("Hubo el siguiente error deshaciendo los cambios: " & SqlExcepcion.Message, MsgBoxStyle.Critical)
                End If
            End Try
            MsgBox("Hubo el siguiente error devolviendo el stock: " & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            ' Runs on every path after the explicit Open, including the successful Return True.
            Conexion.Close()
        End Try

    End Function

    Private Sub dpFecha_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dpFecha.ValueChanged
        NumeroAlbaran()
    End Sub

    Private Sub btnTermConectado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTermConectado.Click


        ' The terminal code is the last two characters of the combo text; a shorter text is taken
        ' whole.
        Dim TPVTrabajar As String = Microsoft.VisualBasic.Right(cmbTerminales.Text, 2)


        ' Only a running terminal produces a message; when ConexionTerminal returns False the
        ' click has no visible effect here.
        If ConexionTerminal(TPVTrabajar) Then
            MsgBox("El Terminal " & cmbTerminales.Text & " Está en Funcionamiento", MsgBoxStyle.Information)

            Exit Sub
        End If


    End Sub

    Private Sub cmbTerminales_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTerminales.SelectedIndexChanged

    End Sub

    Public Structure Marc
        Public Codigo As String
        Public Marca As String
    End Structure

    Public Structure fam
        Public Codigo As String
        Public Familia As String
    End Structure

    Public Structure CabecFac
        Public Activa As Boolean
        Public Logo As Boolean
        Public RutaImagen As String
        Public Cabecera1 As String
        Public Cabecera2 As String
        Public Cabecera3 As String
        Public Cabecera4 As String
        Public Cabecera5 As String
        Public Cabecera6 As String
        Public Cabecera7 As String
        Public PiePagina As String
    End Structure

    ''' <summary>
    ''' The fields mirror the five columns that identify a Stock row in the updates of
    ''' DevolverStock.
    ''' </summary>
    Public Structure Art
        Public CodArticulo As String
        Public CodAlmacen As String
        Public GrupoTallas As String
        Public Talla As String
        Public CodEnvase As String
    End Structure
End Class
