' Holds one employee record as a set of read-write properties, each reading and writing its own
' private backing field declared in the other part of this partial class. No property validates,
' converts or copies its value, so the next get returns exactly what a caller last set. Every
' property is Overridable, so a derived class may replace any getter or setter. No property calls
' another, so they share no state beyond their own fields.
Imports Telerik.OpenAccess
Partial Public Class LargeEmployee

    ''' <summary>
    ''' EmployeeID is a plain Integer, so it can't be Nothing: a new instance reads 0 until it is
    ''' set.
    ''' </summary>
    Public Overridable Property EmployeeID() As Integer
        Get
            Return _employeeID
        End Get
        Set(ByVal value As Integer)
            _employeeID = value
        End Set
    End Property
    ''' <summary>
    ''' Like every String property here, the setter stores Nothing or an empty string as given, so
    ''' readers must be ready for both.
    ''' </summary>
    Public Overridable Property LastName() As String
        Get
            Return _lastName
        End Get
        Set(ByVal value As String)
            _lastName = value
        End Set
    End Property

    Public Overridable Property FirstName() As String
        Get
            Return _firstName
        End Get
        Set(ByVal value As String)
            _firstName = value
        End Set
    End Property

    Public Overridable Property Title() As String
        Get
            Return _title
        End Get
        Set(ByVal value As String)
            _title = value
        End Set
    End Property

    Public Overridable Property TitleOfCourtesy() As String
        Get
            Return _titleOfCourtesy
        End Get
        Set(ByVal value As String)
            _titleOfCourtesy = value
        End Set
    End Property

    ''' <summary>
    ''' Declared as Nullable(Of Date) while the field is Nullable(Of DateTime). Date is the Visual
    ''' Basic name for DateTime, so no conversion happens, and an unset value reads Nothing with
    ''' HasValue False.
    ''' </summary>
    Public Overridable Property BirthDate() As Nullable(Of Date)
        Get
            Return _birthDate
        End Get
        Set(ByVal value As Nullable(Of Date))
            _birthDate = value
        End Set
    End Property

    Public Overridable Property HireDate() As Nullable(Of Date)
        Get
            Return _hireDate
        End Get
        Set(ByVal value As Nullable(Of Date))
            _hireDate = value
        End Set
    End Property

    Public Overridable Property Address() As String
        Get
            Return _address
        End Get
        Set(ByVal value As String)
            _address = value
        End Set
    End Property

    Public Overridable Property City() As String
        Get
            Return _city
        End Get
        Set(ByVal value As String)
            _city = value
        End Set
    End Property

    Public Overridable Property Region() As String
        Get
            Return _region
        End Get
        Set(ByVal value As String)
            _region = value
        End Set
    End Property

    Public Overridable Property PostalCode() As String
        Get
            Return _postalCode
        End Get
        Set(ByVal value As String)
            _postalCode = value
        End Set
    End Property

    Public Overridable Property Country() As String
        Get
            Return _country
        End Get
        Set(ByVal value As String)
            _country = value
        End Set
    End Property

    Public Overridable Property HomePhone() As String
        Get
            Return _homePhone
        End Get
        Set(ByVal value As String)
            _homePhone = value
        End Set
    End Property

    Public Overridable Property Extension() As String
        Get
            Return _extension
        End Get
        Set(ByVal value As String)
            _extension = value
        End Set
    End Property

    ''' <summary>
    ''' The getter returns the stored array itself, not a copy, so changing bytes in it changes this
    ''' object's photo. The setter likewise keeps the caller's array rather than copying it.
    ''' </summary>
    Public Overridable Property Photo() As Byte()
        Get
            Return _photo
        End Get
        Set(ByVal value As Byte())
            _photo = value
        End Set
    End Property

    Public Overridable Property Notes() As String
        Get
            Return _notes
        End Get
        Set(ByVal value As String)
            _notes = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing means no value is set, and a new instance reads Nothing here. HasValue tells a
    ''' stored 0 apart from no value.
    ''' </summary>
    Public Overridable Property ReportsTo() As Nullable(Of Integer)
        Get
            Return _reportsTo
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _reportsTo = value
        End Set
    End Property

    Public Overridable Property PhotoPath() As String
        Get
            Return _photoPath
        End Get
        Set(ByVal value As String)
            _photoPath = value
        End Set
    End Property

End Class
