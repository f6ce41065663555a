Imports Telerik.OpenAccess
Imports System.Collections.Generic

Public Class Region
    Private _regionID As Integer
    Private _regionDescription As String
    Private _territories As IList(Of Territory)

    ''' <summary>
    ''' The constructor creates an empty territory list, so Territories returns an empty list rather
    ''' than Nothing on a fresh object.
    ''' </summary>
    Public Sub New()
        _territories = New List(Of Territory)()
    End Sub

    Public Overridable Property RegionID() As Integer
        Get
            Return Me._regionID
        End Get
        Set
            Me._regionID = Value
        End Set
    End Property

    Public Overridable Property RegionDescription() As String
        Get
            Return Me._regionDescription
        End Get
        Set
            Me._regionDescription = Value
        End Set
    End Property

    ''' <summary>
    ''' With no setter, callers change territories by adding to or removing from the returned list,
    ''' which is the instance held in the field.
    ''' </summary>
    Public Overridable ReadOnly Property Territories() As IList(Of Territory)
        Get
            Return Me._territories
        End Get
    End Property
End Class
