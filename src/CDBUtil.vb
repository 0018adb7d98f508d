Namespace POSMySQL.POSControl
    Public Class CDBUtil
        ' Opens a connection from the connection string in Web.config; the caller closes it.
        Public Function EstablishConnection() As MySqlConnection
            Dim objCnn As New MySqlConnection(ConfigurationManager.ConnectionStrings("POS").ConnectionString)
            objCnn.Open()
            Return objCnn
        End Function

        ' Runs a query with its parameters and returns the rows.
        Public Function List(ByVal strSQL As String, ByVal objCnn As MySqlConnection, ByVal ParamArray objParams() As MySqlParameter) As DataTable
            Dim DT As New DataTable
            Dim objCmd As New MySqlCommand(strSQL, objCnn)
            objCmd.Parameters.AddRange(objParams)
            Dim objAdapter As New MySqlDataAdapter(objCmd)
            objAdapter.Fill(DT)
            Return DT
        End Function
    End Class
End Namespace
