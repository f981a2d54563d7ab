Imports System.Configuration
Imports Npgsql
Imports NpgsqlTypes

Namespace Cylaza.Mediware.CAS.SqlDataLayer

    ''' <summary>
    ''' Plain data access on the "Mediware" connection string: parameterized queries into a
    ''' DataTable, commands, and work run in one transaction.
    ''' </summary>
    Friend NotInheritable Class DbHelper

        Private Sub New()
        End Sub

        Public Shared Function OpenConnection() As NpgsqlConnection
            Dim conn As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("Mediware").ConnectionString)
            conn.Open()
            Return conn
        End Function

        ''' <summary>A parameter; Nothing goes in as NULL.</summary>
        Public Shared Function Param(ByVal name As String, ByVal value As Object) As NpgsqlParameter
            Return New NpgsqlParameter(name, If(value, DBNull.Value))
        End Function

        ''' <summary>A date parameter (the day only); an unset date (Date.MinValue) goes in as NULL.</summary>
        Public Shared Function DateParam(ByVal name As String, ByVal value As Date) As NpgsqlParameter
            Dim p As New NpgsqlParameter(name, NpgsqlDbType.Date)
            p.Value = If(value = Date.MinValue, CObj(DBNull.Value), value.Date)
            Return p
        End Function

        ''' <summary>Runs a query on a connection of its own.</summary>
        Public Shared Function Query(ByVal sql As String, ByVal ParamArray parameters() As NpgsqlParameter) As DataTable
            Using conn As NpgsqlConnection = OpenConnection()
                Using cmd As New NpgsqlCommand(sql, conn)
                    Return Fill(cmd, parameters)
                End Using
            End Using
        End Function

        ''' <summary>Runs a query inside the transaction.</summary>
        Public Shared Function Query(ByVal tran As NpgsqlTransaction, ByVal sql As String, ByVal ParamArray parameters() As NpgsqlParameter) As DataTable
            Using cmd As New NpgsqlCommand(sql, tran.Connection, tran)
                Return Fill(cmd, parameters)
            End Using
        End Function

        ''' <summary>Runs a command inside the transaction; returns the number of rows it touched.</summary>
        Public Shared Function Execute(ByVal tran As NpgsqlTransaction, ByVal sql As String, ByVal ParamArray parameters() As NpgsqlParameter) As Integer
            Using cmd As New NpgsqlCommand(sql, tran.Connection, tran)
                cmd.Parameters.AddRange(parameters)
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>
        ''' Runs work in one transaction: committed when work returns True; when it returns False
        ''' or throws, nothing it did is kept (an error is thrown on).
        ''' </summary>
        Public Shared Function RunInTransaction(ByVal work As Func(Of NpgsqlTransaction, Boolean)) As Boolean
            Using conn As NpgsqlConnection = OpenConnection()
                Using tran As NpgsqlTransaction = conn.BeginTransaction()
                    If Not work(tran) Then
                        tran.Rollback()
                        Return False
                    End If
                    tran.Commit()
                    Return True
                End Using
            End Using
        End Function

        Private Shared Function Fill(ByVal cmd As NpgsqlCommand, ByVal parameters() As NpgsqlParameter) As DataTable
            cmd.Parameters.AddRange(parameters)
            Dim dt As New DataTable
            Using da As New NpgsqlDataAdapter(cmd)
                da.Fill(dt)
            End Using
            Return dt
        End Function

    End Class

End Namespace
