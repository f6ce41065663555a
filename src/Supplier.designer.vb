Option Strict On
Option Explicit On

Imports System
Imports System.Collections.Generic

<Global.System.Serializable()>  _
Public Class Supplier
    Implements Global.Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable
    
    Private _supplierID As Integer
    
    Private _companyName As String
    
    Private _contactName As String
    
    Private _contactTitle As String
    
    Private _address As String
    
    Private _city As String
    
    Private _region As String
    
    Private _postalCode As String
    
    Private _country As String
    
    Private _phone As String
    
    Private _fax As String
    
    Private _homePage As String
    
    Private _products As Global.System.Collections.Generic.IList(Of Product)
    
    Private Shared ReadOnly OpenAccessEnhancedInheritedFieldCount As Integer
    
    <Global.System.NonSerialized()>  _
    Protected OpenAccessEnhancedStateManager As Global.Telerik.OpenAccess.SPI.dataobjects.StateManager
    
    <Global.System.NonSerialized()>  _
    Protected OpenAccessEnhancedFlags As Short
    
    Private Shared ReadOnly OpenAccessEnhancedSlotCount As Integer
    
    Public Sub New()
        MyBase.New
        Me._products = New Global.System.Collections.Generic.List(Of Product)
    End Sub
    
    Public Overridable Property SupplierID() As Integer
        Get
            Return Supplier.OpenAccessEnhancedGet_supplierID(Me)
        End Get
        Set
            Supplier.OpenAccessEnhancedSet_supplierID(Me, value)
        End Set
    End Property
    
    Public Overridable Property CompanyName() As String
        Get
            Return Supplier.OpenAccessEnhancedGet_companyName(Me)
        End Get
        Set
            Supplier.OpenAccessEnhancedSet_companyName(Me, value)
        End Set
    End Property
    
    Public Overridable Property ContactName() As String
        Get
            Return Supplier.OpenAccessEnhancedGet_contactName(Me)
        End Get
        Set
            Supplier.OpenAccessEnhancedSet_contactName(Me, value)
        End Set
    End Property
    
    Public Overridable Property ContactTitle() As String
        Get
            Return Supplier.OpenAccessEnhancedGet_contactTitle(Me)
        End Get
        Set
            Supplier.OpenAccessEnhancedSet_contactTitle(Me, value)
        End Set
    End Property
    
    Public Overridable Property Address() As String
        Get
            Return Supplier.OpenAccessEnhancedGet_address(Me)
        End Get
        Set
            Supplier.OpenAccessEnhancedSet_address(Me, value)
        End Set
    End Property
    
    Public Overridable Property City() As String
        Get
            Return Supplier.OpenAccessEnhancedGet_city(Me)
        End Get
        Set
            Supplier.OpenAccessEnhancedSet_city(Me, value)
        End Set
    End Property
    
    Public Overridable Property Region() As String
        Get
            Return Supplier.OpenAccessEnhancedGet_region(Me)
        End Get
        Set
            Supplier.OpenAccessEnhancedSet_region(Me, value)
        End Set
    End Property
    
    Public Overridable Property PostalCode() As String
        Get
            Return Supplier.OpenAccessEnhancedGet_postalCode(Me)
        End Get
        Set
            Supplier.OpenAccessEnhancedSet_postalCode(Me, value)
        End Set
    End Property
    
    Public Overridable Property Country() As String
        Get
            Return Supplier.OpenAccessEnhancedGet_country(Me)
        End Get
        Set
            Supplier.OpenAccessEnhancedSet_country(Me, value)
        End Set
    End Property
    
    Public Overridable Property Phone() As String
        Get
            Return Supplier.OpenAccessEnhancedGet_phone(Me)
        End Get
        Set
            Supplier.OpenAccessEnhancedSet_phone(Me, value)
        End Set
    End Property
    
    Public Overridable Property Fax() As String
        Get
            Return Supplier.OpenAccessEnhancedGet_fax(Me)
        End Get
        Set
            Supplier.OpenAccessEnhancedSet_fax(Me, value)
        End Set
    End Property
    
    Public Overridable Property HomePage() As String
        Get
            Return Supplier.OpenAccessEnhancedGet_homePage(Me)
        End Get
        Set
            Supplier.OpenAccessEnhancedSet_homePage(Me, value)
        End Set
    End Property
    
    Public Overridable ReadOnly Property Products() As Global.System.Collections.Generic.IList(Of Product)
        Get
            Return Supplier.OpenAccessEnhancedGet_products(Me)
        End Get
    End Property
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Function OpenAccessEnhancedIsPersistent() As Boolean Implements Global.Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedIsPersistent
        If (Me.OpenAccessEnhancedStateManager Is Nothing) Then
            Return false
        End If
        Return Me.OpenAccessEnhancedStateManager.isPersistent(Me)
    End Function
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Function OpenAccessEnhancedIsTransactional() As Boolean Implements Global.Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedIsTransactional
        If (Me.OpenAccessEnhancedStateManager Is Nothing) Then
            Return false
        End If
        Return Me.OpenAccessEnhancedStateManager.isTransactional(Me)
    End Function
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Function OpenAccessEnhancedIsNew() As Boolean Implements Global.Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedIsNew
        If (Me.OpenAccessEnhancedStateManager Is Nothing) Then
            Return false
        End If
        Return Me.OpenAccessEnhancedStateManager.isNew(Me)
    End Function
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Function OpenAccessEnhancedIsDirty(ByVal fieldName As String) As Boolean Implements Global.Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedIsDirty
        If (Me.OpenAccessEnhancedStateManager Is Nothing) Then
            Return false
        End If
        Return Me.OpenAccessEnhancedStateManager.isDirty(Me, fieldName)
    End Function
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Function OpenAccessEnhancedIsDeleted() As Boolean Implements Global.Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedIsDeleted
        If (Me.OpenAccessEnhancedStateManager Is Nothing) Then
            Return false
        End If
        Return Me.OpenAccessEnhancedStateManager.isDeleted(Me)
    End Function
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Sub OpenAccessEnhancedMakeDirty(ByVal fieldName As String) Implements Global.Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedMakeDirty
        If (Me.OpenAccessEnhancedStateManager Is Nothing) Then
            Return
        End If
        Me.OpenAccessEnhancedStateManager.makeDirty(Me, fieldName)
    End Sub
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Function OpenAccessEnhancedGetPersistenceManager() As Global.Telerik.OpenAccess.SPI.IPersistenceManager Implements Global.Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedGetPersistenceManager
        If (Me.OpenAccessEnhancedStateManager Is Nothing) Then
            Return Nothing
        End If
        Return Me.OpenAccessEnhancedStateManager.GetPersistenceManager(Me)
    End Function
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Function OpenAccessEnhancedGetObjectId() As Object Implements Global.Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedGetObjectId
        If (Me.OpenAccessEnhancedStateManager Is Nothing) Then
            Return Nothing
        End If
        Return Me.OpenAccessEnhancedStateManager.getObjectId(Me)
    End Function
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Function OpenAccessEnhancedGetTransactionalObjectId() As Object Implements Global.Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedGetTransactionalObjectId
        If (Me.OpenAccessEnhancedStateManager Is Nothing) Then
            Return Nothing
        End If
        Return Me.OpenAccessEnhancedStateManager.getTransactionalObjectId(Me)
    End Function
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Shared Function OpenAccessEnhancedGet_address(ByVal instance As Supplier) As String
        If (instance.OpenAccessEnhancedFlags > 0) Then
            Dim localStateManager As Global.Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
            If (Not (localStateManager) Is Nothing) Then
                Dim slot As Integer = (0 + Supplier.OpenAccessEnhancedInheritedFieldCount)
                If (Not (localStateManager.isLoaded(instance, slot))) Then
                    Return localStateManager.getStringField(instance, slot, instance._address)
                End If
            End If
        End If
        Return instance._address
    End Function
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Shared Sub OpenAccessEnhancedSet_address(ByVal instance As Supplier, ByVal value As String)
        If (instance.OpenAccessEnhancedFlags <> 0) Then
            Dim localStateManager As Global.Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
            If (Not (localStateManager) Is Nothing) Then
                localStateManager.setStringField(instance, (0 + Supplier.OpenAccessEnhancedInheritedFieldCount), instance._address, value)
                Return
            End If
        End If
        instance._address = value
    End Sub
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Shared Function OpenAccessEnhancedGet_city(ByVal instance As Supplier) As String
        If (instance.OpenAccessEnhancedFlags > 0) Then
            Dim localStateManager As Global.Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
            If (Not (localStateManager) Is Nothing) Then
                Dim slot As Integer = (1 + Supplier.OpenAccessEnhancedInheritedFieldCount)
                If (Not (localStateManager.isLoaded(instance, slot))) Then
                    Return localStateManager.getStringField(instance, slot, instance._city)
                End If
            End If
        End If
        Return instance._city
    End Function
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Shared Sub OpenAccessEnhancedSet_city(ByVal instance As Supplier, ByVal value As String)
        If (instance.OpenAccessEnhancedFlags <> 0) Then
            Dim localStateManager As Global.Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
            If (Not (localStateManager) Is Nothing) Then
                localStateManager.setStringField(instance, (1 + Supplier.OpenAccessEnhancedInheritedFieldCount), instance._city, value)
                Return
            End If
        End If
        instance._city = value
    End Sub
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Shared Function OpenAccessEnhancedGet_companyName(ByVal instance As Supplier) As String
        If (instance.OpenAccessEnhancedFlags > 0) Then
            Dim localStateManager As Global.Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
            If (Not (localStateManager) Is Nothing) Then
                Dim slot As Integer = (2 + Supplier.OpenAccessEnhancedInheritedFieldCount)
                If (Not (localStateManager.isLoaded(instance, slot))) Then
                    Return localStateManager.getStringField(instance, slot, instance._companyName)
                End If
            End If
        End If
        Return instance._companyName
    End Function
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Shared Sub OpenAccessEnhancedSet_companyName(ByVal instance As Supplier, ByVal value As String)
        If (instance.OpenAccessEnhancedFlags <> 0) Then
            Dim localStateManager As Global.Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
            If (Not (localStateManager) Is Nothing) Then
                localStateManager.setStringField(instance, (2 + Supplier.OpenAccessEnhancedInheritedFieldCount), instance._companyName, value)
                Return
            End If
        End If
        instance._companyName = value
    End Sub
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Shared Function OpenAccessEnhancedGet_contactName(ByVal instance As Supplier) As String
        If (instance.OpenAccessEnhancedFlags > 0) Then
            Dim localStateManager As Global.Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
            If (Not (localStateManager) Is Nothing) Then
                Dim slot As Integer = (3 + Supplier.OpenAccessEnhancedInheritedFieldCount)
                If (Not (localStateManager.isLoaded(instance, slot))) Then
                    Return localStateManager.getStringField(instance, slot, instance._contactName)
                End If
            End If
        End If
        Return instance._contactName
    End Function
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Shared Sub OpenAccessEnhancedSet_contactName(ByVal instance As Supplier, ByVal value As String)
        If (instance.OpenAccessEnhancedFlags <> 0) Then
            Dim localStateManager As Global.Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
            If (Not (localStateManager) Is Nothing) Then
                localStateManager.setStringField(instance, (3 + Supplier.OpenAccessEnhancedInheritedFieldCount), instance._contactName, value)
                Return
            End If
        End If
        instance._contactName = value
    End Sub
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Shared Function OpenAccessEnhancedGet_contactTitle(ByVal instance As Supplier) As String
        If (instance.OpenAccessEnhancedFlags > 0) Then
            Dim localStateManager As Global.Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
            If (Not (localStateManager) Is Nothing) Then
                Dim slot As Integer = (4 + Supplier.OpenAccessEnhancedInheritedFieldCount)
                If (Not (localStateManager.isLoaded(instance, slot))) Then
                    Return localStateManager.getStringField(instance, slot, instance._contactTitle)
                End If
            End If
        End If
        Return instance._contactTitle
    End Function
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Shared Sub OpenAccessEnhancedSet_contactTitle(ByVal instance As Supplier, ByVal value As String)
        If (instance.OpenAccessEnhancedFlags <> 0) Then
            Dim localStateManager As Global.Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
            If (Not (localStateManager) Is Nothing) Then
                localStateManager.setStringField(instance, (4 + Supplier.OpenAccessEnhancedInheritedFieldCount), instance._contactTitle, value)
                Return
            End If
        End If
        instance._contactTitle = value
    End Sub
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Shared Function OpenAccessEnhancedGet_country(ByVal instance As Supplier) As String
        If (instance.OpenAccessEnhancedFlags > 0) Then
            Dim localStateManager As Global.Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
            If (Not (localStateManager) Is Nothing) Then
                Dim slot As Integer = (5 + Supplier.OpenAccessEnhancedInheritedFieldCount)
                If (Not (localStateManager.isLoaded(instance, slot))) Then
                    Return localStateManager.getStringField(instance, slot, instance._country)
                End If
            End If
        End If
        Return instance._country
    End Function
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Shared Sub OpenAccessEnhancedSet_country(ByVal instance As Supplier, ByVal value As String)
        If (instance.OpenAccessEnhancedFlags <> 0) Then
            Dim localStateManager As Global.Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
            If (Not (localStateManager) Is Nothing) Then
                localStateManager.setStringField(instance, (5 + Supplier.OpenAccessEnhancedInheritedFieldCount), instance._country, value)
                Return
            End If
        End If
        instance._country = value
    End Sub
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Shared Function OpenAccessEnhancedGet_fax(ByVal instance As Supplier) As String
        If (instance.OpenAccessEnhancedFlags > 0) Then
            Dim localStateManager As Global.Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
            If (Not (localStateManager) Is Nothing) Then
                Dim slot As Integer = (6 + Supplier.OpenAccessEnhancedInheritedFieldCount)
                If (Not (localStateManager.isLoaded(instance, slot))) Then
                    Return localStateManager.getStringField(instance, slot, instance._fax)
                End If
            End If
        End If
        Return instance._fax
    End Function
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Shared Sub OpenAccessEnhancedSet_fax(ByVal instance As Supplier, ByVal value As String)
        If (instance.OpenAccessEnhancedFlags <> 0) Then
            Dim localStateManager As Global.Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
            If (Not (localStateManager) Is Nothing) Then
                localStateManager.setStringField(instance, (6 + Supplier.OpenAccessEnhancedInheritedFieldCount), instance._fax, value)
                Return
            End If
        End If
        instance._fax = value
    End Sub
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Shared Function OpenAccessEnhancedGet_homePage(ByVal instance As Supplier) As String
        If (instance.OpenAccessEnhancedFlags > 0) Then
            Dim localStateManager As Global.Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
            If (Not (localStateManager) Is Nothing) Then
                Dim slot As Integer = (7 + Supplier.OpenAccessEnhancedInheritedFieldCount)
                If (Not (localStateManager.isLoaded(instance, slot))) Then
                    Return localStateManager.getStringField(instance, slot, instance._homePage)
                End If
            End If
        End If
        Return instance._homePage
    End Function
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Shared Sub OpenAccessEnhancedSet_homePage(ByVal instance As Supplier, ByVal value As String)
        If (instance.OpenAccessEnhancedFlags <> 0) Then
            Dim localStateManager As Global.Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
            If (Not (localStateManager) Is Nothing) Then
                localStateManager.setStringField(instance, (7 + Supplier.OpenAccessEnhancedInheritedFieldCount), instance._homePage, value)
                Return
            End If
        End If
        instance._homePage = value
    End Sub
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Shared Function OpenAccessEnhancedGet_phone(ByVal instance As Supplier) As String
        If (instance.OpenAccessEnhancedFlags > 0) Then
            Dim localStateManager As Global.Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
            If (Not (localStateManager) Is Nothing) Then
                Dim slot As Integer = (8 + Supplier.OpenAccessEnhancedInheritedFieldCount)
                If (Not (localStateManager.isLoaded(instance, slot))) Then
                    Return localStateManager.getStringField(instance, slot, instance._phone)
                End If
            End If
        End If
        Return instance._phone
    End Function
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Shared Sub OpenAccessEnhancedSet_phone(ByVal instance As Supplier, ByVal value As String)
        If (instance.OpenAccessEnhancedFlags <> 0) Then
            Dim localStateManager As Global.Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
            If (Not (localStateManager) Is Nothing) Then
                localStateManager.setStringField(instance, (8 + Supplier.OpenAccessEnhancedInheritedFieldCount), instance._phone, value)
                Return
            End If
        End If
        instance._phone = value
    End Sub
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Shared Function OpenAccessEnhancedGet_postalCode(ByVal instance As Supplier) As String
        If (instance.OpenAccessEnhancedFlags > 0) Then
            Dim localStateManager As Global.Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
            If (Not (localStateManager) Is Nothing) Then
                Dim slot As Integer = (9 + Supplier.OpenAccessEnhancedInheritedFieldCount)
                If (Not (localStateManager.isLoaded(instance, slot))) Then
                    Return localStateManager.getStringField(instance, slot, instance._postalCode)
                End If
            End If
        End If
        Return instance._postalCode
    End Function
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Shared Sub OpenAccessEnhancedSet_postalCode(ByVal instance As Supplier, ByVal value As String)
        If (instance.OpenAccessEnhancedFlags <> 0) Then
            Dim localStateManager As Global.Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
            If (Not (localStateManager) Is Nothing) Then
                localStateManager.setStringField(instance, (9 + Supplier.OpenAccessEnhancedInheritedFieldCount), instance._postalCode, value)
                Return
            End If
        End If
        instance._postalCode = value
    End Sub
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Shared Function OpenAccessEnhancedGet_products(ByVal instance As Supplier) As Global.System.Collections.Generic.IList(Of Product)
        Dim localStateManager As Global.Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
        If (Not (localStateManager) Is Nothing) Then
            Dim slot As Integer = (10 + Supplier.OpenAccessEnhancedInheritedFieldCount)
            If (Not (localStateManager.isLoaded(instance, slot))) Then
                Return CType(localStateManager.getObjectField(instance, slot, instance._products),Global.System.Collections.Generic.IList(Of Product))
            End If
        End If
        Return instance._products
    End Function
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Shared Sub OpenAccessEnhancedSet_products(ByVal instance As Supplier, ByVal value As Global.System.Collections.Generic.IList(Of Product))
        Dim localStateManager As Global.Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
        If (Not (localStateManager) Is Nothing) Then
            localStateManager.setObjectField(instance, (10 + Supplier.OpenAccessEnhancedInheritedFieldCount), instance._products, value)
            Return
        End If
        instance._products = value
    End Sub
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Shared Function OpenAccessEnhancedGet_region(ByVal instance As Supplier) As String
        If (instance.OpenAccessEnhancedFlags > 0) Then
            Dim localStateManager As Global.Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
            If (Not (localStateManager) Is Nothing) Then
                Dim slot As Integer = (11 + Supplier.OpenAccessEnhancedInheritedFieldCount)
                If (Not (localStateManager.isLoaded(instance, slot))) Then
                    Return localStateManager.getStringField(instance, slot, instance._region)
                End If
            End If
        End If
        Return instance._region
    End Function
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Shared Sub OpenAccessEnhancedSet_region(ByVal instance As Supplier, ByVal value As String)
        If (instance.OpenAccessEnhancedFlags <> 0) Then
            Dim localStateManager As Global.Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
            If (Not (localStateManager) Is Nothing) Then
                localStateManager.setStringField(instance, (11 + Supplier.OpenAccessEnhancedInheritedFieldCount), instance._region, value)
                Return
            End If
        End If
        instance._region = value
    End Sub
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Shared Function OpenAccessEnhancedGet_supplierID(ByVal instance As Supplier) As Integer
        Return instance._supplierID
    End Function
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Shared Sub OpenAccessEnhancedSet_supplierID(ByVal instance As Supplier, ByVal value As Integer)
        Dim localStateManager As Global.Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
        If (Not (localStateManager) Is Nothing) Then
            localStateManager.setIntField(instance, (12 + Supplier.OpenAccessEnhancedInheritedFieldCount), instance._supplierID, value)
            Return
        End If
        instance._supplierID = value
    End Sub
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Overridable Sub OpenAccessEnhancedReplaceStateManager(ByVal sm As Global.Telerik.OpenAccess.SPI.dataobjects.StateManager) Implements Global.Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedReplaceStateManager
        If (Not (Me.OpenAccessEnhancedStateManager) Is Nothing) Then
            Me.OpenAccessEnhancedStateManager = Me.OpenAccessEnhancedStateManager.replacingStateManager(Me, sm)
        Else
            Me.OpenAccessEnhancedStateManager = sm
        End If
    End Sub
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Overridable Sub OpenAccessEnhancedReplaceField(ByVal index As Integer) Implements Global.Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedReplaceField
        Select Case (index - Supplier.OpenAccessEnhancedInheritedFieldCount)
            Case 0
                Me._address = Me.OpenAccessEnhancedStateManager.replacingStringField(Me, index)
            Case 1
                Me._city = Me.OpenAccessEnhancedStateManager.replacingStringField(Me, index)
            Case 2
                Me._companyName = Me.OpenAccessEnhancedStateManager.replacingStringField(Me, index)
            Case 3
                Me._contactName = Me.OpenAccessEnhancedStateManager.replacingStringField(Me, index)
            Case 4
                Me._contactTitle = Me.OpenAccessEnhancedStateManager.replacingStringField(Me, index)
            Case 5
                Me._country = Me.OpenAccessEnhancedStateManager.replacingStringField(Me, index)
            Case 6
                Me._fax = Me.OpenAccessEnhancedStateManager.replacingStringField(Me, index)
            Case 7
                Me._homePage = Me.OpenAccessEnhancedStateManager.replacingStringField(Me, index)
            Case 8
                Me._phone = Me.OpenAccessEnhancedStateManager.replacingStringField(Me, index)
            Case 9
                Me._postalCode = Me.OpenAccessEnhancedStateManager.replacingStringField(Me, index)
            Case 10
                Me._products = CType(Me.OpenAccessEnhancedStateManager.replacingObjectField(Me, index),Global.System.Collections.Generic.IList(Of Product))
            Case 11
                Me._region = Me.OpenAccessEnhancedStateManager.replacingStringField(Me, index)
            Case 12
                Me._supplierID = Me.OpenAccessEnhancedStateManager.replacingIntField(Me, index)
            Case Else
                Throw New Global.System.MemberAccessException("Internal error: struct slot access (replaceField_invalidSlotNumber, slot=-1)")
        End Select
    End Sub
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Overridable Sub OpenAccessEnhancedProvideField(ByVal index As Integer) Implements Global.Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedProvideField
        Select Case (index - Supplier.OpenAccessEnhancedInheritedFieldCount)
            Case 0
                Me.OpenAccessEnhancedStateManager.providedStringField(Me, index, Me._address)
            Case 1
                Me.OpenAccessEnhancedStateManager.providedStringField(Me, index, Me._city)
            Case 2
                Me.OpenAccessEnhancedStateManager.providedStringField(Me, index, Me._companyName)
            Case 3
                Me.OpenAccessEnhancedStateManager.providedStringField(Me, index, Me._contactName)
            Case 4
                Me.OpenAccessEnhancedStateManager.providedStringField(Me, index, Me._contactTitle)
            Case 5
                Me.OpenAccessEnhancedStateManager.providedStringField(Me, index, Me._country)
            Case 6
                Me.OpenAccessEnhancedStateManager.providedStringField(Me, index, Me._fax)
            Case 7
                Me.OpenAccessEnhancedStateManager.providedStringField(Me, index, Me._homePage)
            Case 8
                Me.OpenAccessEnhancedStateManager.providedStringField(Me, index, Me._phone)
            Case 9
                Me.OpenAccessEnhancedStateManager.providedStringField(Me, index, Me._postalCode)
            Case 10
                Me.OpenAccessEnhancedStateManager.providedObjectField(Me, index, Me._products)
            Case 11
                Me.OpenAccessEnhancedStateManager.providedStringField(Me, index, Me._region)
            Case 12
                Me.OpenAccessEnhancedStateManager.providedIntField(Me, index, Me._supplierID)
            Case Else
                Throw New Global.System.MemberAccessException("Internal error: struct slot access (provideField_invalidSlotNumber, slot=-1)")
        End Select
    End Sub
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Overridable Sub OpenAccessEnhancedCopyField(ByVal index As Integer) Implements Global.Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedCopyField
    End Sub
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Overridable Sub OpenAccessEnhancedPreSerialize() Implements Global.Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedPreSerialize
        If (Me.OpenAccessEnhancedStateManager Is Nothing) Then
            Return
        End If
        Me.OpenAccessEnhancedStateManager.preSerialize(Me)
    End Sub
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Overridable Sub OpenAccessEnhancedReplaceFlags() Implements Global.Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedReplaceFlags
        If (Me.OpenAccessEnhancedStateManager Is Nothing) Then
            Return
        End If
        Me.OpenAccessEnhancedFlags = Me.OpenAccessEnhancedStateManager.replacingFlags(Me)
    End Sub
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Overridable Sub OpenAccessEnhancedReplaceFields(ByVal indices() As Integer) Implements Global.Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedReplaceFields
        Dim _i As Integer = 0
        Do While (_i < indices.Length)
            Me.OpenAccessEnhancedReplaceField(indices(_i))
            _i = (_i + 1)
        Loop
    End Sub
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Overridable Sub OpenAccessEnhancedProvideFields(ByVal indices() As Integer) Implements Global.Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedProvideFields
        Dim _i As Integer = 0
        Do While (_i < indices.Length)
            Me.OpenAccessEnhancedProvideField(indices(_i))
            _i = (_i + 1)
        Loop
    End Sub
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Overridable Sub OpenAccessEnhancedCopyFields(ByVal obj As Object, ByVal fieldNumbers() As Integer) Implements Global.Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedCopyFields
    End Sub
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Shared Sub New()
        OpenAccessEnhancedSlotCount = 13
        Dim persistentFields(12) As Global.System.Reflection.FieldInfo
        persistentFields(0) = GetType(Supplier).GetField("_address", Global.System.Reflection.BindingFlags.NonPublic Or Global.System.Reflection.BindingFlags.Instance)
        persistentFields(1) = GetType(Supplier).GetField("_city", Global.System.Reflection.BindingFlags.NonPublic Or Global.System.Reflection.BindingFlags.Instance)
        persistentFields(2) = GetType(Supplier).GetField("_companyName", Global.System.Reflection.BindingFlags.NonPublic Or Global.System.Reflection.BindingFlags.Instance)
        persistentFields(3) = GetType(Supplier).GetField("_contactName", Global.System.Reflection.BindingFlags.NonPublic Or Global.System.Reflection.BindingFlags.Instance)
        persistentFields(4) = GetType(Supplier).GetField("_contactTitle", Global.System.Reflection.BindingFlags.NonPublic Or Global.System.Reflection.BindingFlags.Instance)
        persistentFields(5) = GetType(Supplier).GetField("_country", Global.System.Reflection.BindingFlags.NonPublic Or Global.System.Reflection.BindingFlags.Instance)
        persistentFields(6) = GetType(Supplier).GetField("_fax", Global.System.Reflection.BindingFlags.NonPublic Or Global.System.Reflection.BindingFlags.Instance)
        persistentFields(7) = GetType(Supplier).GetField("_homePage", Global.System.Reflection.BindingFlags.NonPublic Or Global.System.Reflection.BindingFlags.Instance)
        persistentFields(8) = GetType(Supplier).GetField("_phone", Global.System.Reflection.BindingFlags.NonPublic Or Global.System.Reflection.BindingFlags.Instance)
        persistentFields(9) = GetType(Supplier).GetField("_postalCode", Global.System.Reflection.BindingFlags.NonPublic Or Global.System.Reflection.BindingFlags.Instance)
        persistentFields(10) = GetType(Supplier).GetField("_products", Global.System.Reflection.BindingFlags.NonPublic Or Global.System.Reflection.BindingFlags.Instance)
        persistentFields(11) = GetType(Supplier).GetField("_region", Global.System.Reflection.BindingFlags.NonPublic Or Global.System.Reflection.BindingFlags.Instance)
        persistentFields(12) = GetType(Supplier).GetField("_supplierID", Global.System.Reflection.BindingFlags.NonPublic Or Global.System.Reflection.BindingFlags.Instance)
        Dim parentType As Global.System.Type = Nothing
        Global.Telerik.OpenAccess.RT.PersistentClassesRegistry.RegisterType(GetType(Supplier), persistentFields, parentType, New Supplier)
    End Sub
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Shared Function OpenAccessEnhancedGetManagedFieldCount() As Integer
        Return (Supplier.OpenAccessEnhancedSlotCount + Supplier.OpenAccessEnhancedInheritedFieldCount)
    End Function
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Overridable Overloads Sub OpenAccessEnhancedCopyKeyFieldsToObjectId(ByVal oid As Object) Implements Global.Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedCopyKeyFieldsToObjectId
        Dim typedOid As Global.Telerik.OpenAccess.RT.OID.IntIdentity = CType(oid,Global.Telerik.OpenAccess.RT.OID.IntIdentity)
        Throw New Global.System.MemberAccessException("Called CopyKeyFieldsToOjectId with Single Field Id.")
    End Sub
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Overridable Overloads Sub OpenAccessEnhancedCopyKeyFieldsToObjectId(ByVal fieldSupplier As Global.Telerik.OpenAccess.SPI.dataobjects.ObjectIdFieldSupplier, ByVal oid As Object) Implements Global.Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedCopyKeyFieldsToObjectId
    End Sub
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Overridable Overloads Sub OpenAccessEnhancedCopyKeyFieldsFromObjectId(ByVal oid As Object) Implements Global.Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedCopyKeyFieldsFromObjectId
        Dim typedOid As Global.Telerik.OpenAccess.RT.OID.IntIdentity = CType(oid,Global.Telerik.OpenAccess.RT.OID.IntIdentity)
        Me._supplierID = typedOid.getKey
    End Sub
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Overridable Overloads Sub OpenAccessEnhancedCopyKeyFieldsFromObjectId(ByVal fieldConsumer As Global.Telerik.OpenAccess.SPI.dataobjects.ObjectIdFieldConsumer, ByVal oid As Object) Implements Global.Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedCopyKeyFieldsFromObjectId
    End Sub
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Overridable Function OpenAccessEnhancedNewObjectIdInstance() As Object Implements Global.Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedNewObjectIdInstance
        Return New Global.Telerik.OpenAccess.RT.OID.IntIdentity(GetType(Supplier), Me._supplierID)
    End Function
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Overridable Function OpenAccessEnhancedNewObjectIdInstance(ByVal key As String) As Object Implements Global.Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedNewObjectIdInstance
        Return New Global.Telerik.OpenAccess.RT.OID.IntIdentity(GetType(Supplier), key)
    End Function
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Overridable Function OpenAccessEnhancedNewInstance(ByVal sm As Global.Telerik.OpenAccess.SPI.dataobjects.StateManager, ByVal oid As Object) As Global.Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable Implements Global.Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedNewInstance
        Dim result As Supplier = New Supplier
        result.OpenAccessEnhancedReplaceStateManager(sm)
        result.OpenAccessEnhancedReplaceFlags
        result.OpenAccessEnhancedCopyKeyFieldsFromObjectId(oid)
        Return result
    End Function
    
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Overridable Function OpenAccessEnhancedNewInstance(ByVal sm As Global.Telerik.OpenAccess.SPI.dataobjects.StateManager) As Global.Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable Implements Global.Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedNewInstance
        Dim result As Supplier = New Supplier
        result.OpenAccessEnhancedReplaceStateManager(sm)
        result.OpenAccessEnhancedReplaceFlags
        Return result
    End Function
    
End Class
