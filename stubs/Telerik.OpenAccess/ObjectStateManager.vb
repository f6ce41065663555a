' Stand-in for the ORM runtime: the state manager of one enhanced object read by a context.
Imports System.Reflection
Imports Telerik.OpenAccess.Metadata
Imports Telerik.OpenAccess.SPI.dataobjects

Namespace Telerik.OpenAccess

    ''' <summary>
    ''' Holds the object's row and id. A field is put into the object on first use, through the
    ''' object's ReplaceField; a reference or list field loads its related rows then. Writes are
    ''' put into the object the same way and tracked as dirty by the field's name.
    ''' </summary>
    Friend Class ObjectStateManager
        Implements StateManager

        Private ReadOnly context As OpenAccessContext
        Private ReadOnly mapping As ClassMapping
        Private ReadOnly fields As FieldInfo()
        Private ReadOnly row As Dictionary(Of String, Object)
        Private ReadOnly oid As Object
        ''' <summary>
        ''' The manager's copy of each slot: what replacingXxxField hands to the object and what
        ''' providedXxxField records.
        ''' </summary>
        Private ReadOnly values As Object()
        Private ReadOnly loaded As Boolean()
        Private ReadOnly dirty As New HashSet(Of String)()

        Public Sub New(ByVal context As OpenAccessContext, ByVal mapping As ClassMapping, ByVal fields As FieldInfo(), ByVal row As Dictionary(Of String, Object), ByVal oid As Object)
            Me.context = context
            Me.mapping = mapping
            Me.fields = fields
            Me.row = row
            Me.oid = oid
            ReDim values(fields.Length - 1)
            ReDim loaded(fields.Length - 1)
        End Sub

        Private Function Load(ByVal pc As PersistenceCapable, ByVal slot As Integer) As Object
            Dim value As Object = context.ReadField(mapping.Fields(fields(slot).Name), fields(slot).FieldType, mapping, row, New Dictionary(Of String, Object)())
            Replace(pc, slot, value)
            Return value
        End Function

        Private Sub Replace(ByVal pc As PersistenceCapable, ByVal slot As Integer, ByVal value As Object)
            values(slot) = value
            pc.OpenAccessEnhancedReplaceField(slot)
            loaded(slot) = True
        End Sub

        Private Sub Store(ByVal pc As PersistenceCapable, ByVal slot As Integer, ByVal value As Object)
            Replace(pc, slot, value)
            dirty.Add(fields(slot).Name)
        End Sub

        Public Function isPersistent(ByVal pc As PersistenceCapable) As Boolean Implements StateManager.isPersistent
            Return True
        End Function

        ''' <summary>
        ''' The stand-in has no transactions.
        ''' </summary>
        Public Function isTransactional(ByVal pc As PersistenceCapable) As Boolean Implements StateManager.isTransactional
            Return False
        End Function

        ''' <summary>
        ''' Always False here, since every object this stub manages was read from an existing row;
        ''' the real runtime answers True for an object that was added to its context and not yet
        ''' committed.
        ''' </summary>
        Public Function isNew(ByVal pc As PersistenceCapable) As Boolean Implements StateManager.isNew
            Return False
        End Function

        ''' <summary>
        ''' Always False in this stub; the real runtime answers True once the object has been
        ''' deleted through its context and the deletion is not yet committed.
        ''' </summary>
        Public Function isDeleted(ByVal pc As PersistenceCapable) As Boolean Implements StateManager.isDeleted
            Return False
        End Function

        Public Function isDirty(ByVal pc As PersistenceCapable, ByVal fieldName As String) As Boolean Implements StateManager.isDirty
            Return dirty.Contains(fieldName)
        End Function

        Public Sub makeDirty(ByVal pc As PersistenceCapable, ByVal fieldName As String) Implements StateManager.makeDirty
            dirty.Add(fieldName)
        End Sub

        Public Function GetPersistenceManager(ByVal pc As PersistenceCapable) As SPI.IPersistenceManager Implements StateManager.GetPersistenceManager
            Return context
        End Function

        Public Function getObjectId(ByVal pc As PersistenceCapable) As Object Implements StateManager.getObjectId
            Return oid
        End Function

        Public Function getTransactionalObjectId(ByVal pc As PersistenceCapable) As Object Implements StateManager.getTransactionalObjectId
            Return oid
        End Function

        Public Function replacingStateManager(ByVal pc As PersistenceCapable, ByVal sm As StateManager) As StateManager Implements StateManager.replacingStateManager
            Return sm
        End Function

        ''' <summary>
        ''' Positive, so the object's getters and setters both go through this manager.
        ''' </summary>
        Public Function replacingFlags(ByVal pc As PersistenceCapable) As Short Implements StateManager.replacingFlags
            Return 1
        End Function

        Public Sub preSerialize(ByVal pc As PersistenceCapable) Implements StateManager.preSerialize
            For slot As Integer = 0 To fields.Length - 1
                If Not loaded(slot) Then Load(pc, slot)
            Next
        End Sub

        Public Function isLoaded(ByVal pc As PersistenceCapable, ByVal field As Integer) As Boolean Implements StateManager.isLoaded
            Return loaded(field)
        End Function

        Public Function getStringField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal current As String) As String Implements StateManager.getStringField
            Return CType(Load(pc, field), String)
        End Function

        Public Function getObjectField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal current As Object) As Object Implements StateManager.getObjectField
            Return Load(pc, field)
        End Function

        Public Function getShortField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal current As Short) As Short Implements StateManager.getShortField
            Return CType(Load(pc, field), Short)
        End Function

        Public Function getFloatField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal current As Single) As Single Implements StateManager.getFloatField
            Return CType(Load(pc, field), Single)
        End Function

        Public Function getDecimalField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal current As Decimal) As Decimal Implements StateManager.getDecimalField
            Return CType(Load(pc, field), Decimal)
        End Function

        Public Sub setStringField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal current As String, ByVal newValue As String) Implements StateManager.setStringField
            Store(pc, field, newValue)
        End Sub

        Public Sub setObjectField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal current As Object, ByVal newValue As Object) Implements StateManager.setObjectField
            Store(pc, field, newValue)
        End Sub

        Public Sub setIntField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal current As Integer, ByVal newValue As Integer) Implements StateManager.setIntField
            Store(pc, field, newValue)
        End Sub

        Public Sub setShortField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal current As Short, ByVal newValue As Short) Implements StateManager.setShortField
            Store(pc, field, newValue)
        End Sub

        Public Sub setFloatField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal current As Single, ByVal newValue As Single) Implements StateManager.setFloatField
            Store(pc, field, newValue)
        End Sub

        Public Sub setDecimalField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal current As Decimal, ByVal newValue As Decimal) Implements StateManager.setDecimalField
            Store(pc, field, newValue)
        End Sub

        Public Function replacingStringField(ByVal pc As PersistenceCapable, ByVal field As Integer) As String Implements StateManager.replacingStringField
            Return CType(values(field), String)
        End Function

        Public Function replacingObjectField(ByVal pc As PersistenceCapable, ByVal field As Integer) As Object Implements StateManager.replacingObjectField
            Return values(field)
        End Function

        Public Function replacingIntField(ByVal pc As PersistenceCapable, ByVal field As Integer) As Integer Implements StateManager.replacingIntField
            Return CType(values(field), Integer)
        End Function

        Public Function replacingShortField(ByVal pc As PersistenceCapable, ByVal field As Integer) As Short Implements StateManager.replacingShortField
            Return CType(values(field), Short)
        End Function

        Public Function replacingFloatField(ByVal pc As PersistenceCapable, ByVal field As Integer) As Single Implements StateManager.replacingFloatField
            Return CType(values(field), Single)
        End Function

        Public Function replacingDecimalField(ByVal pc As PersistenceCapable, ByVal field As Integer) As Decimal Implements StateManager.replacingDecimalField
            Return CType(values(field), Decimal)
        End Function

        Public Sub providedStringField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal value As String) Implements StateManager.providedStringField
            values(field) = value
        End Sub

        Public Sub providedObjectField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal value As Object) Implements StateManager.providedObjectField
            values(field) = value
        End Sub

        Public Sub providedIntField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal value As Integer) Implements StateManager.providedIntField
            values(field) = value
        End Sub

        Public Sub providedShortField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal value As Short) Implements StateManager.providedShortField
            values(field) = value
        End Sub

        Public Sub providedFloatField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal value As Single) Implements StateManager.providedFloatField
            values(field) = value
        End Sub

        Public Sub providedDecimalField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal value As Decimal) Implements StateManager.providedDecimalField
            values(field) = value
        End Sub
    End Class

End Namespace
