' Stand-in for the ORM runtime: the context that opens a database and queries its classes.
Imports Telerik.OpenAccess.Metadata

Namespace Telerik.OpenAccess

    Public Class OpenAccessContext
        Implements SPI.IPersistenceManager

        Public Sub New(ByVal connection As String, ByVal backendConfiguration As BackendConfiguration, ByVal metadataSource As MetadataSource)
        End Sub

        Public Function GetAll(Of T)() As IQueryable(Of T)
            Throw New NotImplementedException()
        End Function
    End Class

End Namespace
