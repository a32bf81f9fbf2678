Imports System.Configuration
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>
    ''' PostgreSQL access for the BLL classes. Values go in as parameters @p0, @p1, ... in the order
    ''' given; the connection string is the PharmacyDb setting.
    ''' </summary>
    Friend Module Db
        ''' <summary>
        ''' Each call opens a new connection that the caller owns and must dispose, as the one-shot
        ''' Query and Scalar overloads do with Using.
        ''' </summary>
        Function Open() As NpgsqlConnection
            Dim connection As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("PharmacyDb").ConnectionString)
            connection.Open()
            Return connection
        End Function

        Function Command(ByVal connection As NpgsqlConnection, ByVal tx As NpgsqlTransaction, ByVal sql As String, ByVal values() As Object) As NpgsqlCommand
            Dim cmd As New NpgsqlCommand(sql, connection, tx)
            For i As Integer = 0 To values.Length - 1
                ' Parameters are named by position, and Nothing is sent as DBNull so SQL sees
                ' NULL: values {"A", Nothing} bind @p0 = 'A' and @p1 = NULL.
                cmd.Parameters.AddWithValue("p" & i, If(values(i), DBNull.Value))
            Next
            Return cmd
        End Function

        Function Query(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            Using connection As NpgsqlConnection = Open()
                ' The connection is disposed after Fill, so the returned table is disconnected.
                Return Query(connection, Nothing, sql, values)
            End Using
        End Function

        Function Query(ByVal connection As NpgsqlConnection, ByVal tx As NpgsqlTransaction, ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            Dim table As New DataTable
            ' Fill leaves an already open connection open, so a caller's transaction can go on
            ' using it.
            Using adapter As New NpgsqlDataAdapter(Command(connection, tx, sql, values))
                adapter.Fill(table)
            End Using
            Return table
        End Function

        Function Scalar(ByVal sql As String, ByVal ParamArray values() As Object) As Object
            Using connection As NpgsqlConnection = Open()
                Return Command(connection, Nothing, sql, values).ExecuteScalar()
            End Using
        End Function

        ''' <summary>
        ''' The caller supplies the connection and transaction, so the write commits or rolls back
        ''' with the caller's other steps.
        ''' </summary>
        Function Execute(ByVal connection As NpgsqlConnection, ByVal tx As NpgsqlTransaction, ByVal sql As String, ByVal ParamArray values() As Object) As Integer
            ' The result is the affected row count; PharmacyStoreBLL treats 0 as a stock or
            ' requisition condition not met.
            Return Command(connection, tx, sql, values).ExecuteNonQuery()
        End Function

        ''' <summary>The signed-in hospital, for the settings that belong to it.</summary>
        Function SessionHospital() As String
            ' This needs a current HTTP request with session state.
            Return CStr(Web.HttpContext.Current.Session("HoCode"))
        End Function
    End Module
End Namespace
