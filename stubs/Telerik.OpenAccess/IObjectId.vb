' Stand-in for the ORM runtime: the mark of an application-defined object id class.
Namespace Telerik.OpenAccess

    Public Interface IObjectId
    End Interface

End Namespace
