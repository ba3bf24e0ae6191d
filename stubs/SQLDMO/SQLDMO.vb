' Stands in for SQL-DMO (the COM library SQLDMO): SQLServerClass, Databases and Database as the code uses them. The
' databases are those the server lists when asked through System.Data.SqlClient.
Imports System.Data.SqlClient

Namespace SQLDMO

    Public Class SQLServerClass

        Public ReadOnly Property Databases As New Databases

        ''' <summary>Logs in to the server and reads its databases; master, tempdb, model and msdb (dbid 1 to 4) are the system ones.</summary>
        Public Sub Connect(ByVal ServerName As String, ByVal Login As String, ByVal Password As String)
            Dim Cadena As New SqlConnectionStringBuilder With {.DataSource = ServerName, .InitialCatalog = "master", .UserID = Login, .Password = Password}
            Using Cn As New SqlConnection(Cadena.ConnectionString)
                Cn.Open()
                Using Lector As SqlDataReader = New SqlCommand("SELECT name, dbid FROM master.dbo.sysdatabases ORDER BY name", Cn).ExecuteReader()
                    While Lector.Read()
                        Databases.Lista.Add(New Database(Lector.GetString(0), CInt(Lector(1)) <= 4))
                    End While
                End Using
            End Using
        End Sub

        ''' <summary>Connect has already closed its connection once the databases were read; nothing is left open.</summary>
        Public Sub DisConnect()
        End Sub
    End Class

    Public Class Databases

        Friend ReadOnly Lista As New List(Of Database)

        Public ReadOnly Property Count As Integer
            Get
                Return Lista.Count
            End Get
        End Property

        ''' <summary>The collection counts from 1.</summary>
        Public Function Item(ByVal Index As Integer) As Database
            Return Lista(Index - 1)
        End Function
    End Class

    Public Class Database

        Public ReadOnly Property Name As String
        Public ReadOnly Property SystemObject As Boolean

        Friend Sub New(ByVal Name As String, ByVal SystemObject As Boolean)
            Me.Name = Name : Me.SystemObject = SystemObject
        End Sub
    End Class
End Namespace
