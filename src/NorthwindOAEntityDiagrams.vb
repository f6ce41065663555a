' Defines a data context over a Northwind-style model, built on OpenAccessContext. Three shared
' fields hold the default connection name, a SQL Server backend configuration and mapping metadata
' read from an embedded resource. Every constructor passes a connection, a backend and metadata to
' the base class, using the shared defaults for any value the caller does not supply. Each
' read-only property returns a LINQ query over one entity type through the base class's GetAll.
Option Strict On
Option Explicit On

Imports Telerik.OpenAccess
Imports Telerik.OpenAccess.Metadata


Public Class NorthwindOAEntityDiagrams
	Inherits Telerik.OpenAccess.OpenAccessContext

	Private Shared connectionStringName As String = "NorthwindOAEntityDiagrams"
	''' <summary>
	''' Shared fields initialize in declaration order on first use of the class, so
	''' GetBackendConfiguration runs once and every context built with the default backend shares
	''' this one object.
	''' </summary>
	Private Shared backend As Telerik.OpenAccess.BackendConfiguration = GetBackendConfiguration()
	''' <summary>
	''' The mapping is loaded from an embedded assembly resource; if no resource has this name, type
	''' initialization fails and no constructor can complete.
	''' </summary>
	Private Shared metadataSource As Telerik.OpenAccess.Metadata.MetadataSource = Telerik.OpenAccess.Metadata.XmlMetadataSource.FromAssemblyResource("EntityDiagrams1.rlinq")

	Public Sub New()
		MyBase.New(connectionStringName, backend, metadataSource)
	End Sub

	''' <summary>
	''' Keeps the shared backend and mapping but uses the caller's connection value in place of the
	''' default name.
	''' </summary>
	Public Sub New(ByVal connection As String)
		MyBase.New(connection, backend, metadataSource)
	End Sub

	Public Sub New(ByVal backendConfiguration As Telerik.OpenAccess.BackendConfiguration)
		MyBase.New(connectionStringName, backendConfiguration, metadataSource)
	End Sub

	''' <summary>
	''' The parameter hides the shared metadataSource field, so the caller's mapping is used while
	''' the shared backend is kept.
	''' </summary>
	Public Sub New(ByVal connection As String, ByVal metadataSource As Telerik.OpenAccess.Metadata.MetadataSource)
		MyBase.New(connection, backend, metadataSource)
	End Sub

	Public Sub New(ByVal connection As String, ByVal backendConfiguration As Telerik.OpenAccess.BackendConfiguration, ByVal metadataSource As Telerik.OpenAccess.Metadata.MetadataSource)
		MyBase.New(connection, backendConfiguration, metadataSource)
	End Sub

	Public ReadOnly Property Categories() As System.Linq.IQueryable(Of Category)
		Get
			' GetAll is called on every read of the property and returns a deferred query, so no
			' rows are fetched until the result is enumerated.
			Return GetAll(Of Category)()
		End Get
	End Property

	Public ReadOnly Property CustomerDemographics() As System.Linq.IQueryable(Of CustomerDemographic)
		Get
			Return GetAll(Of CustomerDemographic)()
		End Get
	End Property

	Public ReadOnly Property Customers() As System.Linq.IQueryable(Of Customer)
		Get
			Return GetAll(Of Customer)()
		End Get
	End Property

	Public ReadOnly Property Employees() As System.Linq.IQueryable(Of Employee)
		Get
			Return GetAll(Of Employee)()
		End Get
	End Property

	Public ReadOnly Property LargeEmployees() As System.Linq.IQueryable(Of LargeEmployee)
		Get
			Return GetAll(Of LargeEmployee)()
		End Get
	End Property

	Public ReadOnly Property Messages() As System.Linq.IQueryable(Of Message)
		Get
			Return GetAll(Of Message)()
		End Get
	End Property

	Public ReadOnly Property OrderDetails() As System.Linq.IQueryable(Of OrderDetail)
		Get
			Return GetAll(Of OrderDetail)()
		End Get
	End Property

	Public ReadOnly Property Orders() As System.Linq.IQueryable(Of Order)
		Get
			Return GetAll(Of Order)()
		End Get
	End Property

	Public ReadOnly Property Products() As System.Linq.IQueryable(Of Product)
		Get
			Return GetAll(Of Product)()
		End Get
	End Property

	Public ReadOnly Property RadProducts() As System.Linq.IQueryable(Of RadProduct)
		Get
			Return GetAll(Of RadProduct)()
		End Get
	End Property

	Public ReadOnly Property Regions() As System.Linq.IQueryable(Of Region)
		Get
			Return GetAll(Of Region)()
		End Get
	End Property

	Public ReadOnly Property Shippers() As System.Linq.IQueryable(Of Shipper)
		Get
			Return GetAll(Of Shipper)()
		End Get
	End Property

	Public ReadOnly Property Suppliers() As System.Linq.IQueryable(Of Supplier)
		Get
			Return GetAll(Of Supplier)()
		End Get
	End Property

	Public ReadOnly Property Territories() As System.Linq.IQueryable(Of Territory)
		Get
			Return GetAll(Of Territory)()
		End Get
	End Property

	Public ReadOnly Property Users() As System.Linq.IQueryable(Of User)
		Get
			Return GetAll(Of User)()
		End Get
	End Property

	''' <summary>
	''' Each call returns a new configuration, so a caller can change one and pass it to a
	''' constructor without affecting the shared default.
	''' </summary>
	Public Shared Function GetBackendConfiguration() As Telerik.OpenAccess.BackendConfiguration
		Dim conf As Telerik.OpenAccess.BackendConfiguration = New Telerik.OpenAccess.BackendConfiguration
		' Selects the SQL Server backend by its provider name.
		conf.Backend = "mssql"
		Return conf
	End Function
End Class
