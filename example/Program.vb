Imports ClassLibrary2

''' <summary>
''' Opens the model by its connection name and prints each customer with the number of its orders,
''' then each order line with its id, its product's name and its quantity.
''' </summary>
Module Program
    Sub Main()
        Dim context As New NorthwindOAEntityDiagrams()
        For Each customer As Customer In context.Customers
            Console.WriteLine("{0} {1}: {2} orders", customer.CustomerID, customer.CompanyName, customer.Orders.Count)
        Next
        For Each line As OrderDetail In context.OrderDetails
            Console.WriteLine("{0} {1} x {2}", line.OpenAccessEnhancedGetObjectId(), line.Product.ProductName, line.Quantity)
        Next
    End Sub
End Module
