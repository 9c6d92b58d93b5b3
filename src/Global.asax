<%@ Application Inherits="TelrikGrid.MvcApplication" Language="VB" %>
