' Stand-in for the ORM runtime: the interfaces between the runtime and the enhanced classes, with
' only the members that src/ calls or implements.
Namespace Telerik.OpenAccess.SPI

    ''' <summary>
    ''' What an enhanced object's GetPersistenceManager answers: the context that read it.
    ''' </summary>
    Public Interface IPersistenceManager
    End Interface

End Namespace

Namespace Telerik.OpenAccess.SPI.dataobjects

    ''' <summary>
    ''' Implemented by the enhanced classes. Field numbers are the slots in which the class
    ''' registered its fields with PersistentClassesRegistry.
    ''' </summary>
    Public Interface PersistenceCapable
        Function OpenAccessEnhancedIsPersistent() As Boolean
        Function OpenAccessEnhancedIsTransactional() As Boolean
        Function OpenAccessEnhancedIsNew() As Boolean
        Function OpenAccessEnhancedIsDirty(ByVal fieldName As String) As Boolean
        Function OpenAccessEnhancedIsDeleted() As Boolean
        Sub OpenAccessEnhancedMakeDirty(ByVal fieldName As String)
        Function OpenAccessEnhancedGetPersistenceManager() As IPersistenceManager
        Function OpenAccessEnhancedGetObjectId() As Object
        Function OpenAccessEnhancedGetTransactionalObjectId() As Object
        Sub OpenAccessEnhancedReplaceStateManager(ByVal sm As StateManager)
        Sub OpenAccessEnhancedReplaceField(ByVal fieldNumber As Integer)
        Sub OpenAccessEnhancedProvideField(ByVal fieldNumber As Integer)
        Sub OpenAccessEnhancedCopyField(ByVal fieldNumber As Integer)
        Sub OpenAccessEnhancedPreSerialize()
        Sub OpenAccessEnhancedReplaceFlags()
        Sub OpenAccessEnhancedReplaceFields(ByVal fieldNumbers As Integer())
        Sub OpenAccessEnhancedProvideFields(ByVal fieldNumbers As Integer())
        Sub OpenAccessEnhancedCopyFields(ByVal source As Object, ByVal fieldNumbers As Integer())
        Sub OpenAccessEnhancedCopyKeyFieldsToObjectId(ByVal oid As Object)
        Sub OpenAccessEnhancedCopyKeyFieldsToObjectId(ByVal supplier As ObjectIdFieldSupplier, ByVal oid As Object)
        Sub OpenAccessEnhancedCopyKeyFieldsFromObjectId(ByVal oid As Object)
        Sub OpenAccessEnhancedCopyKeyFieldsFromObjectId(ByVal consumer As ObjectIdFieldConsumer, ByVal oid As Object)
        Function OpenAccessEnhancedNewObjectIdInstance() As Object
        Function OpenAccessEnhancedNewObjectIdInstance(ByVal key As String) As Object
        Function OpenAccessEnhancedNewInstance(ByVal sm As StateManager, ByVal oid As Object) As PersistenceCapable
        Function OpenAccessEnhancedNewInstance(ByVal sm As StateManager) As PersistenceCapable
    End Interface

    ''' <summary>
    ''' The runtime's side of an enhanced object: loads, stores and tracks its fields by slot.
    ''' </summary>
    Public Interface StateManager
        Function isPersistent(ByVal pc As PersistenceCapable) As Boolean
        Function isTransactional(ByVal pc As PersistenceCapable) As Boolean
        Function isNew(ByVal pc As PersistenceCapable) As Boolean
        Function isDirty(ByVal pc As PersistenceCapable, ByVal fieldName As String) As Boolean
        Function isDeleted(ByVal pc As PersistenceCapable) As Boolean
        Sub makeDirty(ByVal pc As PersistenceCapable, ByVal fieldName As String)
        Function GetPersistenceManager(ByVal pc As PersistenceCapable) As IPersistenceManager
        Function getObjectId(ByVal pc As PersistenceCapable) As Object
        Function getTransactionalObjectId(ByVal pc As PersistenceCapable) As Object
        Function replacingStateManager(ByVal pc As PersistenceCapable, ByVal sm As StateManager) As StateManager
        Function replacingFlags(ByVal pc As PersistenceCapable) As Short
        Sub preSerialize(ByVal pc As PersistenceCapable)
        Function isLoaded(ByVal pc As PersistenceCapable, ByVal field As Integer) As Boolean

        Function getStringField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal current As String) As String
        Function getObjectField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal current As Object) As Object
        Function getShortField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal current As Short) As Short
        Function getFloatField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal current As Single) As Single
        Function getDecimalField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal current As Decimal) As Decimal

        Sub setStringField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal current As String, ByVal newValue As String)
        Sub setObjectField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal current As Object, ByVal newValue As Object)
        Sub setIntField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal current As Integer, ByVal newValue As Integer)
        Sub setShortField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal current As Short, ByVal newValue As Short)
        Sub setFloatField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal current As Single, ByVal newValue As Single)
        Sub setDecimalField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal current As Decimal, ByVal newValue As Decimal)

        Function replacingStringField(ByVal pc As PersistenceCapable, ByVal field As Integer) As String
        Function replacingObjectField(ByVal pc As PersistenceCapable, ByVal field As Integer) As Object
        Function replacingIntField(ByVal pc As PersistenceCapable, ByVal field As Integer) As Integer
        Function replacingShortField(ByVal pc As PersistenceCapable, ByVal field As Integer) As Short
        Function replacingFloatField(ByVal pc As PersistenceCapable, ByVal field As Integer) As Single
        Function replacingDecimalField(ByVal pc As PersistenceCapable, ByVal field As Integer) As Decimal

        Sub providedStringField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal value As String)
        Sub providedObjectField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal value As Object)
        Sub providedIntField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal value As Integer)
        Sub providedShortField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal value As Short)
        Sub providedFloatField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal value As Single)
        Sub providedDecimalField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal value As Decimal)
    End Interface

    Public Interface ObjectIdFieldSupplier
    End Interface

    Public Interface ObjectIdFieldConsumer
    End Interface

End Namespace
