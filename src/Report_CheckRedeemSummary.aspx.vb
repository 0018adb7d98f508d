' An ASP.NET page that builds a redeem-product summary for one shop or all shops over a single
' day, a whole month or a day range. On first load it fills the shop, year, month and day
' drop-downs and preselects today. The show button posts back to ShowReport. ShowReport turns the
' checked radio option into a start and end date, writes a heading, and puts the HTML returned by
' the report generator into the result text. A MySQL connection is opened in Page_Load on every
' request and closed in Page_Unload, so the fill and report methods depend on that order.
Imports Microsoft.VisualBasic
Imports POSMySQL.POSControl
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports POSReportClass
Imports DbUtilsModule

Partial Class Reports_Report_CheckRedeemSummary
    Inherits System.Web.UI.Page
    Dim objDB As New CDBUtil
    Dim objCnn As New MySql.Data.MySqlClient.MySqlConnection
    Dim objDDL As New DropDownListDate
    Dim objR As New ClsGenerateReport
    Dim objInfo As New ClsInfo

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' This opens the connection for every request, postbacks included, because ShowShop and
        ' ShowReport both use objCnn.
        objCnn = objDB.EstablishConnection
        ' The button is disabled in the browser to stop double submission. The explicit postback
        ' reference is still added so the form posts and the Click event runs even though the
        ' button is disabled.
        BtnShowReport.Attributes("onclick") = "this.disabled=true; " & GetPostBackEventReference(BtnShowReport)
        If Not Page.IsPostBack Then
            ShowShop()
            ShowYear()

            Rdo1_DdlDay.SelectedValue = Now.Day
            Rdo1_DdlMonth.SelectedValue = Now.Month
            Rdo1_DdlYear.SelectedValue = Now.Year

            Rdo3s_DdlYear.SelectedValue = Now.Year
            Rdo3e_DdlYear.SelectedValue = Now.Year
            ShowMonth()
            ' The month and day selections are set again here, after ShowMonth and ShowDay have
            ' added their items.
            Rdo1_DdlMonth.SelectedValue = Now.Month
            Rdo2_DdlMonth.SelectedValue = Now.Month
            Rdo3s_DdlMonth.SelectedValue = Now.Month
            Rdo3e_DdlMonth.SelectedValue = Now.Month
            ShowDay()
            Rdo1_DdlDay.SelectedValue = Now.Day
            Rdo3s_DdlDay.SelectedValue = Now.Day
            Rdo3e_DdlDay.SelectedValue = Now.Day
        End If


    End Sub
    Sub ShowShop()
        Dim DT As DataTable = objInfo.ShopInfo(objDB, objCnn)

        DdlProductLevel.DataTextField = "ProductLevelName"
        DdlProductLevel.DataValueField = "ProductLevelID"
        DdlProductLevel.DataSource = DT
        DdlProductLevel.DataBind()
        ' A placeholder is inserted at index 0 with value -1. ShowReport reads -1 as "all shops",
        ' both for the heading and for the shop ID passed to the report.
        DdlProductLevel.Items.Insert(0, "-- Select Shop --")
        DdlProductLevel.Items(0).Value = -1
    End Sub
    Sub ShowReport()
        Dim DateStart As Date
        Dim DateEnd As DateTime
        If Rdo1.Checked = True Then
            ' The last day of the chosen month is found by taking the first of the next month and
            ' going back one day. For February 2024, 1 March minus one day gives 29.
            Dim vDate1 As New Date(CInt(Rdo1_DdlYear.SelectedValue), CInt(Rdo1_DdlMonth.SelectedValue), 1)
            Dim vDate1_where As Date = vDate1.AddMonths(1)
            Dim vDateLastDayOfMonth As Integer = vDate1_where.AddDays(-1).Day 'get last day of month
            ' The selected day is compared as a number. An impossible date such as 31 April exits
            ' without building a report, so the previous result stays on screen.
            If Rdo1_DdlDay.SelectedValue <= vDateLastDayOfMonth Then
                Dim vDate1Start As New Date(CInt(Rdo1_DdlYear.SelectedValue), CInt(Rdo1_DdlMonth.SelectedValue), CInt(Rdo1_DdlDay.SelectedValue))
                Dim vDate1End As New Date(CInt(Rdo1_DdlYear.SelectedValue), CInt(Rdo1_DdlMonth.SelectedValue), CInt(Rdo1_DdlDay.SelectedValue))
                DateStart = vDate1Start
                DateEnd = vDate1End
            Else
                Exit Sub
            End If

        ElseIf Rdo2.Checked = True Then
            Dim vDate2Start As New Date(CInt(Rdo2_DdlYear.SelectedValue), CInt(Rdo2_DdlMonth.SelectedValue), 1)
            Dim vDate2End As New Date(CInt(Rdo2_DdlYear.SelectedValue), CInt(Rdo2_DdlMonth.SelectedValue), 1)
            DateStart = vDate2Start
            ' For the whole month, the end date is the first of the next month minus one day (Day
            ' is 1 here). June 2024 gives 1 July minus 1, which is 30 June.
            DateEnd = vDate2End.AddMonths(1).AddDays(-vDate2End.Day)

        ElseIf Rdo3.Checked = True Then
            Dim vDate3start As New Date(CInt(Rdo3s_DdlYear.SelectedValue), CInt(Rdo3s_DdlMonth.SelectedValue), 1)
            Dim vDate3Start_where As Date = vDate3start.AddMonths(1)
            Dim vDateLastDayOfMonthStart As Integer = vDate3Start_where.AddDays(-1).Day 'get last day of month
            Dim vDate3End As New Date(CInt(Rdo3e_DdlYear.SelectedValue), CInt(Rdo3e_DdlMonth.SelectedValue), 1)
            Dim vDate3End_where As Date = vDate3End.AddMonths(1)
            Dim vDateLastDayOfMonthEnd As Integer = vDate3End_where.AddDays(-1).Day 'get last day of month
            ' Both the start day and the end day must fit in their own months, or nothing is
            ' shown.
            If Rdo3s_DdlDay.SelectedValue <= vDateLastDayOfMonthStart And Rdo3e_DdlDay.SelectedValue <= vDateLastDayOfMonthEnd Then
                Dim vDate3Start_d As New Date(CInt(Rdo3s_DdlYear.SelectedValue), CInt(Rdo3s_DdlMonth.SelectedValue), CInt(Rdo3s_DdlDay.SelectedValue))
                Dim vDate3End_d As New Date(CInt(Rdo3e_DdlYear.SelectedValue), CInt(Rdo3e_DdlMonth.SelectedValue), CInt(Rdo3e_DdlDay.SelectedValue))
                DateStart = vDate3Start_d
                DateEnd = vDate3End_d
            Else
                Exit Sub
            End If

        End If
        Dim shopName As String = ""
        'set product level name

        If CDbl(DdlProductLevel.SelectedValue) = -1 Then
            shopName = " by all shop"
        Else
            shopName = " by " & DdlProductLevel.SelectedItem.Text
        End If
        ' The heading uses long dates such as "05 June 2024". The query instead receives the
        ' strings produced by FormatDate.
        headerResultText.InnerHtml = "Report redeem product summary " & shopName & " (" & Format(DateStart, "dd MMMM yyyy") & " - " & Format(DateEnd, "dd MMMM yyyy") & ")"
        ' The shop ID is passed as an integer, so -1 here requests all shops.
        ResultText.InnerHtml = objR.ReportRedeemProductSummary(objCnn, objDB, FormatDate(DateStart), FormatDate(DateEnd), CInt(DdlProductLevel.SelectedValue))
    End Sub
    Sub ShowYear()
        Dim DT As List(Of DropDownListDate_Data)
        ' The same ListItem instance is added to all four year lists. The year data comes from the
        ' session language ID, with 3 as a further argument.
        DT = objDDL.Year(Session("LangID"), 3)
        If DT.Count > 0 Then
            For i As Integer = 0 To DT.Count - 1
                Dim YearItem As New ListItem
                YearItem.Text = DT(i).Text
                YearItem.Value = DT(i).Value
                Rdo1_DdlYear.Items.Add(YearItem)
                Rdo2_DdlYear.Items.Add(YearItem)
                Rdo3s_DdlYear.Items.Add(YearItem)
                Rdo3e_DdlYear.Items.Add(YearItem)
            Next

        End If
    End Sub
    Sub ShowMonth()
        Dim DT As List(Of DropDownListDate_Data)
        DT = objDDL.Month(Session("LangID"))
        If DT.Count > 0 Then
            For i As Integer = 0 To DT.Count - 1
                Dim MonthItem As New ListItem
                MonthItem.Text = DT(i).Text
                MonthItem.Value = DT(i).Value
                Rdo1_DdlMonth.Items.Add(MonthItem)
                Rdo2_DdlMonth.Items.Add(MonthItem)
                Rdo3e_DdlMonth.Items.Add(MonthItem)
                Rdo3s_DdlMonth.Items.Add(MonthItem)
            Next
        End If
    End Sub
    Sub ShowDay()
        Dim DT As List(Of DropDownListDate_Data)
        ' Day items are shared by the three day lists. No day list is built for the whole-month
        ' option.
        DT = objDDL.Day
        If DT.Count > 0 Then
            For i As Integer = 0 To DT.Count - 1
                Dim DayItem As New ListItem
                DayItem.Text = DT(i).Text
                DayItem.Value = DT(i).Value
                Rdo1_DdlDay.Items.Add(DayItem)
                Rdo3e_DdlDay.Items.Add(DayItem)
                Rdo3s_DdlDay.Items.Add(DayItem)
            Next
        End If

    End Sub

    Protected Sub Page_Unload(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Unload
        ' This closes the connection opened in Page_Load, ending each request's connection use.
        objCnn.Close()
    End Sub
    Protected Sub BtnShowReport_Click(sender As Object, e As EventArgs) Handles BtnShowReport.Click
        ' The report is built only on an explicit click, not on other postbacks.
        ShowReport()
    End Sub
End Class
