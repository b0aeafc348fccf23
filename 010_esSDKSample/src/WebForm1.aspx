<%@ Page Language="C#" AutoEventWireup="false" CodeBehind="WebForm1.aspx.vb" Inherits="esSDKSample.WebForm1" %>
<!DOCTYPE html>
<html>
<head>
    <title>WebForm1</title>
</head>
<body>
    <form id="frmVeldaTix" method="post" runat="server">
        <asp:Label ID="Label1" runat="server"></asp:Label>
    </form>
</body>
</html>
