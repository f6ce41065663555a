' Stand-in for the ORM runtime: the mapping of the persistent classes to their tables.
Namespace Telerik.OpenAccess.Metadata

    Public MustInherit Class MetadataSource
    End Class

    Public Class XmlMetadataSource
        Inherits MetadataSource

        Public Shared Function FromAssemblyResource(ByVal resourceName As String) As XmlMetadataSource
            Return New XmlMetadataSource()
        End Function
    End Class

End Namespace
