' Stand-in for System.Data.OleDb, compiled into CatalogImpExp only where the OS is not Windows.
' There is no OLE DB provider or Access engine here, and Mono's OleDb throws NotImplementedException.
' These classes hand on to SQLite through Mono.Data.Sqlite, with only the members the program calls.
' Parameters bind by position, as OLE DB does; a stored procedure is a saved query kept in the
' database's saved_query table, as an Access file keeps its queries.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        [Integer] = 3
        Numeric = 131
    End Enum

    Public Class OleDbConnection
        Friend Inner As SqliteConnection

        Public Sub New(connectionString As String)
            Dim b As New Common.DbConnectionStringBuilder()
            b.ConnectionString = connectionString
            Dim file As String = b("Data Source").ToString().Replace("\"c, IO.Path.DirectorySeparatorChar)
            Inner = New SqliteConnection("Data Source=" & file)
        End Sub

        Public Sub Open()
            Inner.Open()
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub
    End Class

    Public Class OleDbParameter
        Public ParameterName As String
        Public Value As Object

        Public Sub New(name As String, type As OleDbType)
            ParameterName = name
        End Sub

        Public Sub New(name As String, type As OleDbType, size As Integer, sourceColumn As String)
            ParameterName = name
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Inherits List(Of OleDbParameter)

        Public Overloads Function Add(parameter As OleDbParameter) As OleDbParameter
            MyBase.Add(parameter)
            Return parameter
        End Function

        Public Function AddWithValue(name As String, value As Object) As OleDbParameter
            Return Add(New OleDbParameter(name, OleDbType.Numeric) With {.Value = value})
        End Function

        Default Public Overloads ReadOnly Property Item(name As String) As OleDbParameter
            Get
                Return Find(Function(x) x.ParameterName = name)
            End Get
        End Property
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Public CommandText As String
        Public CommandType As CommandType = CommandType.Text
        Public ReadOnly Parameters As New OleDbParameterCollection()
        Private ReadOnly con As OleDbConnection

        Public Sub New(text As String, connection As OleDbConnection)
            CommandText = text
            con = connection
        End Sub

        ''' <summary>
        ''' The SQLite command this one stands for: a saved query is looked up by its name, and each
        ''' parameter fills the next ? in order, whatever its name.
        ''' </summary>
        Friend Function ToSqlite() As SqliteCommand
            Dim sql As String = CommandText
            If CommandType = CommandType.StoredProcedure Then
                Using q As New SqliteCommand("SELECT sql FROM saved_query WHERE name = ?", con.Inner)
                    q.Parameters.Add(New SqliteParameter With {.Value = CommandText})
                    sql = CStr(q.ExecuteScalar())
                End Using
            End If
            Dim cmd As New SqliteCommand(sql, con.Inner)
            For Each prm As OleDbParameter In Parameters
                cmd.Parameters.Add(New SqliteParameter With {.Value = If(prm.Value, DBNull.Value)})
            Next
            Return cmd
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(ToSqlite().ExecuteReader())
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbDataReader
        Implements IDisposable
        Private ReadOnly inner As SqliteDataReader

        Friend Sub New(reader As SqliteDataReader)
            inner = reader
        End Sub

        Public Function Read() As Boolean
            Return inner.Read()
        End Function

        Public Sub Close()
            inner.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            inner.Close()
        End Sub

        Default Public ReadOnly Property Item(i As Integer) As Object
            Get
                Return inner(i)
            End Get
        End Property
    End Class

    Public Class OleDbDataAdapter
        Private ReadOnly cmd As OleDbCommand

        Public Sub New(command As OleDbCommand)
            cmd = command
        End Sub

        Public Function Fill(ds As DataSet) As Integer
            Return New SqliteDataAdapter(cmd.ToSqlite()).Fill(ds)
        End Function

        Public Function Fill(ds As DataSet, table As String) As Integer
            Return New SqliteDataAdapter(cmd.ToSqlite()).Fill(ds, table)
        End Function

        Public Sub Dispose()
        End Sub
    End Class
End Namespace
