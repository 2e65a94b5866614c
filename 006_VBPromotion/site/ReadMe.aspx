<%@ Page Language="C#" AutoEventWireup="false" Inherits="VBPromotion.ReadMe" %>
<html>
<head><title>Visual Basic .NET 2003 Resource Kit - Read Me</title></head>
<body>
  <h1>Read Me</h1>
  <p>Pick a task on the Get Started page, then a category, to list its content. Content marked as
  being on the CD opens from the Resource Kit CD; the other items open from this site.</p>
  <p><a href="Welcome.aspx">Welcome</a></p>
</body>
</html>
