<%@ Page Language="VB" Inherits="System.Web.Mvc.ViewPage" %>
<h1>About</h1>
<p><%: ViewData("Message") %></p>
