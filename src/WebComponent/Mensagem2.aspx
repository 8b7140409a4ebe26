<%@ Page Language="C#" AutoEventWireup="false" Inherits="CyvaTec.Mensagem2" %>
<%@ Register Assembly="Telerik.Web.UI" Namespace="Telerik.Web.UI" TagPrefix="telerik" %>
<!DOCTYPE html>
<html>
<head>
    <title>Mensagem2</title>
</head>
<body>
    <form id="form1" runat="server">
        <telerik:RadScriptManager ID="RadScriptManager1" runat="server" />
        <telerik:RadEditor ID="RadEditor1" runat="server" />
    </form>
    <script type="text/javascript">
        var editor = document.getElementById("RadEditor1");
        editor.oninput = function () {
            var xhr = new XMLHttpRequest();
            xhr.open("POST", "../Destaques.wgx", true);
            xhr.setRequestHeader("Content-Type", "application/x-www-form-urlencoded");
            xhr.send("control=APB_contentorMensagem2&event=message&CaixaAtiva=2&messagetext=" + encodeURIComponent(editor.value));
        };
    </script>
</body>
</html>
