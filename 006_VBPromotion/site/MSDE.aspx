<%@ Page Language="C#" AutoEventWireup="false" Inherits="VBPromotion.MSDE" %>
<%@ Register TagPrefix="vbp" TagName="RolloverImage" Src="RolloverImage.ascx" %>
<html>
<head><title>Visual Basic .NET 2003 Resource Kit - MSDE</title></head>
<body>
<form id="frmMSDE" runat="server">
  <h1>Setting up MSDE</h1>
  <ol>
    <li><asp:HyperLink id="hlConfigureNetSDK" runat="server">Configure the NetSDK instance</asp:HyperLink></li>
    <li><asp:HyperLink id="hlConfigureASPUser" runat="server">Configure the ASP.NET user</asp:HyperLink></li>
    <li><asp:HyperLink id="hlConfigureNSUser" runat="server">Configure the Network Service user</asp:HyperLink></li>
  </ol>
  <p>Back: <vbp:RolloverImage id="ucEnter" runat="server" Action="Enter" NormalImageSrc="images/enter.gif" RolloverImageSrc="images/enter_on.gif" ImageWidth="120" ImageHeight="30" /></p>
</form>
</body>
</html>
