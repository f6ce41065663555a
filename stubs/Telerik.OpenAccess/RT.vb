' Stand-in for the ORM runtime: the class registry that the enhanced classes fill from their
' Shared Sub New, and the single-field object ids.
Imports System.Reflection
Imports Telerik.OpenAccess.SPI.dataobjects

Namespace Telerik.OpenAccess.RT

    Public NotInheritable Class PersistentClassesRegistry
        Private Shared ReadOnly registered As New System.Collections.Concurrent.ConcurrentDictionary(Of Type, Registration)()

        ''' <summary>
        ''' Keeps the class's fields in slot order (fields(i) is slot i) and its prototype.
        ''' </summary>
        Public Shared Sub RegisterType(ByVal type As Type, ByVal fields As FieldInfo(), ByVal parent As Type, ByVal prototype As PersistenceCapable)
            registered(type) = New Registration With {.Fields = fields, .Prototype = prototype}
        End Sub

        ''' <summary>
        ''' The registration of a class, after running its Shared Sub New.
        ''' </summary>
        Friend Shared Function [Get](ByVal type As Type) As Registration
            System.Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(type.TypeHandle)
            Return registered(type)
        End Function

        Friend Class Registration
            Public Fields As FieldInfo()
            Public Prototype As PersistenceCapable
        End Class
    End Class

End Namespace

Namespace Telerik.OpenAccess.RT.OID

    Public Class IntIdentity
        Private ReadOnly key As Integer

        Public Sub New(ByVal type As Type, ByVal key As Integer)
            Me.key = key
        End Sub

        Public Sub New(ByVal type As Type, ByVal key As String)
            Me.New(type, Integer.Parse(key, Globalization.CultureInfo.InvariantCulture))
        End Sub

        Public Function getKey() As Integer
            Return key
        End Function
    End Class

    Public Class StringIdentity
        Private ReadOnly key As String

        Public Sub New(ByVal type As Type, ByVal key As String)
            Me.key = key
        End Sub

        Public Function getKey() As String
            Return key
        End Function
    End Class

End Namespace
