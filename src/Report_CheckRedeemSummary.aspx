<%@ Page AutoEventWireup="false" CodeBehind="Report_CheckRedeemSummary.aspx.vb" Inherits="Reports_Report_CheckRedeemSummary" %>
<!DOCTYPE html>
<html>
<head><title>Report redeem product summary</title></head>
<body>
<form id="form1" runat="server">
    <p>Shop: <asp:DropDownList ID="DdlProductLevel" runat="server" /></p>
    <p><asp:RadioButton ID="Rdo1" runat="server" GroupName="DateOption" Text="Day" />
        <asp:DropDownList ID="Rdo1_DdlDay" runat="server" /> <asp:DropDownList ID="Rdo1_DdlMonth" runat="server" /> <asp:DropDownList ID="Rdo1_DdlYear" runat="server" /></p>
    <p><asp:RadioButton ID="Rdo2" runat="server" GroupName="DateOption" Text="Month" />
        <asp:DropDownList ID="Rdo2_DdlMonth" runat="server" /> <asp:DropDownList ID="Rdo2_DdlYear" runat="server" /></p>
    <p><asp:RadioButton ID="Rdo3" runat="server" GroupName="DateOption" Text="From" />
        <asp:DropDownList ID="Rdo3s_DdlDay" runat="server" /> <asp:DropDownList ID="Rdo3s_DdlMonth" runat="server" /> <asp:DropDownList ID="Rdo3s_DdlYear" runat="server" />
        to <asp:DropDownList ID="Rdo3e_DdlDay" runat="server" /> <asp:DropDownList ID="Rdo3e_DdlMonth" runat="server" /> <asp:DropDownList ID="Rdo3e_DdlYear" runat="server" /></p>
    <p><asp:Button ID="BtnShowReport" runat="server" Text="Show Report" /></p>
    <div id="Print" runat="server">
        <h3 id="headerResultText" runat="server"></h3>
        <div id="ReportDate" runat="server"></div>
        <div id="ResultText" runat="server"></div>
    </div>
</form>
</body>
</html>
