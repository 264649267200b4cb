<%@ Page AutoEventWireup="false" Inherits="DrameNia.error" %>
