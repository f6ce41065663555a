Imports ClassLibrary2
Imports Telerik.OpenAccess.RT.OID
Imports Xunit

Public Class ObjectIdTests

    <Fact>
    Public Sub OrderDetailIdReadsAndWritesOrderIdDashProductId()
        ' The text form is the order id, a dash, then the product id. Parsing "10248-11" fills
        ' both keys and ToString rebuilds the same text, while text with no dash fails with
        ' ArgumentException or a subclass of it.
        Dim id As New OrderDetail.ID("10248-11")
        Assert.Equal(10248, id._orderID)
        Assert.Equal(11, id._productID)
        Assert.Equal("10248-11", id.ToString())
        Assert.ThrowsAny(Of ArgumentException)(Function() New OrderDetail.ID("10248"))
    End Sub

    <Fact>
    Public Sub OrderDetailIdsAreEqualByBothKeys()
        ' Equality and hash use both keys, so changing either part gives a different id, swapping
        ' the parts changes the hash, and a plain string is not equal to an id. The 100000000 case
        ' checks that hashing a large order id gives the same result each time.
        Dim id As New OrderDetail.ID("10248-11")
        Assert.Equal(id, New OrderDetail.ID("10248-11"))
        Assert.Equal(id.GetHashCode(), New OrderDetail.ID("10248-11").GetHashCode())
        Assert.NotEqual(id, New OrderDetail.ID("10248-12"))
        Assert.NotEqual(id, New OrderDetail.ID("10249-11"))
        Assert.NotEqual(id.GetHashCode(), New OrderDetail.ID("11-10248").GetHashCode())
        Assert.False(id.Equals("10248-11"))
        Assert.Equal(New OrderDetail.ID("100000000-11").GetHashCode(), New OrderDetail.ID("100000000-11").GetHashCode())
    End Sub

    <Fact>
    Public Sub SingleFieldIdsCarryTheKeyFromText()
        ' The string overload parses the key text by each class's key type.
        Assert.Equal("ALFKI", CType(New Customer().OpenAccessEnhancedNewObjectIdInstance("ALFKI"), StringIdentity).getKey())
        Assert.Equal(3, CType(New Shipper().OpenAccessEnhancedNewObjectIdInstance("3"), IntIdentity).getKey())
        Assert.Equal(3, CType(New Supplier().OpenAccessEnhancedNewObjectIdInstance("3"), IntIdentity).getKey())
        ' The parameterless overload takes the key from the object's own ShipperID.
        Dim shipper As New Shipper() With {.ShipperID = 7}
        Assert.Equal(7, CType(shipper.OpenAccessEnhancedNewObjectIdInstance(), IntIdentity).getKey())
    End Sub

End Class
