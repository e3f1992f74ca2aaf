' Stand-in for SQL Server Compact (System.Data.SqlServerCe), which no registry here serves and which
' needs Windows DLLs. It holds only the members that the program calls and hands the work on to
' Mono.Data.Sqlite, so a dictionary (.sdf) is an SQLite file. SQLite files carry no password: the
' Password of a connection string is dropped.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.SqlServerCe

    Public Class SqlCeConnection
        Friend ReadOnly Connection As New SqliteConnection()

        Public Property ConnectionString As String
            Get
                Return Connection.ConnectionString
            End Get
            Set(ByVal value As String)
                Dim builder As New DbConnectionStringBuilder()
                builder.ConnectionString = value
                builder.Remove("Password")
                ' SQL Server Compact opens no file that is not there.
                builder("FailIfMissing") = "True"
                Connection.ConnectionString = builder.ConnectionString
            End Set
        End Property

        Public Sub Open()
            Connection.Open()
        End Sub

        Public Sub Close()
            Connection.Close()
        End Sub
    End Class

    Public Class SqlCeDataAdapter
        Friend ReadOnly Adapter As SqliteDataAdapter

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As SqlCeConnection)
            Adapter = New SqliteDataAdapter(selectCommandText, selectConnection.Connection)
        End Sub

        Public Property UpdateCommand As DbCommand
            Get
                Return Adapter.UpdateCommand
            End Get
            Set(ByVal value As DbCommand)
                Adapter.UpdateCommand = CType(value, SqliteCommand)
            End Set
        End Property

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Return Adapter.Fill(dataTable)
        End Function

        Public Function Update(ByVal dataTable As DataTable) As Integer
            Return Adapter.Update(dataTable)
        End Function
    End Class

    ''' <summary>
    ''' Once made on an adapter, it also writes that adapter's added and deleted rows on Update.
    ''' </summary>
    Public Class SqlCeCommandBuilder
        Private ReadOnly Builder As SqliteCommandBuilder

        Public Sub New(ByVal dataAdapter As SqlCeDataAdapter)
            Builder = New SqliteCommandBuilder(dataAdapter.Adapter)
        End Sub

        Public Function GetUpdateCommand() As DbCommand
            Return Builder.GetUpdateCommand()
        End Function
    End Class

End Namespace
