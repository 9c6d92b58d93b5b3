' Serves the site's pages and feeds fixed sample data to a Telerik grid: GetParents returns two
' parents, and GetChilds returns two children stamped with the requested parent id, so every
' parent row expands to the same children.
Imports System.Web.Mvc
Imports Telerik.Web.Mvc

Public Class HomeController
    Inherits System.Web.Mvc.Controller

    Function Index() As ActionResult
        Return View()
    End Function

    ''' <summary>
    ''' GridAction turns the returned GridModel into grid data when the grid calls by ajax.
    ''' </summary>
    <GridAction()> _
    Function GetParents() As ActionResult
        Dim parentList As New List(Of Parent)
        parentList.Add(New Parent With {.ParentId = 1, .Name = "AA"})
        parentList.Add(New Parent With {.ParentId = 2, .Name = "BB"})
        Return View(New GridModel(parentList))
    End Function

    <GridAction()> _
    Function GetChilds(ByVal id As Integer) As ActionResult
        Dim childList As New List(Of Child)
        ' For id 2, both children get ParentId 2.
        childList.Add(New Child With {.ChildId = 1, .ParentId = id, .Name = "AA"})
        childList.Add(New Child With {.ChildId = 2, .ParentId = id, .Name = "BB"})
        Return View(New GridModel(childList))
    End Function

    Function About() As ActionResult
        ViewData("Message") = "Your quintessential app description page."

        Return View()
    End Function

    Function Contact() As ActionResult
        ViewData("Message") = "Your quintessential contact page."

        Return View()
    End Function
End Class
