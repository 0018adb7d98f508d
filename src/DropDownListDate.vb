Namespace POSMySQL.POSControl
    Public Class DropDownListDate_Data
        Public Property Text As String
        Public Property Value As Integer
    End Class

    ' The items of the day, month and year drop-down lists; their values are the numbers of the date parts.
    Public Class DropDownListDate
        ' The current year and the ones before it, YearCount in all.
        Public Function Year(ByVal LangID As Object, ByVal YearCount As Integer) As List(Of DropDownListDate_Data)
            Dim DT As New List(Of DropDownListDate_Data)
            For i As Integer = 0 To YearCount - 1
                DT.Add(New DropDownListDate_Data With {.Text = CStr(Now.Year - i), .Value = Now.Year - i})
            Next
            Return DT
        End Function

        Public Function Month(ByVal LangID As Object) As List(Of DropDownListDate_Data)
            Dim DT As New List(Of DropDownListDate_Data)
            For i As Integer = 1 To 12
                DT.Add(New DropDownListDate_Data With {.Text = MonthName(i), .Value = i})
            Next
            Return DT
        End Function

        Public Function Day() As List(Of DropDownListDate_Data)
            Dim DT As New List(Of DropDownListDate_Data)
            For i As Integer = 1 To 31
                DT.Add(New DropDownListDate_Data With {.Text = CStr(i), .Value = i})
            Next
            Return DT
        End Function
    End Class
End Namespace
