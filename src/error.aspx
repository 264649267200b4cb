<%@ Page Inherits="DrameNia.error" %>
