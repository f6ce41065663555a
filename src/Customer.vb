' Holds one customer record whose persistent fields are read and written through pairs of shared
' accessor methods. When a StateManager is attached, these accessors hand reads and writes to it;
' otherwise they use the private backing fields directly. Each accessor names its field by a local
' slot number (0 to 13, in alphabetical order of the backing field names) plus
' OpenAccessEnhancedInheritedFieldCount. The manager calls back into ReplaceField and ProvideField
' with those same numbers to push values into the fields and pull values out of them. The slot
' numbers in the accessors, in both Select Case blocks and in the shared constructor's FieldInfo
' array must therefore stay in step. Instances bound to a manager are built by NewInstance in a
' fixed order: manager first, then flags, then the key.
Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Reflection
Imports Telerik.OpenAccess.SPI.dataobjects

''' <summary>
''' The state manager and flag fields are marked NonSerialized, so a serialized copy carries only
''' the backing fields and arrives with no manager and flags of 0. In that state every accessor
''' falls back to plain field access.
''' </summary>
<Serializable()>
Public Class Customer
    Implements PersistenceCapable

    ''' <summary>
    ''' This is never assigned in this class, so it keeps the Integer default of 0. Every slot
    ''' number is offset by it, so, for example, _city is absolute field 2 + 0 = 2, and ReplaceField
    ''' and ProvideField subtract it again to get back to the local slot.
    ''' </summary>
    Private Shared ReadOnly OpenAccessEnhancedInheritedFieldCount As Integer
    <NonSerialized()>
    Protected OpenAccessEnhancedStateManager As StateManager
    <NonSerialized()>
    Protected OpenAccessEnhancedFlags As Short
    ''' <summary>
    ''' This is assigned 14 in the shared constructor, one for each entry in the registered
    ''' FieldInfo array.
    ''' </summary>
    Private Shared ReadOnly OpenAccessEnhancedSlotCount As Integer

    Public Sub New()
        ' At construction no manager is attached yet, so these setter calls simply store fresh
        ' empty lists in _orders and _customerDemographics. As a result, Orders and
        ' CustomerDemographics are not Nothing on a new object.
        OpenAccessEnhancedSet_orders(Me, New List(Of Order)())
        OpenAccessEnhancedSet_customerDemographics(Me, New List(Of CustomerDemographic)())
    End Sub

    ''' <summary>
    ''' This is the key field, local slot 8. Besides the setter,
    ''' OpenAccessEnhancedCopyKeyFieldsFromObjectId writes it directly, and
    ''' OpenAccessEnhancedNewObjectIdInstance builds the identity from it.
    ''' </summary>
    Private _customerID As String
    Public Overridable Property CustomerID() As String
        Get
            ' Unlike the other getters, OpenAccessEnhancedGet_customerID never consults the
            ' manager; it always returns the backing field as it stands.
            Return OpenAccessEnhancedGet_customerID(Me)
        End Get
        Set(ByVal value As String)
            OpenAccessEnhancedSet_customerID(Me, value)
        End Set
    End Property

    Private _companyName As String
    Public Overridable Property CompanyName() As String
        Get
            Return OpenAccessEnhancedGet_companyName(Me)
        End Get
        Set(ByVal value As String)
            OpenAccessEnhancedSet_companyName(Me, value)
        End Set
    End Property

    Private _contactName As String
    Public Overridable Property ContactName() As String
        Get
            Return OpenAccessEnhancedGet_contactName(Me)
        End Get
        Set(ByVal value As String)
            OpenAccessEnhancedSet_contactName(Me, value)
        End Set
    End Property

    Private _contactTitle As String
    Public Overridable Property ContactTitle() As String
        Get
            Return OpenAccessEnhancedGet_contactTitle(Me)
        End Get
        Set(ByVal value As String)
            OpenAccessEnhancedSet_contactTitle(Me, value)
        End Set
    End Property

    Private _address As String
    Public Overridable Property Address() As String
        Get
            Return OpenAccessEnhancedGet_address(Me)
        End Get
        Set(ByVal value As String)
            OpenAccessEnhancedSet_address(Me, value)
        End Set
    End Property

    Private _city As String
    Public Overridable Property City() As String
        Get
            Return OpenAccessEnhancedGet_city(Me)
        End Get
        Set(ByVal value As String)
            OpenAccessEnhancedSet_city(Me, value)
        End Set
    End Property

    Private _region As String
    Public Overridable Property Region() As String
        Get
            Return OpenAccessEnhancedGet_region(Me)
        End Get
        Set(ByVal value As String)
            OpenAccessEnhancedSet_region(Me, value)
        End Set
    End Property

    Private _postalCode As String
    Public Overridable Property PostalCode() As String
        Get
            Return OpenAccessEnhancedGet_postalCode(Me)
        End Get
        Set(ByVal value As String)
            OpenAccessEnhancedSet_postalCode(Me, value)
        End Set
    End Property

    Private _country As String
    Public Overridable Property Country() As String
        Get
            Return OpenAccessEnhancedGet_country(Me)
        End Get
        Set(ByVal value As String)
            OpenAccessEnhancedSet_country(Me, value)
        End Set
    End Property

    Private _phone As String
    Public Overridable Property Phone() As String
        Get
            Return OpenAccessEnhancedGet_phone(Me)
        End Get
        Set(ByVal value As String)
            OpenAccessEnhancedSet_phone(Me, value)
        End Set
    End Property

    Private _fax As String
    Public Overridable Property Fax() As String
        Get
            Return OpenAccessEnhancedGet_fax(Me)
        End Get
        Set(ByVal value As String)
            OpenAccessEnhancedSet_fax(Me, value)
        End Set
    End Property

    ''' <summary>
    ''' This is stored as Nullable(Of Boolean) in local slot 1, so the manager exchanges it through
    ''' the object-field calls rather than the string-field calls used for the text fields.
    ''' </summary>
    Private _bool As Nullable(Of Boolean)
    Public Overridable Property Bool() As Nullable(Of Boolean)
        Get
            Return OpenAccessEnhancedGet_bool(Me)
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            OpenAccessEnhancedSet_bool(Me, value)
        End Set
    End Property

    ''' <summary>
    ''' This is local slot 10. It is exposed only through a read-only property, so outside code
    ''' changes the list's contents, while whole-list replacement goes through
    ''' OpenAccessEnhancedSet_orders or ReplaceField.
    ''' </summary>
    Private _orders As System.Collections.Generic.IList(Of Order)
    Public Overridable ReadOnly Property Orders() As System.Collections.Generic.IList(Of Order)
        Get
            Return OpenAccessEnhancedGet_orders(Me)
        End Get
    End Property

    ''' <summary>
    ''' This is local slot 7 and follows the same rules as _orders: read-only from outside, replaced
    ''' only through the shared setter or ReplaceField.
    ''' </summary>
    Private _customerDemographics As System.Collections.Generic.IList(Of CustomerDemographic)
    Public Overridable ReadOnly Property CustomerDemographics() As System.Collections.Generic.IList(Of CustomerDemographic)
        Get
            Return OpenAccessEnhancedGet_customerDemographics(Me)
        End Get
    End Property

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Function OpenAccessEnhancedIsPersistent() As Boolean Implements PersistenceCapable.OpenAccessEnhancedIsPersistent
        ' A transient object with no manager is reported as not persistent. The other state
        ' queries below likewise answer False or Nothing in that case instead of failing.
        If OpenAccessEnhancedStateManager Is Nothing Then Return False
        Return OpenAccessEnhancedStateManager.isPersistent(Me)
    End Function

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Function OpenAccessEnhancedIsTransactional() As Boolean Implements PersistenceCapable.OpenAccessEnhancedIsTransactional
        If OpenAccessEnhancedStateManager Is Nothing Then Return False
        Return OpenAccessEnhancedStateManager.isTransactional(Me)
    End Function

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Function OpenAccessEnhancedIsNew() As Boolean Implements PersistenceCapable.OpenAccessEnhancedIsNew
        If OpenAccessEnhancedStateManager Is Nothing Then Return False
        Return OpenAccessEnhancedStateManager.isNew(Me)
    End Function

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Function OpenAccessEnhancedIsDirty(ByVal fieldName As String) As Boolean Implements PersistenceCapable.OpenAccessEnhancedIsDirty
        ' The field name is passed to the manager unchanged; without a manager, no field counts as
        ' dirty.
        If OpenAccessEnhancedStateManager Is Nothing Then Return False
        Return OpenAccessEnhancedStateManager.isDirty(Me, fieldName)
    End Function

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Function OpenAccessEnhancedIsDeleted() As Boolean Implements PersistenceCapable.OpenAccessEnhancedIsDeleted
        If OpenAccessEnhancedStateManager Is Nothing Then Return False
        Return OpenAccessEnhancedStateManager.isDeleted(Me)
    End Function

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Sub OpenAccessEnhancedMakeDirty(ByVal fieldName As String) Implements PersistenceCapable.OpenAccessEnhancedMakeDirty
        ' This does nothing on a transient object, because with no manager there is no change
        ' tracking to update.
        If OpenAccessEnhancedStateManager Is Nothing Then Return
        OpenAccessEnhancedStateManager.makeDirty(Me, fieldName)
    End Sub

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Function OpenAccessEnhancedGetPersistenceManager() As Telerik.OpenAccess.SPI.IPersistenceManager Implements PersistenceCapable.OpenAccessEnhancedGetPersistenceManager
        ' This returns Nothing when no manager is attached, so callers must handle a missing
        ' persistence manager for objects that were never bound.
        If OpenAccessEnhancedStateManager Is Nothing Then Return Nothing
        Return OpenAccessEnhancedStateManager.GetPersistenceManager(Me)
    End Function

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Function OpenAccessEnhancedGetObjectId() As Object Implements PersistenceCapable.OpenAccessEnhancedGetObjectId
        ' Object identity exists only through the manager. A detached or new object built with New
        ' reports Nothing here, even if _customerID is set.
        If OpenAccessEnhancedStateManager Is Nothing Then Return Nothing
        Return OpenAccessEnhancedStateManager.getObjectId(Me)
    End Function

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Function OpenAccessEnhancedGetTransactionalObjectId() As Object Implements PersistenceCapable.OpenAccessEnhancedGetTransactionalObjectId
        If OpenAccessEnhancedStateManager Is Nothing Then Return Nothing
        Return OpenAccessEnhancedStateManager.getTransactionalObjectId(Me)
    End Function

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Shared Function OpenAccessEnhancedGet_address(ByVal instance As Customer) As String
        If instance.OpenAccessEnhancedFlags > 0 Then
            Dim manager As StateManager = instance.OpenAccessEnhancedStateManager
            If manager IsNot Nothing Then
                Dim fieldNumber As Integer = 0 + OpenAccessEnhancedInheritedFieldCount
                ' When the slot is already loaded, this condition is false and control falls
                ' through to return _address without another call into the manager.
                If Not manager.isLoaded(instance, fieldNumber) Then Return manager.getStringField(instance, fieldNumber, instance._address)
            End If
        End If
        Return instance._address
    End Function

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Shared Sub OpenAccessEnhancedSet_address(ByVal instance As Customer, ByVal value As String)
        If instance.OpenAccessEnhancedFlags <> 0 Then
            Dim manager As StateManager = instance.OpenAccessEnhancedStateManager
            If manager IsNot Nothing Then
                manager.setStringField(instance, 0 + OpenAccessEnhancedInheritedFieldCount, instance._address, value)
                Return
            End If
        End If
        instance._address = value
    End Sub

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Shared Function OpenAccessEnhancedGet_bool(ByVal instance As Customer) As Nullable(Of Boolean)
        If instance.OpenAccessEnhancedFlags > 0 Then
            Dim manager As StateManager = instance.OpenAccessEnhancedStateManager
            If manager IsNot Nothing Then
                Dim fieldNumber As Integer = 1 + OpenAccessEnhancedInheritedFieldCount
                If Not manager.isLoaded(instance, fieldNumber) Then Return CType(manager.getObjectField(instance, fieldNumber, instance._bool), Nullable(Of Boolean))
            End If
        End If
        Return instance._bool
    End Function

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Shared Sub OpenAccessEnhancedSet_bool(ByVal instance As Customer, ByVal value As Nullable(Of Boolean))
        If instance.OpenAccessEnhancedFlags <> 0 Then
            Dim manager As StateManager = instance.OpenAccessEnhancedStateManager
            If manager IsNot Nothing Then
                manager.setObjectField(instance, 1 + OpenAccessEnhancedInheritedFieldCount, instance._bool, value)
                Return
            End If
        End If
        instance._bool = value
    End Sub

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Shared Function OpenAccessEnhancedGet_city(ByVal instance As Customer) As String
        If instance.OpenAccessEnhancedFlags > 0 Then
            Dim manager As StateManager = instance.OpenAccessEnhancedStateManager
            If manager IsNot Nothing Then
                Dim fieldNumber As Integer = 2 + OpenAccessEnhancedInheritedFieldCount
                If Not manager.isLoaded(instance, fieldNumber) Then Return manager.getStringField(instance, fieldNumber, instance._city)
            End If
        End If
        Return instance._city
    End Function

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Shared Sub OpenAccessEnhancedSet_city(ByVal instance As Customer, ByVal value As String)
        If instance.OpenAccessEnhancedFlags <> 0 Then
            Dim manager As StateManager = instance.OpenAccessEnhancedStateManager
            If manager IsNot Nothing Then
                manager.setStringField(instance, 2 + OpenAccessEnhancedInheritedFieldCount, instance._city, value)
                Return
            End If
        End If
        instance._city = value
    End Sub

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Shared Function OpenAccessEnhancedGet_companyName(ByVal instance As Customer) As String
        If instance.OpenAccessEnhancedFlags > 0 Then
            Dim manager As StateManager = instance.OpenAccessEnhancedStateManager
            If manager IsNot Nothing Then
                Dim fieldNumber As Integer = 3 + OpenAccessEnhancedInheritedFieldCount
                If Not manager.isLoaded(instance, fieldNumber) Then Return manager.getStringField(instance, fieldNumber, instance._companyName)
            End If
        End If
        Return instance._companyName
    End Function

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Shared Sub OpenAccessEnhancedSet_companyName(ByVal instance As Customer, ByVal value As String)
        If instance.OpenAccessEnhancedFlags <> 0 Then
            Dim manager As StateManager = instance.OpenAccessEnhancedStateManager
            If manager IsNot Nothing Then
                manager.setStringField(instance, 3 + OpenAccessEnhancedInheritedFieldCount, instance._companyName, value)
                Return
            End If
        End If
        instance._companyName = value
    End Sub

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Shared Function OpenAccessEnhancedGet_contactName(ByVal instance As Customer) As String
        If instance.OpenAccessEnhancedFlags > 0 Then
            Dim manager As StateManager = instance.OpenAccessEnhancedStateManager
            If manager IsNot Nothing Then
                Dim fieldNumber As Integer = 4 + OpenAccessEnhancedInheritedFieldCount
                If Not manager.isLoaded(instance, fieldNumber) Then Return manager.getStringField(instance, fieldNumber, instance._contactName)
            End If
        End If
        Return instance._contactName
    End Function

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Shared Sub OpenAccessEnhancedSet_contactName(ByVal instance As Customer, ByVal value As String)
        If instance.OpenAccessEnhancedFlags <> 0 Then
            Dim manager As StateManager = instance.OpenAccessEnhancedStateManager
            If manager IsNot Nothing Then
                manager.setStringField(instance, 4 + OpenAccessEnhancedInheritedFieldCount, instance._contactName, value)
                Return
            End If
        End If
        instance._contactName = value
    End Sub

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Shared Function OpenAccessEnhancedGet_contactTitle(ByVal instance As Customer) As String
        If instance.OpenAccessEnhancedFlags > 0 Then
            Dim manager As StateManager = instance.OpenAccessEnhancedStateManager
            If manager IsNot Nothing Then
                Dim fieldNumber As Integer = 5 + OpenAccessEnhancedInheritedFieldCount
                If Not manager.isLoaded(instance, fieldNumber) Then Return manager.getStringField(instance, fieldNumber, instance._contactTitle)
            End If
        End If
        Return instance._contactTitle
    End Function

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Shared Sub OpenAccessEnhancedSet_contactTitle(ByVal instance As Customer, ByVal value As String)
        If instance.OpenAccessEnhancedFlags <> 0 Then
            Dim manager As StateManager = instance.OpenAccessEnhancedStateManager
            If manager IsNot Nothing Then
                manager.setStringField(instance, 5 + OpenAccessEnhancedInheritedFieldCount, instance._contactTitle, value)
                Return
            End If
        End If
        instance._contactTitle = value
    End Sub

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Shared Function OpenAccessEnhancedGet_country(ByVal instance As Customer) As String
        If instance.OpenAccessEnhancedFlags > 0 Then
            Dim manager As StateManager = instance.OpenAccessEnhancedStateManager
            If manager IsNot Nothing Then
                Dim fieldNumber As Integer = 6 + OpenAccessEnhancedInheritedFieldCount
                If Not manager.isLoaded(instance, fieldNumber) Then Return manager.getStringField(instance, fieldNumber, instance._country)
            End If
        End If
        Return instance._country
    End Function

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Shared Sub OpenAccessEnhancedSet_country(ByVal instance As Customer, ByVal value As String)
        If instance.OpenAccessEnhancedFlags <> 0 Then
            Dim manager As StateManager = instance.OpenAccessEnhancedStateManager
            If manager IsNot Nothing Then
                manager.setStringField(instance, 6 + OpenAccessEnhancedInheritedFieldCount, instance._country, value)
                Return
            End If
        End If
        instance._country = value
    End Sub

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Shared Function OpenAccessEnhancedGet_customerDemographics(ByVal instance As Customer) As System.Collections.Generic.IList(Of CustomerDemographic)
        Dim manager As StateManager = instance.OpenAccessEnhancedStateManager
        If manager IsNot Nothing Then
            Dim fieldNumber As Integer = 7 + OpenAccessEnhancedInheritedFieldCount
            If Not manager.isLoaded(instance, fieldNumber) Then Return DirectCast(manager.getObjectField(instance, fieldNumber, instance._customerDemographics), System.Collections.Generic.IList(Of CustomerDemographic))
        End If
        Return instance._customerDemographics
    End Function

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Shared Sub OpenAccessEnhancedSet_customerDemographics(ByVal instance As Customer, ByVal value As System.Collections.Generic.IList(Of CustomerDemographic))
        Dim manager As StateManager = instance.OpenAccessEnhancedStateManager
        ' This setter also skips the flags check: any attached manager takes the write for slot 7.
        ' Only an unmanaged object, such as one inside the constructor, stores the list directly.
        If manager IsNot Nothing Then
            manager.setObjectField(instance, 7 + OpenAccessEnhancedInheritedFieldCount, instance._customerDemographics, value)
            Return
        End If
        instance._customerDemographics = value
    End Sub

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Shared Function OpenAccessEnhancedGet_customerID(ByVal instance As Customer) As String
        Return instance._customerID
    End Function

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Shared Sub OpenAccessEnhancedSet_customerID(ByVal instance As Customer, ByVal value As String)
        Dim manager As StateManager = instance.OpenAccessEnhancedStateManager
        If manager IsNot Nothing Then
            manager.setStringField(instance, 8 + OpenAccessEnhancedInheritedFieldCount, instance._customerID, value)
            Return
        End If
        instance._customerID = value
    End Sub

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Shared Function OpenAccessEnhancedGet_fax(ByVal instance As Customer) As String
        If instance.OpenAccessEnhancedFlags > 0 Then
            Dim manager As StateManager = instance.OpenAccessEnhancedStateManager
            If manager IsNot Nothing Then
                Dim fieldNumber As Integer = 9 + OpenAccessEnhancedInheritedFieldCount
                If Not manager.isLoaded(instance, fieldNumber) Then Return manager.getStringField(instance, fieldNumber, instance._fax)
            End If
        End If
        Return instance._fax
    End Function

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Shared Sub OpenAccessEnhancedSet_fax(ByVal instance As Customer, ByVal value As String)
        If instance.OpenAccessEnhancedFlags <> 0 Then
            Dim manager As StateManager = instance.OpenAccessEnhancedStateManager
            If manager IsNot Nothing Then
                manager.setStringField(instance, 9 + OpenAccessEnhancedInheritedFieldCount, instance._fax, value)
                Return
            End If
        End If
        instance._fax = value
    End Sub

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Shared Function OpenAccessEnhancedGet_orders(ByVal instance As Customer) As System.Collections.Generic.IList(Of Order)
        Dim manager As StateManager = instance.OpenAccessEnhancedStateManager
        If manager IsNot Nothing Then
            Dim fieldNumber As Integer = 10 + OpenAccessEnhancedInheritedFieldCount
            If Not manager.isLoaded(instance, fieldNumber) Then Return DirectCast(manager.getObjectField(instance, fieldNumber, instance._orders), System.Collections.Generic.IList(Of Order))
        End If
        Return instance._orders
    End Function

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Shared Sub OpenAccessEnhancedSet_orders(ByVal instance As Customer, ByVal value As System.Collections.Generic.IList(Of Order))
        Dim manager As StateManager = instance.OpenAccessEnhancedStateManager
        If manager IsNot Nothing Then
            manager.setObjectField(instance, 10 + OpenAccessEnhancedInheritedFieldCount, instance._orders, value)
            Return
        End If
        instance._orders = value
    End Sub

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Shared Function OpenAccessEnhancedGet_phone(ByVal instance As Customer) As String
        If instance.OpenAccessEnhancedFlags > 0 Then
            Dim manager As StateManager = instance.OpenAccessEnhancedStateManager
            If manager IsNot Nothing Then
                Dim fieldNumber As Integer = 11 + OpenAccessEnhancedInheritedFieldCount
                If Not manager.isLoaded(instance, fieldNumber) Then Return manager.getStringField(instance, fieldNumber, instance._phone)
            End If
        End If
        Return instance._phone
    End Function

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Shared Sub OpenAccessEnhancedSet_phone(ByVal instance As Customer, ByVal value As String)
        If instance.OpenAccessEnhancedFlags <> 0 Then
            Dim manager As StateManager = instance.OpenAccessEnhancedStateManager
            If manager IsNot Nothing Then
                manager.setStringField(instance, 11 + OpenAccessEnhancedInheritedFieldCount, instance._phone, value)
                Return
            End If
        End If
        instance._phone = value
    End Sub

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Shared Function OpenAccessEnhancedGet_postalCode(ByVal instance As Customer) As String
        If instance.OpenAccessEnhancedFlags > 0 Then
            Dim manager As StateManager = instance.OpenAccessEnhancedStateManager
            If manager IsNot Nothing Then
                Dim fieldNumber As Integer = 12 + OpenAccessEnhancedInheritedFieldCount
                If Not manager.isLoaded(instance, fieldNumber) Then Return manager.getStringField(instance, fieldNumber, instance._postalCode)
            End If
        End If
        Return instance._postalCode
    End Function

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Shared Sub OpenAccessEnhancedSet_postalCode(ByVal instance As Customer, ByVal value As String)
        If instance.OpenAccessEnhancedFlags <> 0 Then
            Dim manager As StateManager = instance.OpenAccessEnhancedStateManager
            If manager IsNot Nothing Then
                manager.setStringField(instance, 12 + OpenAccessEnhancedInheritedFieldCount, instance._postalCode, value)
                Return
            End If
        End If
        instance._postalCode = value
    End Sub

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Shared Function OpenAccessEnhancedGet_region(ByVal instance As Customer) As String
        If instance.OpenAccessEnhancedFlags > 0 Then
            Dim manager As StateManager = instance.OpenAccessEnhancedStateManager
            If manager IsNot Nothing Then
                Dim fieldNumber As Integer = 13 + OpenAccessEnhancedInheritedFieldCount
                If Not manager.isLoaded(instance, fieldNumber) Then Return manager.getStringField(instance, fieldNumber, instance._region)
            End If
        End If
        Return instance._region
    End Function

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Shared Sub OpenAccessEnhancedSet_region(ByVal instance As Customer, ByVal value As String)
        If instance.OpenAccessEnhancedFlags <> 0 Then
            Dim manager As StateManager = instance.OpenAccessEnhancedStateManager
            If manager IsNot Nothing Then
                manager.setStringField(instance, 13 + OpenAccessEnhancedInheritedFieldCount, instance._region, value)
                Return
            End If
        End If
        instance._region = value
    End Sub

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Overridable Sub OpenAccessEnhancedReplaceStateManager(ByVal newManager As StateManager) Implements PersistenceCapable.OpenAccessEnhancedReplaceStateManager
        If OpenAccessEnhancedStateManager IsNot Nothing Then OpenAccessEnhancedStateManager = OpenAccessEnhancedStateManager.replacingStateManager(Me, newManager) Else OpenAccessEnhancedStateManager = newManager
    End Sub

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Overridable Sub OpenAccessEnhancedReplaceField(ByVal fieldNumber As Integer) Implements PersistenceCapable.OpenAccessEnhancedReplaceField
        Select Case fieldNumber - OpenAccessEnhancedInheritedFieldCount
            Case 0
                _address = OpenAccessEnhancedStateManager.replacingStringField(Me, fieldNumber)
                Return
            Case 1
                ' replacingObjectField returns Object; CType converts Nothing to an empty Nullable
                ' and unboxes a Boolean.
                _bool = CType(OpenAccessEnhancedStateManager.replacingObjectField(Me, fieldNumber), Nullable(Of Boolean))
                Return
            Case 2
                _city = OpenAccessEnhancedStateManager.replacingStringField(Me, fieldNumber)
                Return
            Case 3
                _companyName = OpenAccessEnhancedStateManager.replacingStringField(Me, fieldNumber)
                Return
            Case 4
                _contactName = OpenAccessEnhancedStateManager.replacingStringField(Me, fieldNumber)
                Return
            Case 5
                _contactTitle = OpenAccessEnhancedStateManager.replacingStringField(Me, fieldNumber)
                Return
            Case 6
                _country = OpenAccessEnhancedStateManager.replacingStringField(Me, fieldNumber)
                Return
            Case 7
                ' DirectCast fails with InvalidCastException unless the manager returns an
                ' IList(Of CustomerDemographic) or Nothing.
                _customerDemographics = DirectCast(OpenAccessEnhancedStateManager.replacingObjectField(Me, fieldNumber), System.Collections.Generic.IList(Of CustomerDemographic))
                Return
            Case 8
                _customerID = OpenAccessEnhancedStateManager.replacingStringField(Me, fieldNumber)
                Return
            Case 9
                _fax = OpenAccessEnhancedStateManager.replacingStringField(Me, fieldNumber)
                Return
            Case 10
                _orders = DirectCast(OpenAccessEnhancedStateManager.replacingObjectField(Me, fieldNumber), System.Collections.Generic.IList(Of Order))
                Return
            Case 11
                _phone = OpenAccessEnhancedStateManager.replacingStringField(Me, fieldNumber)
                Return
            Case 12
                _postalCode = OpenAccessEnhancedStateManager.replacingStringField(Me, fieldNumber)
                Return
            Case 13
                _region = OpenAccessEnhancedStateManager.replacingStringField(Me, fieldNumber)
                Return
            Case Else
                ' Any number outside 0 to 13 after subtracting the inherited count ends up here,
                ' so an out-of-range request fails loudly instead of being ignored.
                Throw New MemberAccessException("Internal error: struct slot access (replaceField_invalidSlotNumber, slot=-1)")
        End Select
    End Sub

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Overridable Sub OpenAccessEnhancedProvideField(ByVal fieldNumber As Integer) Implements PersistenceCapable.OpenAccessEnhancedProvideField
        Select Case fieldNumber - OpenAccessEnhancedInheritedFieldCount
            Case 0
                OpenAccessEnhancedStateManager.providedStringField(Me, fieldNumber, _address)
                Return
            Case 1
                ' _bool is boxed as Object here: an empty Nullable becomes Nothing, and a set one
                ' becomes a boxed Boolean.
                OpenAccessEnhancedStateManager.providedObjectField(Me, fieldNumber, _bool)
                Return
            Case 2
                OpenAccessEnhancedStateManager.providedStringField(Me, fieldNumber, _city)
                Return
            Case 3
                OpenAccessEnhancedStateManager.providedStringField(Me, fieldNumber, _companyName)
                Return
            Case 4
                OpenAccessEnhancedStateManager.providedStringField(Me, fieldNumber, _contactName)
                Return
            Case 5
                OpenAccessEnhancedStateManager.providedStringField(Me, fieldNumber, _contactTitle)
                Return
            Case 6
                OpenAccessEnhancedStateManager.providedStringField(Me, fieldNumber, _country)
                Return
            Case 7
                ' The list reference itself is provided, not a copy, so the manager sees the same
                ' list the Orders-style property exposes.
                OpenAccessEnhancedStateManager.providedObjectField(Me, fieldNumber, _customerDemographics)
                Return
            Case 8
                OpenAccessEnhancedStateManager.providedStringField(Me, fieldNumber, _customerID)
                Return
            Case 9
                OpenAccessEnhancedStateManager.providedStringField(Me, fieldNumber, _fax)
                Return
            Case 10
                OpenAccessEnhancedStateManager.providedObjectField(Me, fieldNumber, _orders)
                Return
            Case 11
                OpenAccessEnhancedStateManager.providedStringField(Me, fieldNumber, _phone)
                Return
            Case 12
                OpenAccessEnhancedStateManager.providedStringField(Me, fieldNumber, _postalCode)
                Return
            Case 13
                OpenAccessEnhancedStateManager.providedStringField(Me, fieldNumber, _region)
                Return
            Case Else
                Throw New MemberAccessException("Internal error: struct slot access (provideField_invalidSlotNumber, slot=-1)")
        End Select
    End Sub

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Overridable Sub OpenAccessEnhancedCopyField(ByVal fieldNumber As Integer) Implements PersistenceCapable.OpenAccessEnhancedCopyField
    End Sub

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Overridable Sub OpenAccessEnhancedPreSerialize() Implements PersistenceCapable.OpenAccessEnhancedPreSerialize
        ' There is nothing to prepare without a manager, because the manager and flags fields are
        ' not serialized anyway.
        If OpenAccessEnhancedStateManager Is Nothing Then Return
        OpenAccessEnhancedStateManager.preSerialize(Me)
    End Sub

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Overridable Sub OpenAccessEnhancedReplaceFlags() Implements PersistenceCapable.OpenAccessEnhancedReplaceFlags
        ' Flags come only from the manager, so this must follow
        ' OpenAccessEnhancedReplaceStateManager. Without a manager it returns early and leaves the
        ' flags unchanged.
        If OpenAccessEnhancedStateManager Is Nothing Then Return
        OpenAccessEnhancedFlags = OpenAccessEnhancedStateManager.replacingFlags(Me)
    End Sub

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Overridable Sub OpenAccessEnhancedReplaceFields(ByVal fieldNumbers As Integer()) Implements PersistenceCapable.OpenAccessEnhancedReplaceFields
        For index As Integer = 0 To fieldNumbers.Length - 1
            OpenAccessEnhancedReplaceField(fieldNumbers(index))
        Next
    End Sub

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Overridable Sub OpenAccessEnhancedProvideFields(ByVal fieldNumbers As Integer()) Implements PersistenceCapable.OpenAccessEnhancedProvideFields
        For index As Integer = 0 To fieldNumbers.Length - 1
            OpenAccessEnhancedProvideField(fieldNumbers(index))
        Next
    End Sub

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Overridable Sub OpenAccessEnhancedCopyFields(ByVal source As Object, ByVal fieldNumbers As Integer()) Implements PersistenceCapable.OpenAccessEnhancedCopyFields
    End Sub

    <EditorBrowsable(EditorBrowsableState.Never)>
    Shared Sub New()
        ' Must equal the length of the array below. OpenAccessEnhancedGetManagedFieldCount adds
        ' the inherited count to it.
        OpenAccessEnhancedSlotCount = 14
        ' The bound 13 is an upper index, which gives 14 elements, indices 0 to 13.
        Dim fields As FieldInfo() = New FieldInfo(13) {}
        fields(0) = GetType(Customer).GetField("_address", BindingFlags.NonPublic Or BindingFlags.Instance)
        fields(1) = GetType(Customer).GetField("_bool", BindingFlags.NonPublic Or BindingFlags.Instance)
        fields(2) = GetType(Customer).GetField("_city", BindingFlags.NonPublic Or BindingFlags.Instance)
        fields(3) = GetType(Customer).GetField("_companyName", BindingFlags.NonPublic Or BindingFlags.Instance)
        fields(4) = GetType(Customer).GetField("_contactName", BindingFlags.NonPublic Or BindingFlags.Instance)
        fields(5) = GetType(Customer).GetField("_contactTitle", BindingFlags.NonPublic Or BindingFlags.Instance)
        fields(6) = GetType(Customer).GetField("_country", BindingFlags.NonPublic Or BindingFlags.Instance)
        fields(7) = GetType(Customer).GetField("_customerDemographics", BindingFlags.NonPublic Or BindingFlags.Instance)
        fields(8) = GetType(Customer).GetField("_customerID", BindingFlags.NonPublic Or BindingFlags.Instance)
        fields(9) = GetType(Customer).GetField("_fax", BindingFlags.NonPublic Or BindingFlags.Instance)
        fields(10) = GetType(Customer).GetField("_orders", BindingFlags.NonPublic Or BindingFlags.Instance)
        fields(11) = GetType(Customer).GetField("_phone", BindingFlags.NonPublic Or BindingFlags.Instance)
        fields(12) = GetType(Customer).GetField("_postalCode", BindingFlags.NonPublic Or BindingFlags.Instance)
        fields(13) = GetType(Customer).GetField("_region", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' Nothing here marks Customer as having no persistent parent type, which is consistent
        ' with an inherited field count of 0.
        Dim parentType As System.Type = Nothing
        ' The New Customer() passed here runs the instance constructor, so the registered instance
        ' also starts with two empty lists and no manager.
        Telerik.OpenAccess.RT.PersistentClassesRegistry.RegisterType(GetType(Customer), fields, parentType, New Customer())
    End Sub

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Shared Function OpenAccessEnhancedGetManagedFieldCount() As Integer
        Return OpenAccessEnhancedSlotCount + OpenAccessEnhancedInheritedFieldCount
    End Function

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Overridable Sub OpenAccessEnhancedCopyKeyFieldsToObjectId(ByVal oid As Object) Implements PersistenceCapable.OpenAccessEnhancedCopyKeyFieldsToObjectId
        Dim identity As Telerik.OpenAccess.RT.OID.StringIdentity = DirectCast(oid, Telerik.OpenAccess.RT.OID.StringIdentity)
        Throw New MemberAccessException("Called CopyKeyFieldsToOjectId with Single Field Id.")
    End Sub

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Overridable Sub OpenAccessEnhancedCopyKeyFieldsToObjectId(ByVal supplier As ObjectIdFieldSupplier, ByVal oid As Object) Implements PersistenceCapable.OpenAccessEnhancedCopyKeyFieldsToObjectId
    End Sub

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Overridable Sub OpenAccessEnhancedCopyKeyFieldsFromObjectId(ByVal oid As Object) Implements PersistenceCapable.OpenAccessEnhancedCopyKeyFieldsFromObjectId
        Dim identity As Telerik.OpenAccess.RT.OID.StringIdentity = DirectCast(oid, Telerik.OpenAccess.RT.OID.StringIdentity)
        _customerID = identity.getKey()
    End Sub

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Overridable Sub OpenAccessEnhancedCopyKeyFieldsFromObjectId(ByVal consumer As ObjectIdFieldConsumer, ByVal oid As Object) Implements PersistenceCapable.OpenAccessEnhancedCopyKeyFieldsFromObjectId
    End Sub

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Overridable Function OpenAccessEnhancedNewObjectIdInstance() As Object Implements PersistenceCapable.OpenAccessEnhancedNewObjectIdInstance
        Return New Telerik.OpenAccess.RT.OID.StringIdentity(GetType(Customer), _customerID)
    End Function

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Overridable Function OpenAccessEnhancedNewObjectIdInstance(ByVal key As String) As Object Implements PersistenceCapable.OpenAccessEnhancedNewObjectIdInstance
        Return New Telerik.OpenAccess.RT.OID.StringIdentity(GetType(Customer), key)
    End Function

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Overridable Function OpenAccessEnhancedNewInstance(ByVal manager As StateManager, ByVal oid As Object) As PersistenceCapable Implements PersistenceCapable.OpenAccessEnhancedNewInstance
        Dim instance As New Customer()
        instance.OpenAccessEnhancedReplaceStateManager(manager)
        instance.OpenAccessEnhancedReplaceFlags()
        instance.OpenAccessEnhancedCopyKeyFieldsFromObjectId(oid)
        Return instance
    End Function

    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Overridable Function OpenAccessEnhancedNewInstance(ByVal manager As StateManager) As PersistenceCapable Implements PersistenceCapable.OpenAccessEnhancedNewInstance
        Dim instance As New Customer()
        instance.OpenAccessEnhancedReplaceStateManager(manager)
        instance.OpenAccessEnhancedReplaceFlags()
        Return instance
    End Function

End Class
