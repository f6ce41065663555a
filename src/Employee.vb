' Defines the Employee record: simple values such as names, address, dates and photo, plus links
' to a manager, reports, territories and orders, all imported alongside Telerik.OpenAccess. Each
' property reads or writes its own private field directly, with no checks, conversions or
' cross-updates between related fields. The constructor gives every collection an empty list
' before calling a partial hook, so other parts of the class can add setup code that already sees
' those lists.
Imports Telerik.OpenAccess

Public Partial Class Employee
#Region "Persistent Properties"
        ''' <summary>
        ''' Any integer is accepted, including zero or negative values; nothing here checks that IDs
        ''' are unique.
        ''' </summary>
        Private _employeeID As Integer
    Public Overridable Property EmployeeID() As Integer
        Get
            Return Me._employeeID
        End Get
        Set(ByVal value As Integer)
            Me._employeeID = value
        End Set
    End Property
		
    Private _lastName As String
    Public Overridable Property LastName() As String
        Get
            Return Me._lastName
        End Get
        Set(ByVal value As String)
            Me._lastName = value
        End Set
    End Property
		
    Private _firstName As String
    Public Overridable Property FirstName() As String
        Get
            Return Me._firstName
        End Get
        Set(ByVal value As String)
            Me._firstName = value
        End Set
    End Property
		
    Private _title As String
    Public Overridable Property Title() As String
        Get
            Return Me._title
        End Get
        Set(ByVal value As String)
            Me._title = value
        End Set
    End Property
		
    Private _titleOfCourtesy As String
    Public Overridable Property TitleOfCourtesy() As String
        Get
            Return Me._titleOfCourtesy
        End Get
        Set(ByVal value As String)
            Me._titleOfCourtesy = value
        End Set
    End Property
		
    ''' <summary>
    ''' A Nullable Date lets a missing birth date be stored as no value (HasValue is False) rather
    ''' than as a default date.
    ''' </summary>
    Private _birthDate As Nullable(Of Date)
    Public Overridable Property BirthDate() As Nullable(Of Date)
        Get
            Return Me._birthDate
        End Get
        Set(ByVal value As Nullable(Of Date))
            Me._birthDate = value
        End Set
    End Property
		
    Private _hireDate As Nullable(Of Date)
    Public Overridable Property HireDate() As Nullable(Of Date)
        Get
            Return Me._hireDate
        End Get
        Set(ByVal value As Nullable(Of Date))
            Me._hireDate = value
        End Set
    End Property
		
    Private _address As String
    Public Overridable Property Address() As String
        Get
            Return Me._address
        End Get
        Set(ByVal value As String)
            Me._address = value
        End Set
    End Property
		
    Private _city As String
    Public Overridable Property City() As String
        Get
            Return Me._city
        End Get
        Set(ByVal value As String)
            Me._city = value
        End Set
    End Property
		
    Private _region As String
    Public Overridable Property Region() As String
        Get
            Return Me._region
        End Get
        Set(ByVal value As String)
            Me._region = value
        End Set
    End Property
		
    Private _postalCode As String
    Public Overridable Property PostalCode() As String
        Get
            Return Me._postalCode
        End Get
        Set(ByVal value As String)
            Me._postalCode = value
        End Set
    End Property
		
    Private _country As String
    Public Overridable Property Country() As String
        Get
            Return Me._country
        End Get
        Set(ByVal value As String)
            Me._country = value
        End Set
    End Property
		
    Private _homePhone As String
    Public Overridable Property HomePhone() As String
        Get
            Return Me._homePhone
        End Get
        Set(ByVal value As String)
            Me._homePhone = value
        End Set
    End Property
		
    Private _extension As String
    Public Overridable Property Extension() As String
        Get
            Return Me._extension
        End Get
        Set(ByVal value As String)
            Me._extension = value
        End Set
    End Property
		
    ''' <summary>
    ''' Arrays are reference types, so the getter hands out the stored array itself, and changes a
    ''' caller makes to its bytes show up in this Employee.
    ''' </summary>
    Private _photo As Byte()
    Public Overridable Property Photo() As Byte()
        Get
            Return Me._photo
        End Get
        Set(ByVal value As Byte())
            Me._photo = value
        End Set
    End Property
		
    Private _notes As String
    Public Overridable Property Notes() As String
        Get
            Return Me._notes
        End Get
        Set(ByVal value As String)
            Me._notes = value
        End Set
    End Property
		
    ''' <summary>
    ''' This number is kept apart from the ReportsTo object below, and setting one does not update
    ''' the other, so code that changes a manager must set both to keep them matching.
    ''' </summary>
    Private _reportsToID As Nullable(Of Integer)
    Public Overridable Property ReportsToID() As Nullable(Of Integer)
        Get
            Return Me._reportsToID
        End Get
        Set(ByVal value As Nullable(Of Integer))
            Me._reportsToID = value
        End Set
    End Property
		
    Private _photoPath As String
    Public Overridable Property PhotoPath() As String
        Get
            Return Me._photoPath
        End Get
        Set(ByVal value As String)
            Me._photoPath = value
        End Set
    End Property
		
#End Region
#Region "Persistent Navigation Properties"
	''' <summary>
	''' Holds the manager as an object; it can be Nothing, for example for an employee at the top
	''' who reports to no one.
	''' </summary>
	Private _reportsTo As Employee
	Public Overridable Property ReportsTo() As Employee
		Get
			Return Me._reportsTo
		End Get
		Set(ByVal value As Employee)
			Me._reportsTo = value
		End Set
	End Property

	
	''' <summary>
	''' The property is read-only, but the list it returns is not, so territories are added and
	''' removed through the returned list.
	''' </summary>
	Private _territories As IList(Of Territory)
	Public Overridable ReadOnly Property Territories() As IList(Of Territory)
		Get 
			Return Me._territories
		End Get
	End Property

	''' <summary>
	''' Changing a report's ReportsTo does not add or remove that report here; this list is only
	''' changed when code edits it directly.
	''' </summary>
	Private _employees As IList(Of Employee)
	Public Overridable ReadOnly Property Employees() As IList(Of Employee)
		Get 
			Return Me._employees
		End Get
	End Property

	Private _orders As IList(Of Order)
	Public Overridable ReadOnly Property Orders() As IList(Of Order)
		Get 
			Return Me._orders
		End Get
	End Property

#End Region
#Region "Persistent Class Construction"
	''' <summary>
	''' The lists are made before NewBehavior runs, so the hook never sees a Nothing collection, and
	''' a new Employee always starts with three empty lists rather than Nothing.
	''' </summary>
	Public Sub New()
		Me._territories = New List(Of Territory)()
		Me._employees = New List(Of Employee)()
		Me._orders = New List(Of Order)()
		' NewBehavior is a partial method, so if no other part of the class gives it a body,
		' Visual Basic drops this call and construction ends after the lists are made.
		Me.NewBehavior()
	End Sub

   Partial Private Sub NewBehavior()
   End Sub
#End Region

End Class
