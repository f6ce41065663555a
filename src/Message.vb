' Holds one message record: an id, title, text, timestamp, sender and receiver strings, plus a
' product and a user, each kept both as an integer key and as an object reference. Every property
' is an Overridable get/set over its own private field with no validation, so the class only
' stores values and enforces no rules. Callers must keep each key in step with its reference,
' because nothing here links them. Option Strict Off allows implicit narrowing conversions
' anywhere in the class.
#Region "Imports statements"
Option Strict Off
 
Imports System
Imports ClassLibrary2.User
Imports ClassLibrary2.RadProduct
Imports Telerik.OpenAccess
Imports Telerik.OpenAccess.Metadata
Imports Telerik.OpenAccess.Metadata.Fluent
Imports Telerik.OpenAccess.Metadata.Fluent.Advanced
Imports Telerik.OpenAccess.FetchOptimization


#End Region
 
#Region "Class Message"
Partial Public Class Message
    ''' <summary>
    ''' Does nothing, so a new instance starts with integers at 0, strings and object references at
    ''' Nothing, and the date at the Date type's default value.
    ''' </summary>
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1019:DefineAccessorsForAttributeArguments")> _
    Public Sub New()
        
    End Sub
    
    Public Overridable Property MessageId() As Integer
        Get
            
            Return Me._messageId
        
        End Get
        
        Set(ByVal value As Integer)
            
            Me._messageId = value
        
        End Set
        
    End Property
    
    Public Overridable Property Text() As String
        Get
            
            Return Me._text
        
        End Get
        
        Set(ByVal value As String)
            
            Me._text = value
        
        End Set
        
    End Property
    
    ''' <summary>
    ''' The value is stored exactly as given, with no range or time-zone handling.
    ''' </summary>
    Public Overridable Property _Date() As Date
        Get
            
            Return Me.__date
        
        End Get
        
        Set(ByVal value As Date)
            
            Me.__date = value
        
        End Set
        
    End Property
    
    Public Overridable Property Title() As String
        Get
            
            Return Me._title
        
        End Get
        
        Set(ByVal value As String)
            
            Me._title = value
        
        End Set
        
    End Property
    
    Public Overridable Property Sender() As String
        Get
            
            Return Me._sender
        
        End Get
        
        Set(ByVal value As String)
            
            Me._sender = value
        
        End Set
        
    End Property
    
    Public Overridable Property Receiver() As String
        Get
            
            Return Me._receiver
        
        End Get
        
        Set(ByVal value As String)
            
            Me._receiver = value
        
        End Set
        
    End Property
    
    ''' <summary>
    ''' Setting this key leaves RadProduct untouched, so the key and the referenced object can
    ''' disagree.
    ''' </summary>
    Public Overridable Property RadProductId() As Integer
        Get
            
            Return Me._radProductId
        
        End Get
        
        Set(ByVal value As Integer)
            
            Me._radProductId = value
        
        End Set
        
    End Property
    
    ''' <summary>
    ''' Setting this key leaves User untouched, so the key and the referenced object can disagree.
    ''' </summary>
    Public Overridable Property UserId() As Integer
        Get
            
            Return Me._userId
        
        End Get
        
        Set(ByVal value As Integer)
            
            Me._userId = value
        
        End Set
        
    End Property
    
    ''' <summary>
    ''' Assigning an object here does not update RadProductId.
    ''' </summary>
    Public Overridable Property RadProduct() As RadProduct
        Get
            
            Return Me._radProduct
        
        End Get
        
        Set(ByVal value As RadProduct)
            
            Me._radProduct = value
        
        End Set
        
    End Property
    
    ''' <summary>
    ''' Assigning an object here does not update UserId.
    ''' </summary>
    Public Overridable Property User() As User
        Get
            
            Return Me._user
        
        End Get
        
        Set(ByVal value As User)
            
            Me._user = value
        
        End Set
        
    End Property
    
#Region "Private variables"
    
    ''' <summary>
    ''' Each field backs exactly one property above and is not touched anywhere else in this part of
    ''' the class.
    ''' </summary>
    Private _messageId As Integer
    Private _text As String
    Private __date As Date
    Private _title As String
    Private _sender As String
    Private _receiver As String
    Private _radProductId As Integer
    Private _userId As Integer
    Private _radProduct As RadProduct
    Private _user As User
    
#End Region
    
End Class

#End Region
