' Stand-in for the ORM runtime: the mapping of the persistent classes to their tables.
Imports System.Reflection
Imports System.Runtime.CompilerServices

Namespace Telerik.OpenAccess.Metadata

    Public MustInherit Class MetadataSource
        ''' <summary>
        ''' Each mapped class by its full name.
        ''' </summary>
        Friend ReadOnly Classes As New Dictionary(Of String, ClassMapping)()
    End Class

    Public Class XmlMetadataSource
        Inherits MetadataSource

        ''' <summary>
        ''' Reads the mapping embedded under resourceName in the assembly that calls this method.
        ''' </summary>
        <MethodImpl(MethodImplOptions.NoInlining)>
        Public Shared Function FromAssemblyResource(ByVal resourceName As String) As XmlMetadataSource
            Dim caller As Assembly = Assembly.GetCallingAssembly()
            Using stream As IO.Stream = caller.GetManifestResourceStream(resourceName)
                If stream Is Nothing Then
                    Throw New ArgumentException("The assembly " & caller.GetName().Name & " has no resource named " & resourceName & ".", NameOf(resourceName))
                End If
                Return New XmlMetadataSource(XDocument.Load(stream))
            End Using
        End Function

        ''' <summary>
        ''' The format, one class element a mapped class:
        '''   &lt;mapping&gt;
        '''     &lt;class name="Namespace.Class" table="Table"&gt;
        '''       &lt;field name="_field" column="Column" key="true" /&gt;   a persistent field, key="true" on each key field, in key order
        '''       &lt;reference name="_field" column="Column" /&gt;   the object whose key is this row's Column
        '''       &lt;list name="_field" column="Column" /&gt;   the objects whose Column is this row's key
        '''       &lt;list name="_field" link="Link" column="Column" linkColumn="OtherColumn" /&gt;
        '''           the objects whose key stands in Link.OtherColumn beside this row's key in Link.Column
        '''     &lt;/class&gt;
        '''   &lt;/mapping&gt;
        ''' The class of a reference or list is the field's type, or the type of the list's items.
        ''' </summary>
        Private Sub New(ByVal document As XDocument)
            For Each element As XElement In document.Root.Elements("class")
                Dim mapping As New ClassMapping With {.Table = element.@table}
                For Each fieldElement As XElement In element.Elements()
                    Dim field As New FieldMapping With {
                        .Kind = fieldElement.Name.LocalName,
                        .Column = fieldElement.@column,
                        .IsKey = fieldElement.@key = "true",
                        .Link = fieldElement.@link,
                        .LinkColumn = fieldElement.@linkColumn}
                    mapping.Fields(fieldElement.@name) = field
                    If field.IsKey Then mapping.Keys.Add(field)
                Next
                Classes(element.@name) = mapping
            Next
        End Sub
    End Class

    Friend Class ClassMapping
        Public Table As String
        Public ReadOnly Fields As New Dictionary(Of String, FieldMapping)()
        Public ReadOnly Keys As New List(Of FieldMapping)()
    End Class

    Friend Class FieldMapping
        ''' <summary>
        ''' "field", "reference" or "list".
        ''' </summary>
        Public Kind As String
        Public Column As String
        Public IsKey As Boolean
        Public Link As String
        Public LinkColumn As String
    End Class

End Namespace
