' Holds one user's identity and contact data plus two related collections, messages and products.
' Scalar properties are plain get/set wrappers over private fields, while the collections are
' exposed read-only and edited in place.
Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports Telerik.OpenAccess

Public Class User
    Private _userId As Integer
    Private _name As String
    Private _email As String
    Private _image As String
    Private _messages As IList(Of Message)
    Private _radProducts As IList(Of RadProduct)

    ''' <summary>
    ''' Both lists are created here so Messages and RadProducts never return Nothing on a new
    ''' instance, and with no setters these are the lists the object keeps.
    ''' </summary>
    Public Sub New()
        Me._messages = New List(Of Message)()
        Me._radProducts = New List(Of RadProduct)()
    End Sub

    Public Overridable Property UserId() As Integer
        Get
            Return Me._userId
        End Get
        Set(ByVal value As Integer)
            Me._userId = value
        End Set
    End Property

    Public Overridable Property Name() As String
        Get
            Return Me._name
        End Get
        Set(ByVal value As String)
            Me._name = value
        End Set
    End Property

    Public Overridable Property Email() As String
        Get
            Return Me._email
        End Get
        Set(ByVal value As String)
            Me._email = value
        End Set
    End Property

    Public Overridable Property Image() As String
        Get
            Return Me._image
        End Get
        Set(ByVal value As String)
            Me._image = value
        End Set
    End Property

    ''' <summary>
    ''' Hands out the stored list itself, so adding or removing items through it changes this user's
    ''' messages directly.
    ''' </summary>
    Public Overridable ReadOnly Property Messages() As IList(Of Message)
        Get
            Return Me._messages
        End Get
    End Property

    Public Overridable ReadOnly Property RadProducts() As IList(Of RadProduct)
        Get
            Return Me._radProducts
        End Get
    End Property
End Class
