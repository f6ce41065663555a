''' <summary>
''' Plain data class that keeps a category's integer id and name in private fields, returned and
''' stored unchanged by Overridable properties with no checks.
''' </summary>
Public Class Category
    Private _categoryID As Integer
    Private _categoryName As String

    Public Overridable Property CategoryID() As Integer
        Get
            Return Me._categoryID
        End Get
        Set
            Me._categoryID = Value
        End Set
    End Property

    Public Overridable Property CategoryName() As String
        Get
            Return Me._categoryName
        End Get
        Set
            Me._categoryName = Value
        End Set
    End Property
End Class
