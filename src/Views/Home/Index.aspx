<%@ Page Language="VB" Inherits="System.Web.Mvc.ViewPage" %>
<h1>Parents</h1>
<table id="grid"></table>
<script>
function post(url, done) {
  var r = new XMLHttpRequest();
  r.open("POST", url);
  r.setRequestHeader("X-Requested-With", "XMLHttpRequest");
  r.onload = function () { JSON.parse(r.responseText).Data.forEach(done); };
  r.send();
}
post("<%= Url.Action("GetParents") %>", function (p) {
  var row = document.getElementById("grid").insertRow();
  row.insertCell().textContent = p.Name;
  var list = row.insertCell().appendChild(document.createElement("ul"));
  post("<%= Url.Action("GetChilds") %>/" + p.ParentId, function (c) {
    list.appendChild(document.createElement("li")).textContent = c.Name;
  });
});
</script>
