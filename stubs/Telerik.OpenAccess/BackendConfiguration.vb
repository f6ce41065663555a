' Stand-in for the ORM runtime: names the database backend that a context talks to.
Namespace Telerik.OpenAccess

    Public Class BackendConfiguration
        Public Property Backend As String
    End Class

End Namespace
