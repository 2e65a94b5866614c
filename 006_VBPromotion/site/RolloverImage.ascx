<%@ Control Language="C#" AutoEventWireup="false" Inherits="VBPromotion.RolloverImage" %>
<asp:LinkButton id="lnkButton1" runat="server" OnClick="ID_Click"><asp:Image id="Image1" runat="server" BorderWidth="0" AlternateText="" /></asp:LinkButton>
