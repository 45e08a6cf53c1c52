' Stand-in for System.Data.OleDb reaching SQL Server through the SQLNCLI11 provider, which is Windows-only
' and which Mono's OleDb does not implement: the members that the program calls, handing each command
' and its ? parameters, in order, to SQLite through Mono.Data.Sqlite. Compiled into the app, so that its
' types take the place of the framework's.
Imports System.Data.Common

Namespace System.Data.OleDb

    Public Class OleDbConnection
        Friend ReadOnly Connection As DbConnection = Activator.CreateInstance(Type.GetType("Mono.Data.Sqlite.SqliteConnection, Mono.Data.Sqlite, Version=4.0.0.0, Culture=neutral, PublicKeyToken=0738eb9f132ed756"))

        ' The provider names the OLE DB driver; the rest of the string is the database's own.
        Public Sub New(connectionString As String)
            Connection.ConnectionString = Text.RegularExpressions.Regex.Replace(connectionString, "Provider=[^;]*;", "")
        End Sub

        Public Sub Open()
            Connection.Open()
        End Sub

        Public Sub Dispose()
            Connection.Dispose()
        End Sub
    End Class

    Public Class OleDbCommand
        Friend ReadOnly Command As DbCommand

        Public Sub New(cmdText As String, connection As OleDbConnection)
            Command = connection.Connection.CreateCommand()
            Command.CommandText = cmdText
            Parameters = New OleDbParameterCollection With {.Command = Command}
        End Sub

        Public ReadOnly Property Parameters As OleDbParameterCollection

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader With {.Reader = Command.ExecuteReader()}
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return Command.ExecuteNonQuery()
        End Function

        Public Sub Dispose()
            Command.Dispose()
        End Sub
    End Class

    ' OLE DB binds parameters by position, whatever their names.
    Public Class OleDbParameterCollection
        Friend Command As DbCommand

        Public Function AddWithValue(parameterName As String, value As Object) As DbParameter
            Dim parameter As DbParameter = Command.CreateParameter()
            parameter.Value = value
            Command.Parameters.Add(parameter)
            Return parameter
        End Function
    End Class

    Public Class OleDbDataReader
        Friend Reader As DbDataReader

        Public ReadOnly Property HasRows As Boolean
            Get
                Return Reader.HasRows
            End Get
        End Property

        Default Public ReadOnly Property Item(name As String) As Object
            Get
                Return Reader(name)
            End Get
        End Property

        Public Function Read() As Boolean
            Return Reader.Read()
        End Function

        Public Sub Dispose()
            Reader.Dispose()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Private ReadOnly selectCommand As OleDbCommand

        Public Sub New(selectCommand As OleDbCommand)
            Me.selectCommand = selectCommand
        End Sub

        Public Function Fill(dataTable As DataTable) As Integer
            Using reader As DbDataReader = selectCommand.Command.ExecuteReader()
                dataTable.Load(reader)
            End Using
            Return dataTable.Rows.Count
        End Function
    End Class

End Namespace
