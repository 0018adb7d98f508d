' Drives the running page over HTTP as a browser does (./run.sh test starts it and loads tests/data.sql).
Public Class ReportPageTests
    ''' <summary>
    ''' Every test calls the page at this address, so all of them rely on the same running server
    ''' and its loaded data.
    ''' </summary>
    Private Const PageUrl As String = "http://127.0.0.1:8080/Report_CheckRedeemSummary.aspx"
    ''' <summary>
    ''' One client serves all tests, and each call waits on its Result, so the requests run one
    ''' after another.
    ''' </summary>
    Private Shared ReadOnly Client As New HttpClient
    ' The first day of last month: the month of the tests' data.
    Private Shared ReadOnly DataMonth As Date = Today.AddDays(1 - Today.Day).AddMonths(-1)

    ' Opens the page, then presses Show Report with the given choices posted beside its hidden fields.
    Private Shared Function ShowReport(ByVal Choices As Dictionary(Of String, String)) As String
        ' A fresh GET supplies the current hidden field values, which the post then sends back.
        Dim Page As String = Client.GetStringAsync(PageUrl).Result
        ' The choices are copied first, so a hidden field with the same name overwrites a choice.
        Dim Fields As New Dictionary(Of String, String)(Choices)
        ' Only hidden inputs written with name, id and value in that order match; values are
        ' HTML-decoded because FormUrlEncodedContent encodes them again.
        For Each Hidden As Match In Regex.Matches(Page, "<input type=""hidden"" name=""(\w+)"" id=""\w+"" value=""([^""]*)""")
            Fields(Hidden.Groups(1).Value) = Net.WebUtility.HtmlDecode(Hidden.Groups(2).Value)
        Next
        ' This is set after the hidden fields, so it wins over any posted value and names the
        ' button as the postback's source.
        Fields("__EVENTTARGET") = "BtnShowReport"
        Return Client.PostAsync(PageUrl, New FormUrlEncodedContent(Fields)).Result.Content.ReadAsStringAsync().Result
    End Function

    ''' <summary>
    ''' Lists holds name and value in turn: "Rdo1_DdlDay", "6" sets Rdo1_DdlDay to 6, and an odd
    ''' count indexes past the end.
    ''' </summary>
    Private Shared Function Choose(ByVal Shop As String, ByVal DateOption As String, ByVal ParamArray Lists() As String) As Dictionary(Of String, String)
        Dim Choices As New Dictionary(Of String, String) From {{"DdlProductLevel", Shop}, {"DateOption", DateOption}}
        For i As Integer = 0 To Lists.Length - 1 Step 2
            Choices(Lists(i)) = Lists(i + 1)
        Next
        Return Choices
    End Function

    Private Shared Function Heading(ByVal Page As String) As String
        ' This gives an empty string when there is no such heading, and the 31 February check
        ' relies on that.
        Return Regex.Match(Page, "<h3 id=""headerResultText"">(.*?)</h3>").Groups(1).Value
    End Function

    ' The report's cells, joined with |.
    Private Shared Function Cells(ByVal Page As String) As String
        ' The lazy match ends at the first closing div after the result.
        Dim Result As String = Regex.Match(Page, "<div id=""ResultText"">([\s\S]*?)</div>").Groups(1).Value
        ' One row plus the total gives "P01|Coffee|1|50|Total|1|50"; the colspan cell counts as
        ' one cell.
        Return String.Join("|", Regex.Matches(Result, "<td[^>]*>(.*?)</td>").Select(Function(Cell) Cell.Groups(1).Value))
    End Function

    Private Shared Function LongDate(ByVal Day As Date) As String
        ' The invariant culture gives a two-digit day, the English month name and a four-digit
        ' year.
        Return Day.ToString("dd MMMM yyyy", Globalization.CultureInfo.InvariantCulture)
    End Function

    <Fact>
    Public Sub Opening_ListsTheShopsAndSelectsToday()
        Dim Page As String = Client.GetStringAsync(PageUrl).Result
        Assert.Contains("<option value=""-1"">-- Select Shop --</option>", Page)
        Assert.Contains("<option value=""1"">Shop A</option>", Page)
        Assert.Contains("<option value=""2"">Shop B</option>", Page)
        For Each Part In {"Day", "Month", "Year"}
            ' Every list for each part must preselect today's value for that part.
            Dim Value As Integer = If(Part = "Day", Today.Day, If(Part = "Month", Today.Month, Today.Year))
            ' This matches the list for this part under each radio option, such as Rdo1_DdlDay and
            ' Rdo3s_DdlDay.
            Dim Lists As MatchCollection = Regex.Matches(Page, "<select name=""Rdo\w+_Ddl" & Part & """[\s\S]*?</select>")
            Assert.NotEmpty(Lists)
            For Each List As Match In Lists
                Assert.Contains("selected=""selected"" value=""" & Value & """", List.Value)
            Next
        Next
    End Sub

    <Fact>
    Public Sub OneMonth_AllShops_SumsThatMonthOnly()
        Dim Page As String = ShowReport(Choose("-1", "Rdo2", "Rdo2_DdlMonth", DataMonth.Month, "Rdo2_DdlYear", DataMonth.Year))
        ' The heading spans the month's first to last day, with two spaces before "by".
        Assert.Equal("Report redeem product summary  by all shop (" & LongDate(DataMonth) & " - " & LongDate(DataMonth.AddMonths(1).AddDays(-1)) & ")", Heading(Page))
        Assert.Equal("P01|Coffee|3|150|P02|Tea|3|90|Total|6|240", Cells(Page))
    End Sub

    <Fact>
    Public Sub DateRange_OneShop_CountsTheWholeEndDay()
        ' One month on, less one day, is the last day of the data month.
        Dim LastDay As Date = DataMonth.AddMonths(1).AddDays(-1)
        Dim Page As String = ShowReport(Choose("1", "Rdo3",
            "Rdo3s_DdlDay", "2", "Rdo3s_DdlMonth", DataMonth.Month, "Rdo3s_DdlYear", DataMonth.Year,
            "Rdo3e_DdlDay", LastDay.Day, "Rdo3e_DdlMonth", LastDay.Month, "Rdo3e_DdlYear", LastDay.Year))
        ' DataMonth is day 1, so the chosen start day 2 is DataMonth.AddDays(1).
        Assert.Equal("Report redeem product summary  by Shop A (" & LongDate(DataMonth.AddDays(1)) & " - " & LongDate(LastDay) & ")", Heading(Page))
        ' Only Shop A's Tea falls from day 2 through the whole end day.
        Assert.Equal("P02|Tea|3|90|Total|3|90", Cells(Page))
    End Sub

    <Fact>
    Public Sub OneDay_ShowsThatDay_ZeroTotalWithoutRows_AndNothingFor31February()
        Dim Page As String = ShowReport(Choose("-1", "Rdo1", "Rdo1_DdlDay", "6", "Rdo1_DdlMonth", DataMonth.Month, "Rdo1_DdlYear", DataMonth.Year))
        Assert.Equal("P01|Coffee|1|50|Total|1|50", Cells(Page))
        Page = ShowReport(Choose("-1", "Rdo1", "Rdo1_DdlDay", "2", "Rdo1_DdlMonth", DataMonth.Month, "Rdo1_DdlYear", DataMonth.Year))
        ' A day without rows still writes the total row with zeros.
        Assert.Equal("Total|0|0", Cells(Page))
        ' No 31 February exists, so neither a heading nor cells are written.
        Page = ShowReport(Choose("-1", "Rdo1", "Rdo1_DdlDay", "31", "Rdo1_DdlMonth", "2", "Rdo1_DdlYear", Today.Year))
        Assert.Equal("", Heading(Page))
        Assert.Equal("", Cells(Page))
    End Sub
End Class
