<%@ Page Language="VB" Inherits="System.Web.Mvc.ViewPage" %>
<h1>Contact</h1>
<p><%: ViewData("Message") %></p>
