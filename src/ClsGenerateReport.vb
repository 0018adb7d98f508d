Namespace POSReportClass
    Public Class ClsGenerateReport
        ' The products redeemed at one shop, or at all shops for -1, from the start day to the end day, both whole:
        ' a row a product with its quantity and points summed over the period, then the total.
        Public Function ReportRedeemProductSummary(ByVal objCnn As MySqlConnection, ByVal objDB As CDBUtil, ByVal StartDate As String, ByVal EndDate As String, ByVal ProductLevelID As Integer) As String
            Dim DT As DataTable = objDB.List("SELECT ProductCode, ProductName, SUM(Quantity) AS Quantity, SUM(Points) AS Points FROM RedeemProduct" &
                " WHERE RedeemDateTime >= @StartDate AND RedeemDateTime < @EndDate + INTERVAL 1 DAY" &
                " AND (@ProductLevelID = -1 OR ProductLevelID = @ProductLevelID)" &
                " GROUP BY ProductCode, ProductName ORDER BY ProductCode", objCnn,
                New MySqlParameter("@StartDate", StartDate), New MySqlParameter("@EndDate", EndDate), New MySqlParameter("@ProductLevelID", ProductLevelID))
            Dim TotalQuantity As Decimal = 0
            Dim TotalPoints As Decimal = 0
            Dim strHTML As New Text.StringBuilder("<table><tr><th>Product Code</th><th>Product Name</th><th>Quantity</th><th>Points</th></tr>")
            For Each objRow As DataRow In DT.Rows
                strHTML.Append("<tr><td>" & HttpUtility.HtmlEncode(objRow("ProductCode")) & "</td><td>" & HttpUtility.HtmlEncode(objRow("ProductName")) &
                    "</td><td>" & objRow("Quantity") & "</td><td>" & objRow("Points") & "</td></tr>")
                TotalQuantity += objRow("Quantity")
                TotalPoints += objRow("Points")
            Next
            strHTML.Append("<tr><td colspan=""2"">Total</td><td>" & TotalQuantity & "</td><td>" & TotalPoints & "</td></tr></table>")
            Return strHTML.ToString
        End Function
    End Class
End Namespace
