''' <summary>
''' Holds the data of one order as plain mutable properties: key and shipping fields, nullable
''' values for fields that may be absent, references to a related Customer, Employee and Shipper,
''' and a list of OrderDetail lines. Every property is Overridable, so a derived type can intercept
''' any get or set without changing callers. No member validates input or keeps fields in step with
''' each other, since each setter stores what it is given and each getter returns it. The brackets
''' around the class name make it an escaped identifier, so the type is still named Order.
''' </summary>
Public Class [Order]
    ''' <summary>
    ''' A new instance reports 0 here until the setter runs, because a plain Integer cannot hold
    ''' Nothing.
    ''' </summary>
    Private _orderID As Integer
    Public Overridable Property OrderID As Integer
        Get
            Return _orderID
        End Get
        Set(value As Integer)
            _orderID = value
        End Set
    End Property

    ''' <summary>
    ''' String fields start as Nothing, not an empty string, so readers of CustomerID and the ship
    ''' fields below must handle Nothing.
    ''' </summary>
    Private _customerID As String
    Public Overridable Property CustomerID As String
        Get
            Return _customerID
        End Get
        Set(value As String)
            _customerID = value
        End Set
    End Property

    ''' <summary>
    ''' Integer? lets an order carry no employee, and HasValue stays False until a value is
    ''' assigned.
    ''' </summary>
    Private _employeeID As Integer?
    Public Overridable Property EmployeeID As Integer?
        Get
            Return _employeeID
        End Get
        Set(value As Integer?)
            _employeeID = value
        End Set
    End Property

    ''' <summary>
    ''' The three dates are independent nullables, and nothing here checks that RequiredDate or
    ''' ShippedDate fall after OrderDate.
    ''' </summary>
    Private _orderDate As DateTime?
    Public Overridable Property OrderDate As DateTime?
        Get
            Return _orderDate
        End Get
        Set(value As DateTime?)
            _orderDate = value
        End Set
    End Property

    Private _requiredDate As DateTime?
    Public Overridable Property RequiredDate As DateTime?
        Get
            Return _requiredDate
        End Get
        Set(value As DateTime?)
            _requiredDate = value
        End Set
    End Property

    Private _shippedDate As DateTime?
    Public Overridable Property ShippedDate As DateTime?
        Get
            Return _shippedDate
        End Get
        Set(value As DateTime?)
            _shippedDate = value
        End Set
    End Property

    Private _shipVia As Integer?
    Public Overridable Property ShipVia As Integer?
        Get
            Return _shipVia
        End Get
        Set(value As Integer?)
            _shipVia = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing is distinct from 0 here, so code that adds Freight to a total must choose how to
    ''' treat a missing value; for example, Freight.GetValueOrDefault() yields 0.
    ''' </summary>
    Private _freight As Decimal?
    Public Overridable Property Freight As Decimal?
        Get
            Return _freight
        End Get
        Set(value As Decimal?)
            _freight = value
        End Set
    End Property

    Private _shipName As String
    Public Overridable Property ShipName As String
        Get
            Return _shipName
        End Get
        Set(value As String)
            _shipName = value
        End Set
    End Property

    Private _shipAddress As String
    Public Overridable Property ShipAddress As String
        Get
            Return _shipAddress
        End Get
        Set(value As String)
            _shipAddress = value
        End Set
    End Property

    Private _shipCity As String
    Public Overridable Property ShipCity As String
        Get
            Return _shipCity
        End Get
        Set(value As String)
            _shipCity = value
        End Set
    End Property

    Private _shipRegion As String
    Public Overridable Property ShipRegion As String
        Get
            Return _shipRegion
        End Get
        Set(value As String)
            _shipRegion = value
        End Set
    End Property

    Private _shipPostalCode As String
    Public Overridable Property ShipPostalCode As String
        Get
            Return _shipPostalCode
        End Get
        Set(value As String)
            _shipPostalCode = value
        End Set
    End Property

    Private _shipCountry As String
    Public Overridable Property ShipCountry As String
        Get
            Return _shipCountry
        End Get
        Set(value As String)
            _shipCountry = value
        End Set
    End Property

    ''' <summary>
    ''' This reference is stored apart from CustomerID, and setting one does not update the other;
    ''' the same holds for Employee and Shipper below.
    ''' </summary>
    Private _customer As Customer
    Public Overridable Property Customer As Customer
        Get
            Return _customer
        End Get
        Set(value As Customer)
            _customer = value
        End Set
    End Property

    Private _employee As Employee
    Public Overridable Property Employee As Employee
        Get
            Return _employee
        End Get
        Set(value As Employee)
            _employee = value
        End Set
    End Property

    Private _shipper As Shipper
    Public Overridable Property Shipper As Shipper
        Get
            Return _shipper
        End Get
        Set(value As Shipper)
            _shipper = value
        End Set
    End Property

    ''' <summary>
    ''' There is no setter, so callers cannot replace the list, but the getter returns the live
    ''' field, so they add and remove detail lines through it directly.
    ''' </summary>
    Public Overridable ReadOnly Property OrderDetails As IList(Of OrderDetail)
        Get
            Return _orderDetails
        End Get
    End Property
    ''' <summary>
    ''' The initializer runs at construction, so a new order returns an empty list rather than
    ''' Nothing, even though the field is declared after the property.
    ''' </summary>
    Private _orderDetails As IList(Of OrderDetail) = New List(Of OrderDetail)()
End Class
