' Holds log-on form input; attributes make user name and password required, mask the password and
' set field labels.
Imports System.ComponentModel.DataAnnotations
Imports System.Web.Security

#Region "Models"
Public Class LogOnModel
    <Required()> _
    <Display(Name:="User name")> _
    Public Property UserName() As String

    <Required()> _
    <DataType(DataType.Password)> _
    <Display(Name:="Password")> _
    Public Property Password() As String

    <Display(Name:="Remember me?")> _
    Public Property RememberMe() As Boolean
End Class
#End Region
