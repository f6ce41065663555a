''' <summary>
''' Plain data class that keeps a territory's string id and description in private fields, returned
''' and stored unchanged by Overridable properties that do no validation.
''' </summary>
Public Class Territory
    Private _territoryID As String
    Private _territoryDescription As String

    Public Overridable Property TerritoryID() As String
        Get
            Return Me._territoryID
        End Get
        Set
            Me._territoryID = Value
        End Set
    End Property

    Public Overridable Property TerritoryDescription() As String
        Get
            Return Me._territoryDescription
        End Get
        Set
            Me._territoryDescription = Value
        End Set
    End Property
End Class
