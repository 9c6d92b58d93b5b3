<%@ Page Language="VB" Inherits="System.Web.Mvc.ViewPage" %>
<h1>Sorry, an error occurred while processing your request.</h1>
