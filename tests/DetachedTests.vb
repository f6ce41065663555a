Imports ClassLibrary2
Imports Telerik.OpenAccess.SPI.dataobjects
Imports Xunit

Public Class DetachedTests

    ''' <summary>
    ''' Checks an object created with New and never given to a context: no state flag is set, and
    ''' MakeDirty, PreSerialize and ReplaceFlags must complete without throwing. The manager and id
    ''' getters are checked after those calls, so the calls must not give the object a manager or an
    ''' identity.
    ''' </summary>
    Private Shared Sub AssertDetached(ByVal pc As PersistenceCapable)
        Assert.False(pc.OpenAccessEnhancedIsPersistent())
        Assert.False(pc.OpenAccessEnhancedIsTransactional())
        Assert.False(pc.OpenAccessEnhancedIsNew())
        Assert.False(pc.OpenAccessEnhancedIsDeleted())
        Assert.False(pc.OpenAccessEnhancedIsDirty("_companyName"))
        pc.OpenAccessEnhancedMakeDirty("_companyName")
        pc.OpenAccessEnhancedPreSerialize()
        pc.OpenAccessEnhancedReplaceFlags()
        Assert.Null(pc.OpenAccessEnhancedGetPersistenceManager())
        Assert.Null(pc.OpenAccessEnhancedGetObjectId())
        Assert.Null(pc.OpenAccessEnhancedGetTransactionalObjectId())
    End Sub

    <Fact>
    Public Sub EnhancedObjectsWithoutManagerKeepWhatTheyAreGiven()
        ' Values set through the setters with no manager behind them are read back unchanged, and
        ' relation lists start empty rather than Nothing.
        Dim customer As New Customer() With {.CustomerID = "ALFKI", .CompanyName = "Alfreds", .Bool = True, .Region = "BE"}
        Assert.Equal("ALFKI", customer.CustomerID)
        Assert.Equal("Alfreds", customer.CompanyName)
        Assert.True(customer.Bool)
        Assert.Equal("BE", customer.Region)
        Assert.Empty(customer.Orders)
        Assert.Empty(customer.CustomerDemographics)
        AssertDetached(customer)

        Dim shipper As New Shipper() With {.ShipperID = 2, .CompanyName = "United", .Phone = "555"}
        Assert.Equal(2, shipper.ShipperID)
        Assert.Equal("United", shipper.CompanyName)
        Assert.Equal("555", shipper.Phone)
        Assert.Empty(shipper.Orders)
        AssertDetached(shipper)

        Dim supplier As New Supplier() With {.SupplierID = 4, .HomePage = "home", .Region = "R", .Fax = "F"}
        Assert.Equal(4, supplier.SupplierID)
        Assert.Equal("home", supplier.HomePage)
        Assert.Equal("R", supplier.Region)
        Assert.Equal("F", supplier.Fax)
        Assert.Empty(supplier.Products)
        AssertDetached(supplier)

        Dim order As New Order()
        Dim product As New Product()
        ' OrderDetail takes both key parts and both references directly, and Assert.Same checks
        ' that its setters store the exact instances given.
        Dim line As New OrderDetail() With {.OrderID = 10248, .ProductID = 11, .UnitPrice = 14D, .Quantity = 12S, .Discount = 0.5F, .Order = order, .Product = product}
        Assert.Equal(10248, line.OrderID)
        Assert.Equal(11, line.ProductID)
        Assert.Equal(14D, line.UnitPrice)
        Assert.Equal(12S, line.Quantity)
        Assert.Equal(0.5F, line.Discount)
        Assert.Same(order, line.Order)
        Assert.Same(product, line.Product)
        AssertDetached(line)
    End Sub

    <Fact>
    Public Sub SlotsPastTheClassThrow()
        ' Passing each class's managed field count as the index addresses a slot just past that
        ' class's fields, so ReplaceField and ProvideField must both throw MemberAccessException.
        ' For example, with a count of 5, index 5 is used.
        Dim cases As New Dictionary(Of PersistenceCapable, Integer) From {
            {New Customer(), Customer.OpenAccessEnhancedGetManagedFieldCount()},
            {New Shipper(), Shipper.OpenAccessEnhancedGetManagedFieldCount()},
            {New Supplier(), Supplier.OpenAccessEnhancedGetManagedFieldCount()},
            {New OrderDetail(), OrderDetail.OpenAccessEnhancedGetManagedFieldCount()}}
        For Each pair In cases
            Assert.Throws(Of MemberAccessException)(Sub() pair.Key.OpenAccessEnhancedReplaceField(pair.Value))
            Assert.Throws(Of MemberAccessException)(Sub() pair.Key.OpenAccessEnhancedProvideField(pair.Value))
        Next
    End Sub

End Class
