<%@ Page Language="C#" AutoEventWireup="false" Inherits="VBPromotion.Contents" %>
<%@ Register TagPrefix="vbp" TagName="RolloverImage" Src="RolloverImage.ascx" %>
<html>
<head><title>Visual Basic .NET 2003 Resource Kit - Contents</title></head>
<body>
<form id="frmContents" runat="server">
  <p><asp:Label id="lblDeveloperCrumb" runat="server" /> : <asp:Label id="lblBreadCrumb" runat="server" /></p>
  <div id="tasks">
    <vbp:RolloverImage id="ucWinApp" runat="server" Action="WinApp" NormalImageSrc="images/winapp.gif" RolloverImageSrc="images/winapp_on.gif" ImageWidth="140" ImageHeight="24" />
    <vbp:RolloverImage id="ucWebApp" runat="server" Action="WebApp" NormalImageSrc="images/webapp.gif" RolloverImageSrc="images/webapp_on.gif" ImageWidth="140" ImageHeight="24" />
    <vbp:RolloverImage id="ucMobApp" runat="server" Action="MobApp" NormalImageSrc="images/mobapp.gif" RolloverImageSrc="images/mobapp_on.gif" ImageWidth="140" ImageHeight="24" />
    <vbp:RolloverImage id="ucPPCApp" runat="server" Action="PPCApp" NormalImageSrc="images/ppcapp.gif" RolloverImageSrc="images/ppcapp_on.gif" ImageWidth="140" ImageHeight="24" />
    <vbp:RolloverImage id="ucWebSvc" runat="server" Action="WebSvc" NormalImageSrc="images/websvc.gif" RolloverImageSrc="images/websvc_on.gif" ImageWidth="140" ImageHeight="24" />
    <vbp:RolloverImage id="ucDatAcc" runat="server" Action="DatAcc" NormalImageSrc="images/datacc.gif" RolloverImageSrc="images/datacc_on.gif" ImageWidth="140" ImageHeight="24" />
    <vbp:RolloverImage id="ucAddRes" runat="server" Action="AddRes" NormalImageSrc="images/addres.gif" RolloverImageSrc="images/addres_on.gif" ImageWidth="140" ImageHeight="24" />
    <vbp:RolloverImage id="ucVBUpgr" runat="server" Action="VBUpgr" NormalImageSrc="images/vbupgr.gif" RolloverImageSrc="images/vbupgr_on.gif" ImageWidth="140" ImageHeight="24" />
    <vbp:RolloverImage id="ucThirdParty" runat="server" Action="ThirdParty" NormalImageSrc="images/thirdparty.gif" RolloverImageSrc="images/thirdparty_on.gif" ImageWidth="140" ImageHeight="24" />
    <vbp:RolloverImage id="ucRapidEval" runat="server" Action="Eval" NormalImageSrc="images/eval.gif" RolloverImageSrc="images/eval_on.gif" ImageWidth="140" ImageHeight="24" />
  </div>
  <p><asp:Label id="lblErr" runat="server" ForeColor="Red" /></p>
  <asp:Panel id="panSearch" runat="server">
    Search: <asp:TextBox id="txtSearch" runat="server" /> <asp:Button id="cmdSearch" runat="server" Text="Search" />
  </asp:Panel>
  <asp:Panel id="panResults" runat="server">
    <p><asp:Label id="lblResults" runat="server" /></p>
  </asp:Panel>
  <asp:DataGrid id="dgContent" runat="server" AutoGenerateColumns="False">
    <Columns>
      <asp:TemplateColumn HeaderText="Title">
        <ItemTemplate><a class="item" href='<%# GetContentPath((string)Eval("Location"), Eval("ContentType").ToString(), (bool)Eval("IsLocal")) %>' <%# GetTarget(Eval("ContentType").ToString()) %><%# Eval("Name") %></a></ItemTemplate>
      </asp:TemplateColumn>
      <asp:BoundColumn DataField="Description" HeaderText="Description" />
    </Columns>
  </asp:DataGrid>
</form>
</body>
</html>
