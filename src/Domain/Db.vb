Imports System.Configuration
Imports Npgsql

Namespace Cylaza.Sysatro.CAS.Domain

    ''' <summary>
    ''' The data layer's access to the PostgreSQL database that appSettings("ConnectionString")
    ''' names. Values always travel as parameters (@p0, @p1, … in the order given).
    ''' </summary>
    Friend Module Db

        ''' <summary>
        ''' Opens a new connection on every call. The caller owns it and must dispose of it, as
        ''' Query, Scalar and the BLL's transactions do with Using.
        ''' </summary>
        Friend Function Connect() As NpgsqlConnection
            Dim connection As New NpgsqlConnection(ConfigurationManager.AppSettings("ConnectionString"))
            connection.Open()
            Return connection
        End Function

        Friend Function Command(ByVal connection As NpgsqlConnection, ByVal sql As String, ByVal values As Object()) As NpgsqlCommand
            Dim cmd As New NpgsqlCommand(sql, connection)
            For i As Integer = 0 To values.Length - 1
                ' Value i is bound as parameter "p" & i, so the first value answers @p0. Nothing
                ' becomes DBNull.Value so that it reaches the database as NULL.
                cmd.Parameters.AddWithValue("p" & i, If(values(i), DBNull.Value))
            Next
            Return cmd
        End Function

        ''' <summary>
        ''' The table is filled completely before the Using blocks close the connection, so the
        ''' caller receives detached data.
        ''' </summary>
        Friend Function Query(ByVal sql As String, ParamArray values As Object()) As DataTable
            Dim table As New DataTable
            Using connection As NpgsqlConnection = Connect()
                Using adapter As New NpgsqlDataAdapter(Command(connection, sql, values))
                    adapter.Fill(table)
                End Using
            End Using
            Return table
        End Function

        ''' <summary>
        ''' Returns the first column of the first row. It returns Nothing when no row comes back and
        ''' DBNull when that value is NULL. Callers using RETURNING test for Nothing to tell whether
        ''' a row was touched.
        ''' </summary>
        Friend Function Scalar(ByVal sql As String, ParamArray values As Object()) As Object
            Using connection As NpgsqlConnection = Connect()
                Return Command(connection, sql, values).ExecuteScalar()
            End Using
        End Function

    End Module

End Namespace
