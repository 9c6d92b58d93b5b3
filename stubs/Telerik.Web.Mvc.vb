' Stand-in for Telerik's grid extensions, which no registry serves: only what the controllers call.
Imports System.Web.Mvc

Namespace Global.Telerik.Web.Mvc
    Public Class GridModel
        Public Sub New(ByVal rows As IEnumerable)
            Data = rows
            Total = rows.Cast(Of Object)().Count()
        End Sub

        Public Property Data() As IEnumerable
        Public Property Total() As Integer
    End Class

    ''' <summary>
    ''' Answers the grid's ajax request with the returned GridModel as JSON; other requests keep their result.
    ''' </summary>
    Public Class GridActionAttribute
        Inherits ActionFilterAttribute

        Public Overrides Sub OnActionExecuted(ByVal filterContext As ActionExecutedContext)
            Dim result = TryCast(filterContext.Result, ViewResult)
            If filterContext.HttpContext.Request.IsAjaxRequest() AndAlso result IsNot Nothing AndAlso TypeOf result.Model Is GridModel Then
                filterContext.Result = New JsonResult With {.Data = result.Model}
            End If
        End Sub
    End Class
End Namespace
