''' <summary>
''' Holds one product's data as plain state: each property reads and writes its own private field,
''' with no checks or conversion. Every public member is Overridable, so a derived class can replace
''' any accessor. Values a product may lack use Nullable types, which keeps "not set" separate from
''' zero. The related Category and Supplier objects sit beside the raw SupplierID and CategoryID
''' values, and the order-detail list exists from construction onward.
''' </summary>
Public Class Product

#Region " Fields "

    Private _productID As Integer
    Private _productName As String
    ''' <summary>
    ''' SupplierID and Supplier are stored separately, so assigning one leaves the other as it was.
    ''' CategoryID and Category work the same way.
    ''' </summary>
    Private _supplierID As Nullable(Of Integer)
    Private _categoryID As Nullable(Of Integer)
    Private _quantityPerUnit As String
    Private _unitPrice As Nullable(Of Decimal)
    Private _unitsInStock As Nullable(Of Short)
    Private _unitsOnOrder As Nullable(Of Short)
    Private _reorderLevel As Nullable(Of Short)
    ''' <summary>
    ''' Discontinued and Voa_class are not nullable, so a new instance starts with False and 0.
    ''' </summary>
    Private _discontinued As Boolean
    Private _voaClass As Integer
    Private _pges As Nullable(Of Integer)
    Private _category As Category
    Private _supplier As Supplier
    ''' <summary>
    ''' Only the constructor assigns this field, and no setter replaces it afterwards.
    ''' </summary>
    Private _orderDetails As IList(Of OrderDetail)

#End Region

#Region " Construtors "

    Public Sub New()
        MyBase.New()
        ' Creating the list here means OrderDetails returns an empty list on a fresh instance, not
        ' Nothing, so callers can add items at once.
        _orderDetails = New List(Of OrderDetail)
    End Sub

#End Region

#Region " Properties "

    Public Overridable Property ProductID() As Integer
        Get
            Return _productID
        End Get
        Set(ByVal value As Integer)
            _productID = value
        End Set
    End Property

    Public Overridable Property ProductName() As String
        Get
            Return _productName
        End Get
        Set(ByVal value As String)
            _productName = value
        End Set
    End Property

    Public Overridable Property SupplierID() As Nullable(Of Integer)
        Get
            Return _supplierID
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _supplierID = value
        End Set
    End Property

    Public Overridable Property CategoryID() As Nullable(Of Integer)
        Get
            Return _categoryID
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _categoryID = value
        End Set
    End Property

    Public Overridable Property QuantityPerUnit() As String
        Get
            Return _quantityPerUnit
        End Get
        Set(ByVal value As String)
            _quantityPerUnit = value
        End Set
    End Property

    ''' <summary>
    ''' The value is stored exactly as given, including Nothing. Callers must test HasValue before
    ''' reading Value.
    ''' </summary>
    Public Overridable Property UnitPrice() As Nullable(Of Decimal)
        Get
            Return _unitPrice
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _unitPrice = value
        End Set
    End Property

    ''' <summary>
    ''' Short covers -32768 to 32767. A larger count overflows when it is converted to Short, before
    ''' it reaches this setter.
    ''' </summary>
    Public Overridable Property UnitsInStock() As Nullable(Of Short)
        Get
            Return _unitsInStock
        End Get
        Set(ByVal value As Nullable(Of Short))
            _unitsInStock = value
        End Set
    End Property

    Public Overridable Property UnitsOnOrder() As Nullable(Of Short)
        Get
            Return _unitsOnOrder
        End Get
        Set(ByVal value As Nullable(Of Short))
            _unitsOnOrder = value
        End Set
    End Property

    Public Overridable Property ReorderLevel() As Nullable(Of Short)
        Get
            Return _reorderLevel
        End Get
        Set(ByVal value As Nullable(Of Short))
            _reorderLevel = value
        End Set
    End Property

    Public Overridable Property Discontinued() As Boolean
        Get
            Return _discontinued
        End Get
        Set(ByVal value As Boolean)
            _discontinued = value
        End Set
    End Property

    Public Overridable Property Voa_class() As Integer
        Get
            Return _voaClass
        End Get
        Set(ByVal value As Integer)
            _voaClass = value
        End Set
    End Property

    Public Overridable Property Pges() As Nullable(Of Integer)
        Get
            Return _pges
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _pges = value
        End Set
    End Property

    Public Overridable Property Category() As Category
        Get
            Return _category
        End Get
        Set(ByVal value As Category)
            _category = value
        End Set
    End Property

    Public Overridable Property Supplier() As Supplier
        Get
            Return _supplier
        End Get
        Set(ByVal value As Supplier)
            _supplier = value
        End Set
    End Property

    ''' <summary>
    ''' Only the reference is read-only. Callers add and remove items through the returned list,
    ''' which is the object this instance holds, so the product sees those changes.
    ''' </summary>
    Public Overridable ReadOnly Property OrderDetails() As IList(Of OrderDetail)
        Get
            Return _orderDetails
        End Get
    End Property

#End Region

End Class
