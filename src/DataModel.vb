''' <summary>
''' Parent and Child records; a Child links to its Parent through ParentId.
''' </summary>
Public Class Child
    Public Property ChildId() As Integer
    Public Property ParentId() As Integer
    Public Property Name() As String
End Class
Public Class Parent
    Public Property ParentId() As Integer
    Public Property Name() As String
End Class
