<%@ Page Language="C#" AutoEventWireup="false" Inherits="PruebaCrystalWeb.wParametros" %>
<!DOCTYPE html>
<html>
<head><title>Parámetros del reporte</title></head>
<body>
	<form id="Form1" method="post" runat="server">
		<p>Usuario: <asp:TextBox id="txt_Usuario" runat="server" /></p>
		<p>Compañía: <asp:TextBox id="txt_IDcomp" runat="server" /></p>
		<p>Esquema: <asp:TextBox id="txt_Esquema" runat="server" /></p>
		<asp:Button id="Reporte" runat="server" Text="Reporte" />
	</form>
</body>
</html>
