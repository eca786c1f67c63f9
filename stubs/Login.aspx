<%@ Page Language="C#" AutoEventWireup="false" Inherits="Login" %>
<%-- Stand-in for the pharmacy's sign-in: it checks no password. The build copies it to the site's root. --%>
<!DOCTYPE html>
<html>
<head>
    <meta http-equiv="Content-Type" content="text/html; charset=utf-8" />
    <title>Sign in (stand-in)</title>
</head>
<body>
    <form method="post" action="Login.aspx">
        <p><label>Counter <input type="text" name="counter" value="C1" /></label></p>
        <p><label>Pharmacy code <input type="text" name="phcode" value="PH01" /></label></p>
        <p><label>Head office code <input type="text" name="hocode" value="HO01" /></label></p>
        <p><input type="submit" id="signIn" value="Sign in" /></p>
    </form>
</body>
</html>
