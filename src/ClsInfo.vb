Namespace POSReportClass
    Public Class ClsInfo
        ' The shops, as the shop list binds them.
        Public Function ShopInfo(ByVal objDB As CDBUtil, ByVal objCnn As MySqlConnection) As DataTable
            Return objDB.List("SELECT ProductLevelID, ProductLevelName FROM ProductLevel ORDER BY ProductLevelName", objCnn)
        End Function
    End Class
End Namespace
