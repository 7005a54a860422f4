<%@ Page Language="C#" AutoEventWireup="false" Inherits="PruebaCrystalWeb.wImpresionReporte" %>
<%@ Register TagPrefix="CR" Namespace="CrystalDecisions.Web" Assembly="CrystalDecisions" %>
<!DOCTYPE html>
<html>
<head><title>Impresión del reporte</title></head>
<body>
	<form id="Form1" method="post" runat="server">
		<h1><asp:Label id="ClblTitulo1" runat="server" Text="Reporte" /></h1>
		<p>
			<asp:DropDownList id="ddl_Formato" runat="server">
				<asp:ListItem Value="5">PDF</asp:ListItem>
				<asp:ListItem Value="4">Excel</asp:ListItem>
			</asp:DropDownList>
			<asp:Button id="btn_Desacargar" runat="server" Text="Descargar" />
			<asp:LinkButton id="LinkButton1" runat="server">prueba.doc</asp:LinkButton>
		</p>
		<p><asp:Label id="lbl_Mensaje" runat="server" /></p>
		<CR:CrystalReportViewer id="crv_General" runat="server" />
	</form>
</body>
</html>
