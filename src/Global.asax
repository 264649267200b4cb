<%@ Application Inherits="DrameNia.Global" %>
