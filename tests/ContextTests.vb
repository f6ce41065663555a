Imports ClassLibrary2
Imports Microsoft.Data.Sqlite
Imports Telerik.OpenAccess
Imports Telerik.OpenAccess.Metadata
Imports Telerik.OpenAccess.RT.OID
Imports Xunit

''' <summary>
''' Each test gets a new SQLite file made from src/Northwind.sql, with the rows it inserts.
''' </summary>
Public Class ContextTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own database file in the temp folder, named by a Guid in "N" form (32 hex
    ''' digits with no hyphens), so repeated or parallel runs never share a file.
    ''' </summary>
    Private ReadOnly file As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".db")
    Private ReadOnly connectionString As String = "Data Source=" & file

    ''' <summary>
    ''' xUnit builds a new instance for every test, so the schema script is read from the test
    ''' output folder and run against a fresh file once per test.
    ''' </summary>
    Public Sub New()
        Execute(IO.File.ReadAllText(IO.Path.Combine(AppContext.BaseDirectory, "Northwind.sql")))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Pooled connections can keep the file open after their Using blocks end, so the pools are
        ' cleared first to let the delete succeed.
        SqliteConnection.ClearAllPools()
        IO.File.Delete(file)
    End Sub

    Private Sub Execute(ByVal sql As String, ParamArray values As Object())
        Using connection As New SqliteConnection(connectionString)
            connection.Open()
            Using command As SqliteCommand = connection.CreateCommand()
                command.CommandText = sql
                For i As Integer = 0 To values.Length - 1
                    ' A Nothing value is bound as DBNull.Value so that it is stored as SQL NULL.
                    command.Parameters.AddWithValue("@p" & i, If(values(i), DBNull.Value))
                Next
                command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Private Sub Insert(ByVal table As String, ByVal columns As String, ParamArray values As Object())
        ' Builds one placeholder per value, so the column list must name exactly as many columns
        ' as values are given; for three values, names is "@p0, @p1, @p2".
        Dim names As String = String.Join(", ", Enumerable.Range(0, values.Length).Select(Function(i) "@p" & i))
        ' The table name is wrapped in double quotes so that names with a space, such as "Order
        ' Details", work. For example, Insert("Shippers", "ShipperID, CompanyName", 3, "Federal
        ' Shipping") runs INSERT INTO "Shippers" (ShipperID, CompanyName) VALUES (@p0, @p1).
        Execute("INSERT INTO """ & table & """ (" & columns & ") VALUES (" & names & ")", values)
    End Sub

    ''' <summary>
    ''' Shared fixture: customers ALFKI (City Berlin, Bool 1) and ANATR, shipper 3, supplier 1 with
    ''' product 11, and orders 10643 and 10692 for ALFKI shipped via 3. It also adds order 10308 for
    ''' ANATR with no shipper, one line for order 10643 and product 11, and a link from ANATR to
    ''' demographic GOLD. Later tests rely on these counts: two customers, three orders and two
    ''' orders for shipper 3.
    ''' </summary>
    Private Sub InsertOrders()
        Insert("Customers", "CustomerID, CompanyName, City, Bool", "ALFKI", "Alfreds Futterkiste", "Berlin", 1)
        Insert("Customers", "CustomerID, CompanyName", "ANATR", "Ana Trujillo")
        Insert("Shippers", "ShipperID, CompanyName", 3, "Federal Shipping")
        Insert("Suppliers", "SupplierID, CompanyName", 1, "Exotic Liquids")
        Insert("Products", "ProductID, ProductName, SupplierID", 11, "Queso Cabrales", 1)
        Insert("Orders", "OrderID, CustomerID, ShipVia", 10643, "ALFKI", 3)
        Insert("Orders", "OrderID, CustomerID, ShipVia", 10692, "ALFKI", 3)
        Insert("Orders", "OrderID, CustomerID", 10308, "ANATR")
        Insert("Order Details", "OrderID, ProductID, UnitPrice, Quantity, Discount", 10643, 11, 14, 12, 0.25)
        Insert("CustomerDemographics", "CustomerTypeID, CustomerDesc", "GOLD", "Gold")
        Insert("CustomerCustomerDemo", "CustomerID, CustomerTypeID", "ANATR", "GOLD")
    End Sub

    <Fact>
    Public Sub DefaultBackendIsANewMssqlConfigurationEachCall()
        ' Each call is expected to build a new configuration, so changing Backend on the first
        ' result must not show up in the second.
        Dim first As BackendConfiguration = NorthwindOAEntityDiagrams.GetBackendConfiguration()
        Assert.Equal("mssql", first.Backend)
        first.Backend = "oracle"
        Assert.Equal("mssql", NorthwindOAEntityDiagrams.GetBackendConfiguration().Backend)
        ' The context constructor rejects any backend other than mssql and names the rejected
        ' value in its message.
        Dim refused As NotSupportedException = Assert.Throws(Of NotSupportedException)(Function() New NorthwindOAEntityDiagrams(first))
        Assert.Contains("oracle", refused.Message)
    End Sub

    <Fact>
    Public Sub DefaultContextOpensTheConnectionNamedInTheConfigFile()
        InsertOrders()
        ' The parameterless constructor takes its connection from the config file, which the test
        ' expects to point at default-connection.db relative to the working directory. The fixture
        ' is therefore copied there, overwriting any leftover copy.
        IO.File.Copy(file, "default-connection.db", True)
        Try
            Assert.Equal(2, New NorthwindOAEntityDiagrams().Customers.Count())
        Finally
            ' The pools are cleared for the same reason as in Dispose, and this runs in Finally so
            ' that a failed assertion still removes the copy.
            SqliteConnection.ClearAllPools()
            IO.File.Delete("default-connection.db")
        End Try
    End Sub

    <Fact>
    Public Sub ContextOpensWithTheCallersMetadataSource()
        InsertOrders()
        ' Passes the mapping read from the embedded EntityDiagrams1.rlinq resource in place of the
        ' default one; reading back the two customer rows shows that it maps Customers.
        Dim context As New NorthwindOAEntityDiagrams(connectionString, XmlMetadataSource.FromAssemblyResource("EntityDiagrams1.rlinq"))
        Assert.Equal(2, context.Customers.Count())
        ' A resource name that is not embedded fails with ArgumentException while the source is
        ' being built, before any context exists.
        Assert.Throws(Of ArgumentException)(Function() XmlMetadataSource.FromAssemblyResource("Missing.rlinq"))
    End Sub

    <Fact>
    Public Sub EveryEntitySetGivesTheRowsOfItsTable()
        InsertOrders()
        ' Every other table gets exactly one row so that Single() can pass on each set. The values
        ' also check column conversions, such as text dates read as Date and a two-byte blob read
        ' back as Byte().
        Insert("Categories", "CategoryID, CategoryName", 4, "Dairy")
        Insert("Employees", "EmployeeID, LastName, FirstName, BirthDate, Photo, ReportsTo", 5, "Buchanan", "Steven", "1955-03-04", New Byte() {1, 2}, 2)
        Insert("Messages", "MessageId, Text, Date, RadProductId, UserId", 6, "Hello", "2024-05-06 07:08:09", 7, 8)
        Insert("RadProducts", "RadProductId, Name", 7, "Grid")
        Insert("Region", "RegionID, RegionDescription", 1, "Eastern")
        Insert("Territories", "TerritoryID, TerritoryDescription", "01581", "Westboro")
        Insert("Users", "UserId, Name, Email", 8, "Ann", "ann@example.org")
        Dim context As New NorthwindOAEntityDiagrams(connectionString)

        Assert.Equal("Dairy", context.Categories.Single().CategoryName)
        Assert.Equal("Gold", context.CustomerDemographics.Single().CustomerDesc)
        Assert.Equal({"ALFKI", "ANATR"}, context.Customers.Select(Function(c) c.CustomerID).OrderBy(Function(id) id))
        ' HireDate was never inserted, so it comes back Nothing, while ReportsToID holds the plain
        ' value 2 even though no employee 2 exists.
        Dim employee As Employee = context.Employees.Single()
        Assert.Equal(New Date(1955, 3, 4), employee.BirthDate.Value)
        Assert.Equal(New Byte() {1, 2}, employee.Photo)
        Assert.Equal(2, employee.ReportsToID.Value)
        Assert.Null(employee.HireDate)
        ' LargeEmployees yields the same single row that was inserted into Employees, with the
        ' manager id exposed as ReportsTo rather than ReportsToID.
        Dim large As LargeEmployee = context.LargeEmployees.Single()
        Assert.Equal("Buchanan", large.LastName)
        Assert.Equal(2, large.ReportsTo.Value)
        Dim message As Message = context.Messages.Single()
        ' The Date column is read through the property _Date, and its text timestamp becomes a
        ' Date that keeps the time part.
        Assert.Equal(New Date(2024, 5, 6, 7, 8, 9), message._Date)
        Assert.Equal(8, message.UserId)
        Assert.Equal(14D, context.OrderDetails.Single().UnitPrice)
        ' Orders holds the three rows from InsertOrders, so Count is used here rather than Single.
        Assert.Equal(3, context.Orders.Count())
        Assert.Equal("Queso Cabrales", context.Products.Single().ProductName)
        Assert.Equal("Grid", context.RadProducts.Single().Name)
        Assert.Equal("Eastern", context.Regions.Single().RegionDescription)
        Assert.Equal("Federal Shipping", context.Shippers.Single().CompanyName)
        Assert.Equal("Exotic Liquids", context.Suppliers.Single().CompanyName)
        Assert.Equal("Westboro", context.Territories.Single().TerritoryDescription)
        Assert.Equal("ann@example.org", context.Users.Single().Email)
    End Sub

    <Fact>
    Public Sub PlainSetConvertsColumnsAndLinqWhereFilters()
        ' Chai sets most columns but leaves out SupplierID and UnitsOnOrder, so those nullable
        ' properties come back Nothing. Discontinued stored as 0 or 1 is read as False or True,
        ' and voa_class is read into Voa_class.
        Insert("Products", "ProductID, ProductName, CategoryID, UnitPrice, UnitsInStock, Discontinued, voa_class",
               1, "Chai", 1, 18.5, 39, 0, 2)
        Insert("Products", "ProductID, ProductName, Discontinued", 5, "Chef Anton's Gumbo Mix", 1)
        Dim context As New NorthwindOAEntityDiagrams(connectionString)

        Dim chai As Product = context.Products.Single(Function(p) p.ProductID = 1)
        Assert.Equal("Chai", chai.ProductName)
        Assert.Equal(1, chai.CategoryID.Value)
        Assert.Null(chai.SupplierID)
        Assert.Equal(18.5D, chai.UnitPrice.Value)
        Assert.Equal(CShort(39), chai.UnitsInStock.Value)
        Assert.Null(chai.UnitsOnOrder)
        Assert.False(chai.Discontinued)
        Assert.Equal(2, chai.Voa_class)
        ' CategoryID 1 has no Categories row, so the reference resolves to Nothing while
        ' CategoryID still holds 1. Having no Order Details rows gives an empty list, not Nothing.
        Assert.Null(chai.Category)
        Assert.Empty(chai.OrderDetails)
        ' The Where on the Boolean property selects only product 5, whose Discontinued was stored
        ' as 1.
        Assert.Equal("Chef Anton's Gumbo Mix", context.Products.Where(Function(p) p.Discontinued).Single().ProductName)
    End Sub

    <Fact>
    Public Sub PlainObjectsAreReadWithTheirReferencesAndLists()
        InsertOrders()
        Insert("Categories", "CategoryID, CategoryName", 4, "Dairy")
        ' Points every product (here only product 11) at category 4, so the Category reference has
        ' a row to load.
        Execute("UPDATE Products SET CategoryID = @p0", 4)
        Insert("Employees", "EmployeeID, LastName, FirstName", 2, "Fuller", "Andrew")
        Insert("Employees", "EmployeeID, LastName, FirstName, ReportsTo", 5, "Buchanan", "Steven", 2)
        ' Only order 10643 gets an employee, Buchanan (5), who reports to Fuller (2).
        Execute("UPDATE Orders SET EmployeeID = @p0 WHERE OrderID = @p1", 5, 10643)
        Insert("Territories", "TerritoryID, TerritoryDescription", "01581", "Westboro")
        Insert("EmployeeTerritories", "EmployeeID, TerritoryID", 5, "01581")
        Dim context As New NorthwindOAEntityDiagrams(connectionString)

        Dim order As Order = context.Orders.Single(Function(o) o.OrderID = 10643)
        Assert.Equal("Alfreds Futterkiste", order.Customer.CompanyName)
        Assert.Equal("Federal Shipping", order.Shipper.CompanyName)
        Assert.Equal("Buchanan", order.Employee.LastName)
        ' Navigating from the order to its employee and back to that employee's orders returns the
        ' very same Order instance, so the context hands out one object per row.
        Assert.Same(order, order.Employee.Orders.Single())
        Assert.Equal(CShort(12), order.OrderDetails.Single().Quantity)
        ' Order 10308 was inserted without ShipVia, so its Shipper is Nothing.
        Assert.Null(context.Orders.Single(Function(o) o.OrderID = 10308).Shipper)
        Assert.Equal("Dairy", context.Products.Single().Category.CategoryName)

        ' Sorted by EmployeeID, index 0 is Fuller (2) and index 1 is Buchanan (5). The
        ' self-reference is then checked in both directions, and by identity.
        Dim employees As List(Of Employee) = context.Employees.OrderBy(Function(e) e.EmployeeID).ToList()
        Assert.Same(employees(0), employees(1).ReportsTo)
        Assert.Same(employees(1), employees(0).Employees.Single())
        Assert.Null(employees(0).ReportsTo)
        ' Territories is a list resolved through the EmployeeTerritories link row.
        Assert.Equal("Westboro", employees(1).Territories.Single().TerritoryDescription)
    End Sub

    <Fact>
    Public Sub EnhancedObjectLoadsFieldsAndRelatedRowsThroughItsManager()
        InsertOrders()
        Dim context As New NorthwindOAEntityDiagrams(connectionString)

        ' Filtering on City picks ALFKI, the only customer with a city.
        Dim customer As Customer = context.Customers.Where(Function(c) c.City = "Berlin").Single()
        Assert.Equal("ALFKI", customer.CustomerID)
        ' A string key gives a StringIdentity whose key is the CustomerID.
        Assert.Equal("ALFKI", CType(customer.OpenAccessEnhancedGetObjectId(), StringIdentity).getKey())
        Assert.True(customer.OpenAccessEnhancedIsPersistent())
        Assert.False(customer.OpenAccessEnhancedIsNew())
        Assert.False(customer.OpenAccessEnhancedIsDeleted())
        Assert.Same(context, customer.OpenAccessEnhancedGetPersistenceManager())
        Assert.True(customer.Bool)
        ' Repeated reads of Orders return the same collection instance, which holds both ALFKI
        ' orders.
        Assert.Same(customer.Orders, customer.Orders)
        Assert.Equal({10643, 10692}, customer.Orders.Select(Function(o) o.OrderID).OrderBy(Function(id) id))
        ' ALFKI has no CustomerCustomerDemo row, so its list is empty, while ANATR reaches Gold
        ' through the link table.
        Assert.Empty(customer.CustomerDemographics)
        Assert.Equal("Gold", context.Customers.Single(Function(c) c.CustomerID = "ANATR").CustomerDemographics.Single().CustomerDesc)

        ' Reading a field, even twice, leaves it clean. The setter marks dirty only the field it
        ' writes, named by its backing field _companyName, so _city stays clean.
        Assert.Equal("Alfreds Futterkiste", customer.CompanyName)
        Assert.Equal("Alfreds Futterkiste", customer.CompanyName)
        Assert.False(customer.OpenAccessEnhancedIsDirty("_companyName"))
        customer.CompanyName = "Alfreds"
        Assert.Equal("Alfreds", customer.CompanyName)
        Assert.True(customer.OpenAccessEnhancedIsDirty("_companyName"))
        Assert.False(customer.OpenAccessEnhancedIsDirty("_city"))

        Dim shipper As Shipper = context.Shippers.Single()
        ' An integer key gives an IntIdentity. Shipper 3 has orders 10643 and 10692 but not 10308,
        ' which has no ShipVia.
        Assert.Equal(3, CType(shipper.OpenAccessEnhancedGetObjectId(), IntIdentity).getKey())
        Assert.Equal(2, shipper.Orders.Count)
        Assert.Equal("Queso Cabrales", context.Suppliers.Single().Products.Single().ProductName)
    End Sub

    <Fact>
    Public Sub OrderLineHasItsTwoPartIdAndLoadsItsOrderAndProduct()
        InsertOrders()
        ' The context is not kept in a variable, yet the lazy Product and Order loads below are
        ' expected to succeed through the line itself.
        Dim line As OrderDetail = New NorthwindOAEntityDiagrams(connectionString).OrderDetails.Single()
        ' The two-part id prints as OrderID, then a dash, then ProductID.
        Assert.Equal("10643-11", line.OpenAccessEnhancedGetObjectId().ToString())
        Assert.Equal(10643, line.OrderID)
        Assert.Equal(11, line.ProductID)
        Assert.Equal(CShort(12), line.Quantity)
        ' The Discount value stored as 0.25 is read back as a Single.
        Assert.Equal(0.25F, line.Discount)
        Assert.Equal("Queso Cabrales", line.Product.ProductName)
        Assert.Equal("ALFKI", line.Order.CustomerID)
        ' Setting Quantity marks its backing field _quantity dirty.
        line.Quantity = 20
        Assert.Equal(CShort(20), line.Quantity)
        Assert.True(line.OpenAccessEnhancedIsDirty("_quantity"))
    End Sub

End Class
