<%@ Page Language="C#" %>
<html>
<head><title>Rapid Evaluation</title></head>
<body><h1>Rapid Evaluation</h1><p><a href="../Welcome.aspx">Back to Welcome</a></p></body>
</html>
