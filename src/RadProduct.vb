' Holds a product's id, name and description plus two lists of related users and messages, which
' start empty and are changed in place.
Imports System.Collections.Generic
Imports System
Public Class RadProduct

    Public Sub New()
	MyBase.new()
	' Messages gets its list here and _users gets one from its field initializer, so neither is
	' null after construction.
	Me._messages = new List(Of Message)()
	End Sub

	#Region "Persistent Members"

	''' <summary>
	''' Stays zero until assigned, since nothing here generates or checks it.
	''' </summary>
	Private _radProductId As Integer
    Private _name As String
    Private _description As String

#End Region    

#Region "Public Properties"

    Public Overridable Property RadProductId() As Integer
		Get
			Return Me._radProductId
		End Get
		Set		
			Me._radProductId = value
		End Set
	End Property

	Public Overridable Property Name() As String
		Get
			Return Me._name
		End Get
		Set		
			Me._name = value
		End Set
	End Property

	Public Overridable Property Description() As String
		Get
			Return Me._description
		End Get
		Set		
			Me._description = value
		End Set
	End Property


#End Region

#Region "Links"
    Private _users As IList(Of User) = New List(Of User)()
    Private _messages As IList(Of Message)

    ''' <summary>
    ''' There is no setter, so callers add or remove users on this returned list.
    ''' </summary>
    Public Overridable ReadOnly Property Users() As IList(Of User)
        Get
            Return _users
        End Get
    End Property

    Public Overridable ReadOnly Property Messages() As IList(Of Message)
        Get
            Return _messages
        End Get
    End Property
#End Region	

End Class
