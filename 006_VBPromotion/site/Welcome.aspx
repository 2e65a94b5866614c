<%@ Page Language="C#" AutoEventWireup="false" Inherits="VBPromotion.Welcome" %>
<%@ Register TagPrefix="vbp" TagName="RolloverImage" Src="RolloverImage.ascx" %>
<html>
<head><title>Visual Basic .NET 2003 Resource Kit - Welcome</title></head>
<body>
<form id="frmWelcome" runat="server">
  <h1>Welcome to the Visual Basic .NET 2003 Resource Kit</h1>
  <p>Enter: <vbp:RolloverImage id="ucEnter" runat="server" Action="Enter" NormalImageSrc="images/enter.gif" RolloverImageSrc="images/enter_on.gif" ImageWidth="120" ImageHeight="30" /></p>
  <p><asp:LinkButton id="lnkEval" runat="server" OnClick="lnkEval_Click">Rapid evaluation</asp:LinkButton></p>
  <asp:Panel id="pnlMSDE" runat="server" Visible="False">
    <p>No local SQL Server (MSDE NetSDK instance) answered. Some samples need it:
    <a href="MSDE.aspx">set up MSDE</a>.</p>
  </asp:Panel>
  <p><a href="ReadMe.aspx">Read me</a></p>
</form>
</body>
</html>
