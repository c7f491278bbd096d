<%@ Page Language="vb" %>

<!DOCTYPE html>

<html xmlns="http://www.w3.org/1999/xhtml">
<head>
<title>Security Administrators Only</title>
</head>
<body>
    <div>The page you asked for needs a security administrator.</div>
</body>
</html>
