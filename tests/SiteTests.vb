Imports System.ComponentModel.DataAnnotations
Imports System.Net
Imports Xunit

Public Class SiteTests
    ' Fetches a path from the served site; ajax POSTs as the grid does. An error status returns the body.
    Private Shared Function Fetch(ByVal path As String, Optional ByVal ajax As Boolean = False) As String
        Using client As New WebClient()
            Try
                If Not ajax Then Return client.DownloadString("http://127.0.0.1:8090" & path)
                ' This header makes IsAjaxRequest true, so a GridModel result becomes JSON;
                ' UploadString sends a POST with an empty body.
                client.Headers.Add("X-Requested-With", "XMLHttpRequest")
                Return client.UploadString("http://127.0.0.1:8090" & path, "")
            Catch e As WebException When e.Response IsNot Nothing
                ' Without this, an error status would throw before a test could check the error
                ' page's text.
                Return New IO.StreamReader(e.Response.GetResponseStream()).ReadToEnd()
            End Try
        End Using
    End Function

    <Fact()> Sub HomePageCallsBothGridActions()
        Dim page = Fetch("/")
        Assert.Contains("/Home/GetParents", page)
        Assert.Contains("/Home/GetChilds", page)
    End Sub

    <Fact()> Sub GetParentsAnswersGridRows()
        ' Total is the row count GridModel computes from Data, here 2.
        Assert.Equal("{""Data"":[{""ParentId"":1,""Name"":""AA""},{""ParentId"":2,""Name"":""BB""}],""Total"":2}", Fetch("/Home/GetParents", True))
    End Sub

    <Fact()> Sub GetChildsRowsCarryTheirParentId()
        Assert.Equal("{""Data"":[{""ChildId"":1,""ParentId"":2,""Name"":""AA""},{""ChildId"":2,""ParentId"":2,""Name"":""BB""}],""Total"":2}", Fetch("/Home/GetChilds/2", True))
    End Sub

    <Fact()> Sub AboutAndContactShowTheirMessages()
        Assert.Contains("Your quintessential app description page.", Fetch("/Home/About"))
        Assert.Contains("Your quintessential contact page.", Fetch("/Home/Contact"))
    End Sub

    <Fact()> Sub FailedActionShowsErrorView()
        ' No id segment is given, so the action fails and the error body returns through Fetch's
        ' catch.
        Assert.Contains("Sorry, an error occurred while processing your request.", Fetch("/Home/GetChilds"))
    End Sub

    <Fact()> Sub EmptyLogOnFailsBothRequiredFields()
        Dim model As New LogOnModel(), results As New List(Of ValidationResult)
        ' Passing True checks all properties; the next assertion also fixes the order of the two
        ' messages.
        Assert.False(Validator.TryValidateObject(model, New ValidationContext(model), results, True))
        Assert.Equal({"The User name field is required.", "The Password field is required."}, results.Select(Function(r) r.ErrorMessage))
    End Sub
End Class
