Imports MySql.Data.MySqlClient

Namespace Global.POSMySQL.POSControl
    Public Class CDBUtil

        Public Function EstablishConnection() As MySqlConnection
            ' Reads the connection string named "POSMySQL" from the application configuration and
            ' returns the connection already opened; the caller is responsible for closing it.
            Dim objCnn As New MySqlConnection(ConfigurationManager.ConnectionStrings("POSMySQL").ConnectionString)
            objCnn.Open()
            Return objCnn
        End Function

        Public Function List(ByVal strSQL As String, ByVal objCnn As MySqlConnection, ByVal ParamArray values() As Object) As DataTable
            Dim dt As New DataTable
            Dim adapter As New MySqlDataAdapter(CreateCommand(strSQL, objCnn, values))
            adapter.Fill(dt)
            Return dt
        End Function

        ''' <summary>
        ''' Returns the row count that ExecuteNonQuery reports; UpdateCancanConfigSetting treats 0
        ''' as the signal to insert instead.
        ''' </summary>
        Public Function sqlExecute(ByVal strSQL As String, ByVal objCnn As MySqlConnection, ByVal ParamArray values() As Object) As Integer
            Return CreateCommand(strSQL, objCnn, values).ExecuteNonQuery()
        End Function

        Private Function CreateCommand(ByVal strSQL As String, ByVal objCnn As MySqlConnection, ByVal values() As Object) As MySqlCommand
            Dim cmd As New MySqlCommand(strSQL, objCnn)
            Dim i As Integer
            ' A call with no extra values gives an empty array, so the loop adds no parameters and
            ' the SQL runs as written.
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Return cmd
        End Function

    End Class
End Namespace
