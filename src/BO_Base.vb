Imports System.Data
Imports Npgsql

''' <summary>
''' Connection and transaction of a business object, shared by its tables, and the one place where
''' their SQL runs. Values are passed as the parameters $1, $2, ... in order.
''' </summary>
Public MustInherit Class BO_Base
    Public Connection As New NpgsqlConnection(System.Configuration.ConfigurationManager.ConnectionStrings("ObjectEntry").ConnectionString)
    Public Transaction As NpgsqlTransaction

    Friend Function Fill(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Dim dt As New DataTable
        Run(sql, values, Sub(cmd) Call New NpgsqlDataAdapter(cmd).Fill(dt))
        Return dt
    End Function

    Friend Sub Execute(ByVal sql As String, ByVal ParamArray values() As Object)
        Run(sql, values, Sub(cmd) cmd.ExecuteNonQuery())
    End Sub

    ''' <summary>
    ''' Runs in the open transaction when there is one; on a closed connection it opens and closes
    ''' the connection itself.
    ''' </summary>
    Private Sub Run(ByVal sql As String, ByVal values() As Object, ByVal action As Action(Of NpgsqlCommand))
        Dim closed As Boolean = Connection.State = ConnectionState.Closed
        If closed Then Connection.Open()
        Try
            Using cmd As New NpgsqlCommand(sql, Connection)
                If Transaction IsNot Nothing AndAlso Transaction.Connection Is Connection Then cmd.Transaction = Transaction
                For Each value As Object In values
                    cmd.Parameters.Add(New NpgsqlParameter With {.Value = value})
                Next
                action(cmd)
            End Using
        Finally
            If closed Then Connection.Close()
        End Try
    End Sub
End Class
