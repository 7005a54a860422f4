<%@ Application Inherits="PruebaCrystalWeb.Global" %>
