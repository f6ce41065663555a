' Shipper is a persistent record with four managed fields: company name, orders, phone and shipper
' ID. Its public properties send every read and write through shared accessor functions that check
' for an attached state manager. With no manager, the accessors use the private fields directly.
' With a manager, they pass it a slot number (0 to 3 plus the inherited count) so it can supply
' unloaded values and see each write. The manager works in the other direction through
' ReplaceField, ProvideField and the identity methods, which use the same slot numbers and move
' the shipper ID into and out of an IntIdentity. The shared constructor registers the fields in
' slot order, so slot numbers in the accessors, the Select Case branches and the infos array must
' stay in step.
Imports Telerik.OpenAccess
Imports Telerik.OpenAccess.SPI
Imports Telerik.OpenAccess.RT.OID
Imports System.Reflection
Imports Telerik.OpenAccess.RT
<System.Serializable()>
Public Class Shipper
    Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable

#Region "Persistent fields"
''' <summary>
''' Slot 3, the key field; it is copied to and from IntIdentity objects by the identity methods
''' below.
''' </summary>
Private _shipperID As Integer
''' <summary>
''' Slot 0 in every accessor, Select Case branch and the infos array.
''' </summary>
Private _companyName As String
''' <summary>
''' Slot 2.
''' </summary>
Private _phone As String
''' <summary>
''' Slot 1; a reference to an Order list that the manager can supply or replace as a whole object
''' field.
''' </summary>
Private _orders As System.Collections.Generic.IList(Of Order)

#End Region

''' <summary>
''' Nothing in this class assigns it, so it keeps the default 0 and each slot index equals the local
''' number, for example 2 + 0 = 2 for phone.
''' </summary>
Private Shared ReadOnly OpenAccessEnhancedInheritedFieldCount As Integer

''' <summary>
''' Not serialized, so a deserialized copy has no manager, and every accessor then falls back to the
''' raw fields.
''' </summary>
<System.NonSerialized()>
Protected OpenAccessEnhancedStateManager As Telerik.OpenAccess.SPI.dataobjects.StateManager

''' <summary>
''' Also not serialized, so a deserialized copy starts at 0. String getters consult the manager only
''' when this is above 0, but string setters do so for any non-zero value, so a negative value sends
''' writes to the manager while reads use the raw field.
''' </summary>
<System.NonSerialized()>
Protected OpenAccessEnhancedFlags As Short

''' <summary>
''' Must equal the number of managed fields, 4, which is also the length of infos.
''' </summary>
Private Shared ReadOnly OpenAccessEnhancedSlotCount As Integer

Public Sub New()
    ' Goes through the setter, but a new object has no manager yet, so this just stores an empty
    ' List, and Orders starts out non-Nothing.
    OpenAccessEnhancedSet_orders(Me, New System.Collections.Generic.List(Of Order)())
End Sub

#Region "Persistent Property Getters and Setters"
Public Overridable Property ShipperID() As Integer
    Get
        Return OpenAccessEnhancedGet_shipperID(Me)
    End Get
    Set(ByVal value As Integer)
        OpenAccessEnhancedSet_shipperID(Me, value)
    End Set
End Property

Public Overridable Property CompanyName() As String
    Get
        Return OpenAccessEnhancedGet_companyName(Me)
    End Get
    Set(ByVal value As String)
        OpenAccessEnhancedSet_companyName(Me, value)
    End Set
End Property

Public Overridable Property Phone() As String
    Get
        Return OpenAccessEnhancedGet_phone(Me)
    End Get
    Set(ByVal value As String)
        OpenAccessEnhancedSet_phone(Me, value)
    End Set
End Property

''' <summary>
''' The reference itself can be replaced only through the shared setter or by the manager; callers
''' change the list's contents.
''' </summary>
Public Overridable ReadOnly Property Orders() As System.Collections.Generic.IList(Of Order)
    Get
        Return OpenAccessEnhancedGet_orders(Me)
    End Get
End Property

#End Region

#Region "OpenAccessEnhancedInterface Implementation"
#Region "OpenAccess stateManager field and property"
<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
Public Function OpenAccessEnhancedIsPersistent() As Boolean Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedIsPersistent
    ' With no manager, each state query in this region answers False or Nothing rather than asking
    ' one.
    If (OpenAccessEnhancedStateManager Is Nothing) Then
        Return False
    End If
    Return OpenAccessEnhancedStateManager.isPersistent(Me)
End Function

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
Public Function OpenAccessEnhancedIsTransactional() As Boolean Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedIsTransactional
    If (OpenAccessEnhancedStateManager Is Nothing) Then
        Return False
    End If
    Return OpenAccessEnhancedStateManager.isTransactional(Me)
End Function

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
Public Function OpenAccessEnhancedIsNew() As Boolean Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedIsNew
    If (OpenAccessEnhancedStateManager Is Nothing) Then
        Return False
    End If
    Return OpenAccessEnhancedStateManager.isNew(Me)
End Function

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
Public Function OpenAccessEnhancedIsDirty(ByVal fieldName As String) As Boolean Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedIsDirty
    If (OpenAccessEnhancedStateManager Is Nothing) Then
        Return False
    End If
    ' The field name is passed through unchanged; this class does not map it to a slot number.
    Return OpenAccessEnhancedStateManager.isDirty(Me, fieldName)
End Function

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
Public Function OpenAccessEnhancedIsDeleted() As Boolean Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedIsDeleted
    If (OpenAccessEnhancedStateManager Is Nothing) Then
        Return False
    End If
    Return OpenAccessEnhancedStateManager.isDeleted(Me)
End Function

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
Public Sub OpenAccessEnhancedMakeDirty(ByVal fieldName As String) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedMakeDirty
    ' With no manager the request is dropped, so marking a field dirty on a transient object has
    ' no effect.
    If (OpenAccessEnhancedStateManager Is Nothing) Then
        Return
    End If
    OpenAccessEnhancedStateManager.makeDirty(Me, fieldName)
End Sub

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
Public Function OpenAccessEnhancedGetPersistenceManager() As Telerik.OpenAccess.SPI.IPersistenceManager Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedGetPersistenceManager
    If (OpenAccessEnhancedStateManager Is Nothing) Then
        Return Nothing
    End If
    Return OpenAccessEnhancedStateManager.GetPersistenceManager(Me)
End Function

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
Public Function OpenAccessEnhancedGetObjectId() As Object Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedGetObjectId
    If (OpenAccessEnhancedStateManager Is Nothing) Then
        Return Nothing
    End If
    Return OpenAccessEnhancedStateManager.getObjectId(Me)
End Function

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
Public Function OpenAccessEnhancedGetTransactionalObjectId() As Object Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedGetTransactionalObjectId
    If (OpenAccessEnhancedStateManager Is Nothing) Then
        Return Nothing
    End If
    Return OpenAccessEnhancedStateManager.getTransactionalObjectId(Me)
End Function
#End Region

#Region "InternalAccessors of the Class"
<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
Public Shared Function OpenAccessEnhancedGet_companyName(ByVal instance As Shipper) As String
    Dim stateManager As Telerik.OpenAccess.SPI.dataobjects.StateManager
    ' The manager is asked only when all three hold: flags above 0, a manager attached, and slot 0
    ' not yet loaded. The current raw value is passed along, and the manager's result is returned.
    ' Otherwise the raw field is returned as it stands.
    If instance.OpenAccessEnhancedFlags > 0 Then
        stateManager = instance.OpenAccessEnhancedStateManager
        If Not stateManager Is Nothing Then
            Dim index As Integer = 0 + OpenAccessEnhancedInheritedFieldCount
            If (Not stateManager.isLoaded(instance, index)) Then
                Return stateManager.getStringField(instance, index, instance._companyName)
            End If
        End If
    End If
    Return instance._companyName
End Function

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
Public Shared Sub OpenAccessEnhancedSet_companyName(ByVal instance As Shipper, ByVal value As String)
    Dim stateManager As Telerik.OpenAccess.SPI.dataobjects.StateManager
    ' Any non-zero flags with an attached manager hand the write to the manager with slot 0 and
    ' the old and new values. The early Return means this method does not assign the field itself
    ' on that path.
    If Not instance.OpenAccessEnhancedFlags = 0 Then
        stateManager = instance.OpenAccessEnhancedStateManager
        If Not stateManager Is Nothing Then
            stateManager.setStringField(instance, 0 + OpenAccessEnhancedInheritedFieldCount, instance._companyName, value)
            Return
        End If
    End If
    instance._companyName = value
End Sub

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
Public Shared Function OpenAccessEnhancedGet_orders(ByVal instance As Shipper) As System.Collections.Generic.IList(Of Order)
    Dim stateManager As Telerik.OpenAccess.SPI.dataobjects.StateManager
    ' Unlike the string getters, this does not check the flags, so an attached manager is
    ' consulted whenever slot 1 is not loaded.
    stateManager = instance.OpenAccessEnhancedStateManager
    If Not stateManager Is Nothing Then
        Dim index As Integer = 1 + OpenAccessEnhancedInheritedFieldCount
        If (Not stateManager.isLoaded(instance, index)) Then
            ' The manager returns Object. A value that is not an IList(Of Order) makes CType throw
            ' InvalidCastException, while Nothing passes through.
            Return CType(stateManager.getObjectField(instance, index, instance._orders), System.Collections.Generic.IList(Of Order))
        End If
    End If
    Return instance._orders
End Function

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
Public Shared Sub OpenAccessEnhancedSet_orders(ByVal instance As Shipper, ByVal value As System.Collections.Generic.IList(Of Order))
    Dim stateManager As Telerik.OpenAccess.SPI.dataobjects.StateManager
    stateManager = instance.OpenAccessEnhancedStateManager
    ' No flags check here either: any attached manager takes the write for slot 1.
    If Not stateManager Is Nothing Then
        stateManager.setObjectField(instance, 1 + OpenAccessEnhancedInheritedFieldCount, instance._orders, value)
        Return
    End If
    instance._orders = value
End Sub

''' <summary>
''' Same steps as the company name getter, using slot 2 and the _phone field.
''' </summary>
<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
Public Shared Function OpenAccessEnhancedGet_phone(ByVal instance As Shipper) As String
    Dim stateManager As Telerik.OpenAccess.SPI.dataobjects.StateManager
    If instance.OpenAccessEnhancedFlags > 0 Then
        stateManager = instance.OpenAccessEnhancedStateManager
        If Not stateManager Is Nothing Then
            Dim index As Integer = 2 + OpenAccessEnhancedInheritedFieldCount
            If (Not stateManager.isLoaded(instance, index)) Then
                Return stateManager.getStringField(instance, index, instance._phone)
            End If
        End If
    End If
    Return instance._phone
End Function

''' <summary>
''' Same steps as the company name setter, using slot 2.
''' </summary>
<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
Public Shared Sub OpenAccessEnhancedSet_phone(ByVal instance As Shipper, ByVal value As String)
    Dim stateManager As Telerik.OpenAccess.SPI.dataobjects.StateManager
    If Not instance.OpenAccessEnhancedFlags = 0 Then
        stateManager = instance.OpenAccessEnhancedStateManager
        If Not stateManager Is Nothing Then
            stateManager.setStringField(instance, 2 + OpenAccessEnhancedInheritedFieldCount, instance._phone, value)
            Return
        End If
    End If
    instance._phone = value
End Sub

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
Public Shared Function OpenAccessEnhancedGet_shipperID(ByVal instance As Shipper) As Integer
    ' Reads the field with no manager check, so the key is always taken from the field as it
    ' stands.
    Return instance._shipperID
End Function

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
Public Shared Sub OpenAccessEnhancedSet_shipperID(ByVal instance As Shipper, ByVal value As Integer)
    Dim stateManager As Telerik.OpenAccess.SPI.dataobjects.StateManager
    stateManager = instance.OpenAccessEnhancedStateManager
    ' Writes to the key go to an attached manager as slot 3, whatever the flags are; only a
    ' detached object assigns the field directly.
    If Not stateManager Is Nothing Then
        stateManager.setIntField(instance, 3 + OpenAccessEnhancedInheritedFieldCount, instance._shipperID, value)
        Return
    End If
    instance._shipperID = value
End Sub
#End Region

#Region "PersistenceCapable methods"
<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
Public Overridable Sub OpenAccessEnhancedReplaceStateManager(ByVal sm As Telerik.OpenAccess.SPI.dataobjects.StateManager) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedReplaceStateManager
    ' An existing manager is asked through replacingStateManager to decide the new manager, so it
    ' can see or refuse the change. The manager is set directly only when none is attached.
    If (Not OpenAccessEnhancedStateManager Is Nothing) Then
        OpenAccessEnhancedStateManager = OpenAccessEnhancedStateManager.replacingStateManager(Me, sm)
    Else
        OpenAccessEnhancedStateManager = sm
    End If
End Sub

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
Public Overridable Sub OpenAccessEnhancedReplaceField(ByVal fieldNumber As Integer) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedReplaceField
    ' Maps the manager's absolute field number to a local slot. For example, 2 loads _phone from
    ' the manager, while 4 or -1 reaches Case Else and throws. A manager must already be attached,
    ' or the branch calls fail with NullReferenceException.
    Select Case fieldNumber - OpenAccessEnhancedInheritedFieldCount
        Case 0
            Me._companyName = OpenAccessEnhancedStateManager.replacingStringField(Me, fieldNumber)
        Case 1
            ' The result goes through CType, so the manager must return Nothing or an IList(Of
            ' Order).
            Me._orders = CType(OpenAccessEnhancedStateManager.replacingObjectField(Me, fieldNumber), System.Collections.Generic.IList(Of Order))
        Case 2
            Me._phone = OpenAccessEnhancedStateManager.replacingStringField(Me, fieldNumber)
        Case 3
            ' Writes the key field straight from the manager. This bypasses the shipper ID setter,
            ' so the manager is not told about its own change.
            Me._shipperID = OpenAccessEnhancedStateManager.replacingIntField(Me, fieldNumber)
        Case Else
            Throw New System.MemberAccessException("Internal error: struct slot access (replaceField_invalidSlotNumber, slot=-1)")
    End Select
End Sub

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
Public Overridable Sub OpenAccessEnhancedProvideField(ByVal fieldNumber As Integer) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedProvideField
    ' Uses the same slot mapping as ReplaceField but in the other direction: it hands the raw
    ' field value to the manager. Out-of-range numbers throw the same way.
    Select Case fieldNumber - OpenAccessEnhancedInheritedFieldCount
        Case 0
            OpenAccessEnhancedStateManager.providedStringField(Me, fieldNumber, Me._companyName)
        Case 1
            OpenAccessEnhancedStateManager.providedObjectField(Me, fieldNumber, Me._orders)
        Case 2
            OpenAccessEnhancedStateManager.providedStringField(Me, fieldNumber, Me._phone)
        Case 3
            OpenAccessEnhancedStateManager.providedIntField(Me, fieldNumber, Me._shipperID)
        Case Else
            Throw New System.MemberAccessException("Internal error: struct slot access (provideField_invalidSlotNumber, slot=-1)")
    End Select
End Sub

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
Public Overridable Sub OpenAccessEnhancedCopyField(ByVal fieldNumber As Integer) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedCopyField
End Sub

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
Public Overridable Sub OpenAccessEnhancedPreSerialize() Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedPreSerialize
    ' A detached object skips this step; otherwise the manager is given the object before
    ' serialization drops the manager and flags.
    If (OpenAccessEnhancedStateManager Is Nothing) Then
        Return
    End If
    OpenAccessEnhancedStateManager.preSerialize(Me)
End Sub

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
Public Overridable Sub OpenAccessEnhancedReplaceFlags() Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedReplaceFlags
    ' ReplaceFlags needs an attached manager. Without one the flags keep their current value,
    ' which is 0 on a new object, so the accessors stay on their raw-field paths.
    If (OpenAccessEnhancedStateManager Is Nothing) Then
        Return
    End If
    OpenAccessEnhancedFlags = OpenAccessEnhancedStateManager.replacingFlags(Me)
End Sub

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
Public Overridable Sub OpenAccessEnhancedReplaceFields(ByVal fieldNumbers As Integer()) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedReplaceFields
    Dim i As Integer = 0
    ' Replaces fields in array order. An empty array does nothing, and Nothing fails on Length. An
    ' invalid number throws partway through and leaves earlier slots already replaced.
    While (i < fieldNumbers.Length)
        OpenAccessEnhancedReplaceField(fieldNumbers(i))
        i = (i + 1)
    End While
End Sub

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
Public Overridable Sub OpenAccessEnhancedProvideFields(ByVal fieldNumbers As Integer()) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedProvideFields
    Dim i As Integer = 0
    ' Same loop for providing fields. An invalid number stops it after the earlier slots have
    ' already been handed to the manager.
    While (i < fieldNumbers.Length)
        OpenAccessEnhancedProvideField(fieldNumbers(i))
        i = (i + 1)
    End While
End Sub

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
Public Overridable Sub OpenAccessEnhancedCopyFields(ByVal source As Object, ByVal fieldNumbers As Integer()) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedCopyFields
End Sub

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
Shared Sub New()
    OpenAccessEnhancedSlotCount = 4
    ' The upper bound 3 gives four elements, indexes 0 to 3, one for each slot.
    Dim infos(3) As System.Reflection.FieldInfo
    ' GetField looks up the exact private field name. If a field is renamed without updating its
    ' string here, that entry becomes Nothing.
    infos(0) = GetType(Shipper).GetField("_companyName", BindingFlags.NonPublic Or BindingFlags.Instance)
    infos(1) = GetType(Shipper).GetField("_orders", BindingFlags.NonPublic Or BindingFlags.Instance)
    infos(2) = GetType(Shipper).GetField("_phone", BindingFlags.NonPublic Or BindingFlags.Instance)
    infos(3) = GetType(Shipper).GetField("_shipperID", BindingFlags.NonPublic Or BindingFlags.Instance)
    ' Nothing here registers no persistent base type, which fits the inherited field count staying
    ' 0.
    Dim parentType As Type = Nothing
    ' New Shipper() runs the instance constructor during type initialization, so that instance
    ' also gets its empty Orders list before registration.
    Telerik.OpenAccess.RT.PersistentClassesRegistry.RegisterType(GetType(Shipper), infos, parentType, New Shipper())
End Sub

#End Region

#Region "OpenAccessEnhancedPart_Inheritence2"
''' <summary>
''' OpenAccessEnhancedSlotCount own slots plus inherited ones. With no base fields, this is 4.
''' </summary>
<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
Public Shared Function OpenAccessEnhancedGetManagedFieldCount() As Integer
    Return OpenAccessEnhancedSlotCount + OpenAccessEnhancedInheritedFieldCount
End Function

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
Public Overridable Sub OpenAccessEnhancedCopyKeyFieldsToObjectId(ByVal oid As Object) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedCopyKeyFieldsToObjectId
    ' The cast runs first, so an oid that is not an IntIdentity throws InvalidCastException. Any
    ' other oid reaches the next line, which always throws.
    Dim identity As IntIdentity = CType(oid, IntIdentity)
    Throw New System.MemberAccessException("Called CopyKeyFieldsToOjectId with Single Field Id.")
End Sub

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
Public Overridable Sub OpenAccessEnhancedCopyKeyFieldsToObjectId(ByVal fieldSupplier As Telerik.OpenAccess.SPI.dataobjects.ObjectIdFieldSupplier, ByVal oid As Object) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedCopyKeyFieldsToObjectId
End Sub

''' <summary>
''' oid must be an IntIdentity. Its key is written straight into the field, without going through the
''' manager.
''' </summary>
<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
Public Overridable Sub OpenAccessEnhancedCopyKeyFieldsFromObjectId(ByVal oid As Object) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedCopyKeyFieldsFromObjectId
    ' A Nothing oid casts to Nothing, and getKey then throws NullReferenceException. An oid of
    ' another type throws InvalidCastException before the field changes.
    Dim identity As IntIdentity = CType(oid, IntIdentity)
    Me._shipperID = identity.getKey()
End Sub

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
Public Overridable Sub OpenAccessEnhancedCopyKeyFieldsFromObjectId(ByVal fieldConsumer As Telerik.OpenAccess.SPI.dataobjects.ObjectIdFieldConsumer, ByVal oid As Object) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedCopyKeyFieldsFromObjectId
End Sub

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
Public Overridable Function OpenAccessEnhancedNewObjectIdInstance() As Object Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedNewObjectIdInstance
    ' Builds the identity from the raw key field, not through the accessor. For example,
    ' _shipperID 7 gives an IntIdentity for Shipper with key 7.
    Return New IntIdentity(GetType(Shipper), Me._shipperID)
End Function

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
Public Overridable Function OpenAccessEnhancedNewObjectIdInstance(ByVal key As String) As Object Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedNewObjectIdInstance
    ' The string key is passed unchanged; this class leaves any conversion of it to IntIdentity.
    Return New IntIdentity(GetType(Shipper), key)
End Function

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
Public Overridable Function OpenAccessEnhancedNewInstance(ByVal manager As Telerik.OpenAccess.SPI.dataobjects.StateManager, ByVal oid As Object) As Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedNewInstance
    ' The constructor gives the new object an empty Orders list before any manager is attached.
    Dim result As Shipper = New Shipper
    ' The order matters. The manager must be attached first, because ReplaceFlags does nothing
    ' without one. The key is copied last, straight into the field.
    result.OpenAccessEnhancedReplaceStateManager(manager)
    result.OpenAccessEnhancedReplaceFlags()
    result.OpenAccessEnhancedCopyKeyFieldsFromObjectId(oid)
    Return result
End Function

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
Public Overridable Function OpenAccessEnhancedNewInstance(ByVal manager As Telerik.OpenAccess.SPI.dataobjects.StateManager) As Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedNewInstance
    ' Same first two steps, but with no oid the key field stays 0 until something sets it.
    Dim result As Shipper = New Shipper
    result.OpenAccessEnhancedReplaceStateManager(manager)
    result.OpenAccessEnhancedReplaceFlags()
    Return result
End Function

#End Region
#End Region

End Class
