Public Module DbUtilsModule
    ' The date as the SQL of the reports takes it, whatever the culture.
    Public Function FormatDate(ByVal vDate As Date) As String
        Return vDate.ToString("yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture)
    End Function
End Module
