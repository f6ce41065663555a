' Holds one order line as an OpenAccess persistent object: the order and product keys, unit price,
' quantity, discount, and references to an Order and a Product. Each public property forwards to a
' shared get/set helper. The helper either uses the plain private field or, when a state manager
' is attached, routes the read or write through that manager by slot number 0 to 6. The manager
' works the object from outside: it is attached through ReplaceStateManager, reads fields with
' ProvideField, writes them with ReplaceField, and moves the composite key to and from the nested
' ID class. The shared constructor registers the slot-to-field table once for the type, so slot
' numbers in the helpers, the Select blocks and that table must stay in step.
Imports Telerik.OpenAccess
Imports System.Text

<System.Serializable()> _
Public Class OrderDetail
    Inherits System.Object
    Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable

    ''' <summary>
    ''' Slot 2 and one half of the composite key. OpenAccessEnhancedCopyKeyFieldsToObjectId and
    ''' OpenAccessEnhancedCopyKeyFieldsFromObjectId move it to and from OrderDetail.ID.
    ''' </summary>
    Private _orderID As Integer

    ''' <summary>
    ''' Slot 4, the other half of the key. Like _orderID, its getter returns the field directly even
    ''' when a state manager is attached.
    ''' </summary>
    Private _productID As Integer

    ''' <summary>
    ''' Slot 6. Reads consult the state manager only while OpenAccessEnhancedFlags is above zero,
    ''' and writes only while it is not zero; both also need a manager to be attached.
    ''' </summary>
    Private _unitPrice As Decimal

    ''' <summary>
    ''' Slot 5, a 16-bit value exchanged with the state manager through its short-field calls.
    ''' </summary>
    Private _quantity As Int16

    ''' <summary>
    ''' Slot 0, exchanged with the state manager through its float-field calls.
    ''' </summary>
    Private _discount As Single

    ''' <summary>
    ''' Slot 1. Unlike the numeric fields, the reference fields ignore OpenAccessEnhancedFlags, so
    ''' an attached manager is asked for the value whenever it reports the slot as not loaded.
    ''' </summary>
    Private _order As Order

    ''' <summary>
    ''' Slot 3, handled the same way as _order.
    ''' </summary>
    Private _product As Product

#Region "Accessors"
    ''' <summary>
    ''' Reads never consult the state manager (see OpenAccessEnhancedGet_orderID), while writes are
    ''' routed through it whenever one is attached.
    ''' </summary>
    Public Overridable Property OrderID() As Integer
        Get
            Return OpenAccessEnhancedGet_orderID(Me)
        End Get

        Set(ByVal value As Integer)
            OpenAccessEnhancedSet_orderID(Me, value)
        End Set
    End Property

    Public Overridable Property ProductID() As Integer
        Get
            Return OpenAccessEnhancedGet_productID(Me)
        End Get

        Set(ByVal value As Integer)
            OpenAccessEnhancedSet_productID(Me, value)
        End Set
    End Property

    Public Overridable Property UnitPrice() As Decimal
        Get
            Return OpenAccessEnhancedGet_unitPrice(Me)
        End Get

        Set(ByVal value As Decimal)
            OpenAccessEnhancedSet_unitPrice(Me, value)
        End Set
    End Property

    Public Overridable Property Quantity() As Int16
        Get
            Return OpenAccessEnhancedGet_quantity(Me)
        End Get

        Set(ByVal value As Int16)
            OpenAccessEnhancedSet_quantity(Me, value)
        End Set
    End Property
    Public Overridable Property Discount() As Single
        Get
            Return OpenAccessEnhancedGet_discount(Me)
        End Get

        Set(ByVal value As Single)
            OpenAccessEnhancedSet_discount(Me, value)
        End Set
    End Property

    Public Overridable Property [Order]() As Order
        Get
            Return OpenAccessEnhancedGet_order(Me)
        End Get

        Set(ByVal value As Order)
            OpenAccessEnhancedSet_order(Me, value)
        End Set
    End Property

    Public Overridable Property Product() As Product
        Get
            Return OpenAccessEnhancedGet_product(Me)
        End Get

        Set(ByVal value As Product)
            OpenAccessEnhancedSet_product(Me, value)
        End Set
    End Property

#End Region

#Region "OpenAccess enhanced interface"

    ''' <summary>
    ''' Not serialized, so a deserialized copy comes back with no state manager and every accessor
    ''' falls back to the plain private fields.
    ''' </summary>
    <System.NonSerialized()> _
    Protected OpenAccessEnhancedStateManager As Telerik.OpenAccess.SPI.dataobjects.StateManager

    ''' <summary>
    ''' Also not serialized, so it is 0 after deserialization. It is set only from the state manager
    ''' in OpenAccessEnhancedReplaceFlags, and the float, short and decimal accessors depend on it.
    ''' </summary>
    <System.NonSerialized()> _
    Protected OpenAccessEnhancedFlags As Short

    ''' <summary>
    ''' Never assigned, so it keeps the default 0 and every absolute index used below equals the
    ''' local slot number.
    ''' </summary>
    Private Shared ReadOnly OpenAccessEnhancedInheritedFieldCount As Integer

    ''' <summary>
    ''' Number of managed fields in this class. It sizes the reflection table in the shared
    ''' constructor and must match the seven Case branches in ProvideField and ReplaceField.
    ''' </summary>
    Private Shared ReadOnly OpenAccessEnhancedSlotCount As Integer = 7

    ''' <summary>
    ''' Each status query asks the attached state manager about this instance. It answers False for
    ''' an object with no manager yet, such as one just created with New.
    ''' </summary>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Function OpenAccessEnhancedIsPersistent() As Boolean Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedIsPersistent
        If(OpenAccessEnhancedStateManager IsNot Nothing) Then
            Return OpenAccessEnhancedStateManager.isPersistent(Me)
        Else
            Return False
        End If

    End Function

    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Function OpenAccessEnhancedIsTransactional() As Boolean Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedIsTransactional
        If(OpenAccessEnhancedStateManager IsNot Nothing) Then
            Return OpenAccessEnhancedStateManager.isTransactional(Me)
        Else
            Return False
        End If

    End Function

    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Function OpenAccessEnhancedIsNew() As Boolean Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedIsNew
        If(OpenAccessEnhancedStateManager IsNot Nothing) Then
            Return OpenAccessEnhancedStateManager.isNew(Me)
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' fieldname is passed through unchanged; without a manager the answer is False whatever name
    ''' is given.
    ''' </summary>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Function OpenAccessEnhancedIsDirty(ByVal fieldname As string) As Boolean Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedIsDirty
        If(OpenAccessEnhancedStateManager IsNot Nothing) Then
            Return OpenAccessEnhancedStateManager.isDirty(Me, fieldname)
        Else
            Return False
        End If

    End Function

    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Function OpenAccessEnhancedIsDeleted() As Boolean Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedIsDeleted
        If(OpenAccessEnhancedStateManager IsNot Nothing) Then
            Return OpenAccessEnhancedStateManager.isDeleted(Me)
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Does nothing when no state manager is attached, so marking a detached object dirty has no
    ''' effect.
    ''' </summary>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Sub OpenAccessEnhancedMakeDirty(ByVal fieldname As string) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedMakeDirty
        If(OpenAccessEnhancedStateManager IsNot Nothing) Then
            OpenAccessEnhancedStateManager.makeDirty(Me, fieldname)
        End If

    End Sub

    ''' <summary>
    ''' Returns Nothing for a detached object, so callers must check the result before using it.
    ''' </summary>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Function OpenAccessEnhancedGetPersistenceManager() As Telerik.OpenAccess.SPI.IPersistenceManager Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedGetPersistenceManager
        If(OpenAccessEnhancedStateManager IsNot Nothing) Then
            Return OpenAccessEnhancedStateManager.GetPersistenceManager(Me)
        Else
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' Like GetPersistenceManager, yields Nothing when no manager is attached.
    ''' </summary>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Function OpenAccessEnhancedGetObjectId() As Object Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedGetObjectId
        If(OpenAccessEnhancedStateManager IsNot Nothing) Then
            Return OpenAccessEnhancedStateManager.getObjectId(Me)
        Else
            Return Nothing
        End If

    End Function

    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Function OpenAccessEnhancedGetTransactionalObjectId() As Object Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedGetTransactionalObjectId
        If(OpenAccessEnhancedStateManager IsNot Nothing) Then
            Return OpenAccessEnhancedStateManager.getTransactionalObjectId(Me)
        Else
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' Returns the local field unless three things hold: the flags are above zero, a manager is
    ''' attached, and it reports slot 0 as not loaded. In that case the manager's getFloatField
    ''' supplies the value and is also given the current field value. Example: a new object with
    ''' flags 0 returns _discount straight away.
    ''' </summary>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Shared Function OpenAccessEnhancedGet_discount(Owner As OrderDetail) As Single
        If(Owner.OpenAccessEnhancedFlags > 0) Then
            Dim _SM As Telerik.OpenAccess.SPI.dataobjects.StateManager = Owner.OpenAccessEnhancedStateManager
            If(_SM IsNot Nothing AndAlso Not _SM.isLoaded(Owner, OpenAccessEnhancedInheritedFieldCount + 0)) Then
                Return _SM.getFloatField(Owner, OpenAccessEnhancedInheritedFieldCount + 0, Owner._discount)
            End If
        End If
        Return Owner._discount

    End Function

    ''' <summary>
    ''' With non-zero flags and a manager, the old and new values go to setFloatField and the method
    ''' returns without writing _discount. Otherwise the field is assigned directly.
    ''' </summary>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Shared Sub OpenAccessEnhancedSet_discount(Owner As OrderDetail, Value As Single)
        If(Owner.OpenAccessEnhancedFlags <> 0) Then
            Dim _SM As Telerik.OpenAccess.SPI.dataobjects.StateManager = Owner.OpenAccessEnhancedStateManager
            If(_SM IsNot Nothing) Then
                _SM.setFloatField(Owner, OpenAccessEnhancedInheritedFieldCount + 0, Owner._discount, Value)
                Return
            End If
        End If
        Owner._discount = Value

    End Sub

    ''' <summary>
    ''' There is no flags check here. Whenever a manager is attached and slot 1 is not loaded, the
    ''' manager's value is cast to Order, and a value of another type throws InvalidCastException.
    ''' </summary>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Shared Function OpenAccessEnhancedGet_order(Owner As OrderDetail) As Order
        Dim _SM As Telerik.OpenAccess.SPI.dataobjects.StateManager = Owner.OpenAccessEnhancedStateManager
        If(_SM IsNot Nothing AndAlso Not _SM.isLoaded(Owner, OpenAccessEnhancedInheritedFieldCount + 1)) Then
            Return CType(_SM.getObjectField(Owner, OpenAccessEnhancedInheritedFieldCount + 1, Owner._order), Order)
        End If
        Return Owner._order

    End Function

    ''' <summary>
    ''' An attached manager takes the write for slot 1 whatever the flags are. The field is assigned
    ''' here only when the object has no manager.
    ''' </summary>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Shared Sub OpenAccessEnhancedSet_order(Owner As OrderDetail, Value As Order)
        Dim _SM As Telerik.OpenAccess.SPI.dataobjects.StateManager = Owner.OpenAccessEnhancedStateManager
        If(_SM IsNot Nothing) Then
            _SM.setObjectField(Owner, OpenAccessEnhancedInheritedFieldCount + 1, Owner._order, Value)
            Return
        End If
        Owner._order = Value

    End Sub

    ''' <summary>
    ''' Key field: returns the private field without asking the manager. The value is whatever a
    ''' direct set, ReplaceField or CopyKeyFieldsFromObjectId last placed there.
    ''' </summary>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Shared Function OpenAccessEnhancedGet_orderID(Owner As OrderDetail) As Integer
        Return Owner._orderID

    End Function

    ''' <summary>
    ''' Unlike the getter, this sends the write for slot 2 to an attached manager through
    ''' setIntField and leaves the field unchanged here.
    ''' </summary>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Shared Sub OpenAccessEnhancedSet_orderID(Owner As OrderDetail, Value As Integer)
        Dim _SM As Telerik.OpenAccess.SPI.dataobjects.StateManager = Owner.OpenAccessEnhancedStateManager
        If(_SM IsNot Nothing) Then
            _SM.setIntField(Owner, OpenAccessEnhancedInheritedFieldCount + 2, Owner._orderID, Value)
            Return
        End If
        Owner._orderID = Value

    End Sub

    ''' <summary>
    ''' Same pattern as OpenAccessEnhancedGet_order, for slot 3.
    ''' </summary>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Shared Function OpenAccessEnhancedGet_product(Owner As OrderDetail) As Product
        Dim _SM As Telerik.OpenAccess.SPI.dataobjects.StateManager = Owner.OpenAccessEnhancedStateManager
        If(_SM IsNot Nothing AndAlso Not _SM.isLoaded(Owner, OpenAccessEnhancedInheritedFieldCount + 3)) Then
            Return CType(_SM.getObjectField(Owner, OpenAccessEnhancedInheritedFieldCount + 3, Owner._product), Product)
        End If
        Return Owner._product

    End Function

    ''' <summary>
    ''' Same pattern as OpenAccessEnhancedSet_order, for slot 3.
    ''' </summary>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Shared Sub OpenAccessEnhancedSet_product(Owner As OrderDetail, Value As Product)
        Dim _SM As Telerik.OpenAccess.SPI.dataobjects.StateManager = Owner.OpenAccessEnhancedStateManager
        If(_SM IsNot Nothing) Then
            _SM.setObjectField(Owner, OpenAccessEnhancedInheritedFieldCount + 3, Owner._product, Value)
            Return
        End If
        Owner._product = Value

    End Sub

    ''' <summary>
    ''' Like the orderID getter, reads the key field directly.
    ''' </summary>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Shared Function OpenAccessEnhancedGet_productID(Owner As OrderDetail) As Integer
        Return Owner._productID

    End Function

    ''' <summary>
    ''' Routes the write for slot 4 to setIntField when a manager is attached, whatever the flags
    ''' are.
    ''' </summary>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Shared Sub OpenAccessEnhancedSet_productID(Owner As OrderDetail, Value As Integer)
        Dim _SM As Telerik.OpenAccess.SPI.dataobjects.StateManager = Owner.OpenAccessEnhancedStateManager
        If(_SM IsNot Nothing) Then
            _SM.setIntField(Owner, OpenAccessEnhancedInheritedFieldCount + 4, Owner._productID, Value)
            Return
        End If
        Owner._productID = Value

    End Sub

    ''' <summary>
    ''' Slot 5, with the same flag-gated pattern as the discount getter, using getShortField.
    ''' </summary>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Shared Function OpenAccessEnhancedGet_quantity(Owner As OrderDetail) As Int16
        If(Owner.OpenAccessEnhancedFlags > 0) Then
            Dim _SM As Telerik.OpenAccess.SPI.dataobjects.StateManager = Owner.OpenAccessEnhancedStateManager
            If(_SM IsNot Nothing AndAlso Not _SM.isLoaded(Owner, OpenAccessEnhancedInheritedFieldCount + 5)) Then
                Return _SM.getShortField(Owner, OpenAccessEnhancedInheritedFieldCount + 5, Owner._quantity)
            End If
        End If
        Return Owner._quantity

    End Function

    ''' <summary>
    ''' Flag-gated write of slot 5 through setShortField.
    ''' </summary>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Shared Sub OpenAccessEnhancedSet_quantity(Owner As OrderDetail, Value As Int16)
        If(Owner.OpenAccessEnhancedFlags <> 0) Then
            Dim _SM As Telerik.OpenAccess.SPI.dataobjects.StateManager = Owner.OpenAccessEnhancedStateManager
            If(_SM IsNot Nothing) Then
                _SM.setShortField(Owner, OpenAccessEnhancedInheritedFieldCount + 5, Owner._quantity, Value)
                Return
            End If
        End If
        Owner._quantity = Value

    End Sub

    ''' <summary>
    ''' Slot 6, flag-gated read through getDecimalField.
    ''' </summary>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Shared Function OpenAccessEnhancedGet_unitPrice(Owner As OrderDetail) As Decimal
        If(Owner.OpenAccessEnhancedFlags > 0) Then
            Dim _SM As Telerik.OpenAccess.SPI.dataobjects.StateManager = Owner.OpenAccessEnhancedStateManager
            If(_SM IsNot Nothing AndAlso Not _SM.isLoaded(Owner, OpenAccessEnhancedInheritedFieldCount + 6)) Then
                Return _SM.getDecimalField(Owner, OpenAccessEnhancedInheritedFieldCount + 6, Owner._unitPrice)
            End If
        End If
        Return Owner._unitPrice

    End Function

    ''' <summary>
    ''' Slot 6, flag-gated write through setDecimalField.
    ''' </summary>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Shared Sub OpenAccessEnhancedSet_unitPrice(Owner As OrderDetail, Value As Decimal)
        If(Owner.OpenAccessEnhancedFlags <> 0) Then
            Dim _SM As Telerik.OpenAccess.SPI.dataobjects.StateManager = Owner.OpenAccessEnhancedStateManager
            If(_SM IsNot Nothing) Then
                _SM.setDecimalField(Owner, OpenAccessEnhancedInheritedFieldCount + 6, Owner._unitPrice, Value)
                Return
            End If
        End If
        Owner._unitPrice = Value

    End Sub

    ''' <summary>
    ''' The first manager is stored as given. Once one is attached, the current manager's
    ''' replacingStateManager is called and whatever it returns becomes the new manager.
    ''' </summary>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Overridable Sub OpenAccessEnhancedReplaceStateManager(ByVal sm As Telerik.OpenAccess.SPI.dataobjects.StateManager) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedReplaceStateManager
        If Not(OpenAccessEnhancedStateManager IsNot Nothing) Then
             OpenAccessEnhancedStateManager = sm
        Else
             OpenAccessEnhancedStateManager = OpenAccessEnhancedStateManager.replacingStateManager(Me, sm)
        End If

    End Sub

    ''' <summary>
    ''' Hands the current value of one slot to the state manager through the matching provided*Field
    ''' call, passing the absolute index. Example: index 5 sends _quantity through
    ''' providedShortField. Any index outside 0 to 6 throws MemberAccessException. A valid index
    ''' with no manager attached throws NullReferenceException.
    ''' </summary>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Overridable Sub OpenAccessEnhancedProvideField(ByVal index As Integer) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedProvideField
        ' The local slot is the index minus the inherited count, which is 0, so index and slot
        ' coincide. The case order must match the fields table built in the shared constructor.
        Select Case index - OpenAccessEnhancedInheritedFieldCount
            Case 0
                Me.OpenAccessEnhancedStateManager.providedFloatField(Me, index, Me._discount)
            Case 1
                Me.OpenAccessEnhancedStateManager.providedObjectField(Me, index, Me._order)
            Case 2
                Me.OpenAccessEnhancedStateManager.providedIntField(Me, index, Me._orderID)
            Case 3
                Me.OpenAccessEnhancedStateManager.providedObjectField(Me, index, Me._product)
            Case 4
                Me.OpenAccessEnhancedStateManager.providedIntField(Me, index, Me._productID)
            Case 5
                Me.OpenAccessEnhancedStateManager.providedShortField(Me, index, Me._quantity)
            Case 6
                Me.OpenAccessEnhancedStateManager.providedDecimalField(Me, index, Me._unitPrice)
            Case Else
                Throw New System.MemberAccessException("Internal error: struct slot access (provideField_invalidSlotNumber, slot=-1)")
        End Select

    End Sub

    ''' <summary>
    ''' Works in the opposite direction to ProvideField: asks the manager for a slot's value and
    ''' stores it straight into the private field. Because the setters are bypassed, no set*Field
    ''' call is made for the write.
    ''' </summary>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Overridable Sub OpenAccessEnhancedReplaceField(ByVal index As Integer) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedReplaceField
        Select Case index - OpenAccessEnhancedInheritedFieldCount
            Case 0
                Me._discount = Me.OpenAccessEnhancedStateManager.replacingFloatField(Me, index)
            Case 1
                ' The manager returns Object, so reference slots are cast, and a value of the
                ' wrong type throws InvalidCastException.
                Me._order = CType(Me.OpenAccessEnhancedStateManager.replacingObjectField(Me, index), Order)
            Case 2
                Me._orderID = Me.OpenAccessEnhancedStateManager.replacingIntField(Me, index)
            Case 3
                Me._product = CType(Me.OpenAccessEnhancedStateManager.replacingObjectField(Me, index), Product)
            Case 4
                Me._productID = Me.OpenAccessEnhancedStateManager.replacingIntField(Me, index)
            Case 5
                Me._quantity = Me.OpenAccessEnhancedStateManager.replacingShortField(Me, index)
            Case 6
                Me._unitPrice = Me.OpenAccessEnhancedStateManager.replacingDecimalField(Me, index)
            Case Else
                Throw New System.MemberAccessException("Internal error: struct slot access (replaceField_invalidSlotNumber, slot=-1)")
        End Select

    End Sub

    ''' <summary>
    ''' Provides the slots in array order. Duplicate indices are provided more than once, an empty
    ''' array does nothing, and a Nothing array throws NullReferenceException.
    ''' </summary>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Overridable Sub OpenAccessEnhancedProvideFields(ByVal indices() As Integer) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedProvideFields
        For i As Integer = 0 To indices.Length - 1
            Me.OpenAccessEnhancedProvideField(indices(i))
        Next

    End Sub

    ''' <summary>
    ''' Same loop for ReplaceField. A bad index partway through throws after the earlier slots have
    ''' already been replaced.
    ''' </summary>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Overridable Sub OpenAccessEnhancedReplaceFields(ByVal indices() As Integer) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedReplaceFields
        For i As Integer = 0 To indices.Length - 1
            Me.OpenAccessEnhancedReplaceField(indices(i))
        Next

    End Sub

    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Overridable Sub OpenAccessEnhancedCopyFields(ByVal other As object, ByVal indices() As Integer) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedCopyFields

    End Sub

    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Overridable Sub OpenAccessEnhancedCopyField(ByVal index As Integer) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedCopyField

    End Sub

    ''' <summary>
    ''' Lets an attached manager run its preSerialize step on this instance; a detached object
    ''' returns at once.
    ''' </summary>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Overridable Sub OpenAccessEnhancedPreSerialize() Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedPreSerialize
        If Not(OpenAccessEnhancedStateManager IsNot Nothing) Then
             Return
        Else
             OpenAccessEnhancedStateManager.preSerialize(Me)
        End If

    End Sub

    ''' <summary>
    ''' Copies the manager's flags into OpenAccessEnhancedFlags. With no manager the flags keep
    ''' their current value, 0 for a fresh instance, so the flag-gated accessors keep using the
    ''' plain fields.
    ''' </summary>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Overridable Sub OpenAccessEnhancedReplaceFlags() Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedReplaceFlags
        If Not(OpenAccessEnhancedStateManager IsNot Nothing) Then
             Return
        Else
             OpenAccessEnhancedFlags = OpenAccessEnhancedStateManager.replacingFlags(Me)
        End If

    End Sub

    ''' <summary>
    ''' Fills a key object from the private key fields, read directly. oid must be an
    ''' OrderDetail.ID: any other type makes the CType throw InvalidCastException, and Nothing makes
    ''' the first assignment throw NullReferenceException.
    ''' </summary>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Overridable Sub OpenAccessEnhancedCopyKeyFieldsToObjectId(ByVal oid As Object) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedCopyKeyFieldsToObjectId
        'Get a properly casted reference to the ObjectID.
        Dim typedoid As OrderDetail.ID = CType(oid, OrderDetail.ID)
        typedoid._orderID = Me._orderID
        typedoid._productID = Me._productID

    End Sub

    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Overridable Sub OpenAccessEnhancedCopyKeyFieldsToObjectId(ByVal fs As Telerik.OpenAccess.SPI.dataobjects.ObjectIdFieldSupplier, ByVal oid As Object) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedCopyKeyFieldsToObjectId
    End Sub

    ''' <summary>
    ''' Reverse of the method above. It writes the key from oid into _orderID and _productID
    ''' directly, without going through the state manager, and applies the same casting rules.
    ''' </summary>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Overridable Sub OpenAccessEnhancedCopyKeyFieldsFromObjectId(ByVal oid As Object) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedCopyKeyFieldsFromObjectId
        'Get a properly casted reference to the ObjectID.
        Dim typedoid As OrderDetail.ID = CType(oid, OrderDetail.ID)
        Me._orderID = typedoid._orderID
        Me._productID = typedoid._productID

    End Sub

    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Overridable Sub OpenAccessEnhancedCopyKeyFieldsFromObjectId(ByVal fs As Telerik.OpenAccess.SPI.dataobjects.ObjectIdFieldConsumer, ByVal oid As Object) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedCopyKeyFieldsFromObjectId
    End Sub

    ''' <summary>
    ''' Creates an empty key with both parts 0 for the caller to fill, for example through
    ''' OpenAccessEnhancedCopyKeyFieldsToObjectId.
    ''' </summary>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Overridable Function OpenAccessEnhancedNewObjectIdInstance() As Object Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedNewObjectIdInstance
        Return New OrderDetail.ID()

    End Function

    ''' <summary>
    ''' Parses the string form written by ID.ToString, such as "10248-11". Parse failures propagate
    ''' from the ID constructor.
    ''' </summary>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Overridable Function OpenAccessEnhancedNewObjectIdInstance(value as string) As Object Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedNewObjectIdInstance
        Return New OrderDetail.ID(value)

    End Function

    ''' <summary>
    ''' Builds a fresh instance bound to sm, with the key taken from oid. The order matters: the
    ''' manager must be attached before OpenAccessEnhancedReplaceFlags, which does nothing without
    ''' one. The key fields are then written directly, so no setter hands them to the manager.
    ''' </summary>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Overridable Function OpenAccessEnhancedNewInstance(ByVal sm As Telerik.OpenAccess.SPI.dataobjects.StateManager, ByVal oid As Object) As Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedNewInstance
        Dim result As OrderDetail = new OrderDetail
        result.OpenAccessEnhancedReplaceStateManager(sm)
        result.OpenAccessEnhancedReplaceFlags()
        result.OpenAccessEnhancedCopyKeyFieldsFromObjectId(oid)
        Return result

    End Function

    ''' <summary>
    ''' Same as the overload above, but both key fields stay at 0.
    ''' </summary>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Overridable Function OpenAccessEnhancedNewInstance(ByVal sm As Telerik.OpenAccess.SPI.dataobjects.StateManager) As Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedNewInstance
        Dim result As OrderDetail = New OrderDetail
        result.OpenAccessEnhancedReplaceStateManager(sm)
        result.OpenAccessEnhancedReplaceFlags()
        Return result

    End Function

    ''' <summary>
    ''' Composite key object for OrderDetail, holding the same two key values. Equals, GetHashCode
    ''' and ToString all depend on exactly these two fields.
    ''' </summary>
    Public Class ID
        Inherits System.Object
        Implements IObjectId

        Public Sub New()
        End Sub


        ''' <summary>
        ''' Splits the string at the first hyphen; for "10248-11" the hyphen is at 5, giving 10248,
        ''' then 11 from position 6. With no hyphen, IndexOf returns -1 and Substring throws
        ''' ArgumentOutOfRangeException. For "-5-3" the hyphen is at 0 and Int32.Parse("") throws
        ''' FormatException, while "5--3" parses to 5 and -3.
        ''' </summary>
        Public Sub New(s As String)

            Dim [next] As Integer = 0
            Dim [end] As Integer = s.IndexOf("-"c, [next])
            Me._orderID = Int32.Parse(s.Substring([next], [end] - [next]))

            [next] = [end] + 1
            Me._productID = Int32.Parse(s.Substring([next]))

        End Sub

        ''' <summary>
        ''' Two keys are equal when both parts match. Nothing, or any object that is not an
        ''' OrderDetail.ID, compares unequal, and the identity check returns True at once when a key
        ''' is compared with itself.
        ''' </summary>
        Public Overrides Function Equals(ByVal o As Object) As Boolean

            If Me Is o Then
                Return True
            End If

            If (Not (TypeOf o Is OrderDetail.ID)) Then
                Return False
            End If

            Dim other As OrderDetail.ID = CType(o, OrderDetail.ID)
            If (Not (Me._orderID = other._orderID)) Then
                Return False
            End If
            If (Not (Me._productID = other._productID)) Then
                Return False
            End If

            Return True

        End Function

        ''' <summary>
        ''' Integer.GetHashCode returns the value itself, so orderID 10248 and productID 11 give 29
        ''' * 10248 + 11 = 297203. The sum is kept in a Long, so a large orderID can't overflow it, and
        ''' the Long's hash folds it back into an Integer.
        ''' </summary>
        Public Overrides Function GetHashCode() As Integer

            ' Uses the same two fields as Equals, so equal keys hash alike.
            Dim hashCode As Long = 0
            hashCode = (29 * hashCode) + Me._orderID.GetHashCode()
            hashCode = (29 * hashCode) + Me._productID.GetHashCode()

            Return hashCode.GetHashCode()

        End Function

        ''' <summary>
        ''' Produces the form the string constructor reads back; orderID 10248 and productID 11 give
        ''' "10248-11".
        ''' </summary>
        Public Overrides Function ToString() As String

            Dim stringRepresentation As System.Text.StringBuilder = New StringBuilder()
            stringRepresentation.Append(Me._orderID).Append("-"c)
            stringRepresentation.Append(Me._productID)

            Return stringRepresentation.ToString()

        End Function

        ''' <summary>
        ''' Written directly by OpenAccessEnhancedCopyKeyFieldsToObjectId and read by
        ''' OpenAccessEnhancedCopyKeyFieldsFromObjectId in the outer class.
        ''' </summary>
        Public _orderID As Integer
        Public _productID As Integer

    End Class

    ''' <summary>
    ''' Runs once before the type is first used. It registers OrderDetail with the OpenAccess
    ''' registry, passing the reflection table of managed fields indexed by slot, no parent type and
    ''' a sample instance. Each field's array index is its slot number. Renaming a private field
    ''' without updating its string here makes GetField return Nothing for that slot.
    ''' </summary>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Shared Sub New()
        Dim fields(OpenAccessEnhancedSlotCount - 1) As System.Reflection.FieldInfo
        fields(0) = GetType(ClassLibrary2.OrderDetail).GetField("_discount", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        fields(1) = GetType(ClassLibrary2.OrderDetail).GetField("_order", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        fields(2) = GetType(ClassLibrary2.OrderDetail).GetField("_orderID", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        fields(3) = GetType(ClassLibrary2.OrderDetail).GetField("_product", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        fields(4) = GetType(ClassLibrary2.OrderDetail).GetField("_productID", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        fields(5) = GetType(ClassLibrary2.OrderDetail).GetField("_quantity", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        fields(6) = GetType(ClassLibrary2.OrderDetail).GetField("_unitPrice", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        ' Passed as Nothing, in line with OpenAccessEnhancedInheritedFieldCount staying 0.
        Dim parentType As System.Type = Nothing
        Telerik.OpenAccess.RT.PersistentClassesRegistry.RegisterType(GetType(ClassLibrary2.OrderDetail), fields, parentType, New OrderDetail)

    End Sub

    ''' <summary>
    ''' Total number of managed slots: 7 plus the inherited count of 0 gives 7.
    ''' </summary>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Shared Function OpenAccessEnhancedGetManagedFieldCount() As Integer
        Return OpenAccessEnhancedSlotCount + OpenAccessEnhancedInheritedFieldCount

    End Function

#End Region

End Class
