' Calls the three Northwind services through the library's proxies. The addresses come from
' App.config (the stand-in server on localhost:8765, see README); Snoop writes each call's
' envelopes to snoop.log beside the program.
Imports NativeWebServices

Module Program
    Sub Main()
        ' The proxy reads its Url from the settings, so the address printed below shows which
        ' server answers.
        Dim northwindDS As New WSNwindDS.NorthwindDS()
        Console.WriteLine("NorthwindDS CustomerOrderHistory ALFKI, from " & northwindDS.Url)
        For Each row As DataRow In northwindDS.CustomerOrderHistory("ALFKI").Tables(0).Rows
            Console.WriteLine("  {0}: {1}", row("ProductName"), row("Total"))
        Next

        Console.WriteLine("NorthwindDS sqlbatch, products of the category @Category = Condiments")
        ' Only name and Value are set, so sqlDbType and direction keep their defaults, NVarChar
        ' and Input.
        Dim parameters() As WSNwindDS.SqlParameter = {New WSNwindDS.SqlParameter With {.name = "Category", .Value = "Condiments"}}
        ' Parameters is passed ByRef, so after this call the variable holds the array the server
        ' sent back. The result mixes several types, and only DataSet and Integer items are
        ' printed.
        For Each item As Object In northwindDS.sqlbatch("SELECT p.ProductName, p.UnitPrice FROM Products p JOIN Categories c ON c.CategoryID = p.CategoryID WHERE c.CategoryName = @Category", parameters)
            If TypeOf item Is DataSet Then
                For Each row As DataRow In CType(item, DataSet).Tables(0).Rows
                    Console.WriteLine("  {0}: {1}", row("ProductName"), row("UnitPrice"))
                Next
            ElseIf TypeOf item Is Integer Then
                Console.WriteLine("  result code " & item.ToString())
            End If
        Next

        Console.WriteLine("NorthwindEP EmployeeSalesByCountry 1997, raw XML")
        For Each node As Xml.XmlNode In New WSNwindEP.NorthwindEP().EmployeeSalesByCountry("1997-01-01", "1997-12-31").Any
            Console.WriteLine("  " & node.OuterXml)
        Next

        Dim nwindWS As New WSNwindSqlXml.NwindWS()
        Console.WriteLine("NwindWS SalesByCategory Beverages 1997")
        For Each item As Object In nwindWS.SalesByCategory("Beverages", "1997")
            If TypeOf item Is DataSet Then
                For Each row As DataRow In CType(item, DataSet).Tables(0).Rows
                    Console.WriteLine("  {0}: {1}", row("ProductName"), row("TotalPurchase"))
                Next
            Else
                ' Any item that is not a DataSet is printed by type name, so every kind of result
                ' still shows up.
                Console.WriteLine("  " & item.GetType().Name & " " & item.ToString())
            End If
        Next

        Console.WriteLine("NwindWS TenMostExpensiveProductsAsync")
        Dim completed As New Threading.ManualResetEvent(False)
        ' The handler must be attached before the Async call starts, or the completion could be
        ' missed.
        AddHandler nwindWS.TenMostExpensiveProductsCompleted,
            Sub(sender As Object, e As WSNwindSqlXml.TenMostExpensiveProductsCompletedEventArgs)
                Dim products As DataTable = CType(e.Result(0), DataSet).Tables(0)
                ' e.UserState is the string passed to the Async call, which tells overlapping
                ' calls apart.
                Console.WriteLine("  Completed ({0}): {1} products, dearest {2} at {3}", e.UserState, products.Rows.Count, products.Rows(0)(0), products.Rows(0)(1))
                completed.Set()
            End Sub
        nwindWS.TenMostExpensiveProductsAsync("userState 1")
        ' Blocks until the handler calls Set, so Main does not end before the reply is printed.
        completed.WaitOne()
    End Sub
End Module
