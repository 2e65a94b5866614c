<%@ Page Language="C#" %>
<html>
<head><title>ComponentOne</title></head>
<body><h1>ComponentOne</h1><p><a href="GetStarted.aspx">Back to Get Started</a></p></body>
</html>
