' Holds a customer type's ID and description together with the customers linked to it, kept in a
' list that the class creates itself.
Imports System.ComponentModel

Public Class CustomerDemographic

    Private _customerTypeID As String
    Private _customerDesc As String
    Private _customers As IList(Of Customer)

    Public Sub New()
        ' Starting with an empty list means _customers is never Nothing, and callers change
        ' membership through the returned list because Customers has no setter.
        _customers = New List(Of Customer)
    End Sub

    Public Overridable Property CustomerTypeID() As String
        Get
            Return _customerTypeID
        End Get
        Set(ByVal value As String)
            _customerTypeID = value
        End Set
    End Property

    Public Overridable Property CustomerDesc() As String
        Get
            Return _customerDesc
        End Get
        Set(ByVal value As String)
            _customerDesc = value
        End Set
    End Property

    Public Overridable ReadOnly Property Customers() As IList(Of Customer)
        Get
            Return _customers
        End Get
    End Property


End Class
