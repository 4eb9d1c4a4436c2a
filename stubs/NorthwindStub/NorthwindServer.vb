' Stand-in for the Northwind SOAP services that can't be had here: a SQL Server native SOAP
' endpoint published as NorthwindDS (/wsnwindds, rowsets as DataSets) and NorthwindEP (/wsnwindep,
' raw result streams), and the SQLXML web service NwindWS (/SqlXml30/NwindWS). Every answer is
' computed by SQLite from the sample in stubs/northwind.sql.
Imports System.Data
Imports System.Net
Imports System.Xml
Imports Mono.Data.Sqlite

Public Class NorthwindServer

    Private Const SoapNs As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Private Const XsiNs As String = "http://www.w3.org/2001/XMLSchema-instance"
    Private Const SqlSoapNs As String = "http://schemas.microsoft.com/sqlserver/2004/SOAP"

    Private ReadOnly listener As New HttpListener()
    Private ReadOnly database As SqliteConnection

    Public Sub New(ByVal port As Integer)
        listener.Prefixes.Add("http://localhost:" & port & "/")
        database = New SqliteConnection("Data Source=:memory:")
        database.Open()
        Using script As New IO.StreamReader(GetType(NorthwindServer).Assembly.GetManifestResourceStream("northwind.sql")), load As SqliteCommand = database.CreateCommand()
            load.CommandText = script.ReadToEnd()
            load.ExecuteNonQuery()
        End Using
    End Sub

    Public Sub Start()
        listener.Start()
        listener.BeginGetContext(AddressOf OnRequest, Nothing)
    End Sub

    Public Sub [Stop]()
        listener.Close()
        database.Close()
    End Sub

    Private Sub OnRequest(ByVal ar As IAsyncResult)
        Dim context As HttpListenerContext
        Try
            context = listener.EndGetContext(ar)
            listener.BeginGetContext(AddressOf OnRequest, Nothing)
        Catch ex As Exception When TypeOf ex Is ObjectDisposedException OrElse TypeOf ex Is HttpListenerException
            Return
        End Try
        Dim reply As New IO.MemoryStream()
        Try
            Dim request As New XmlDocument()
            request.Load(context.Request.InputStream)
            Dim body As XmlElement = CType(request.DocumentElement.Item("Body", SoapNs), XmlElement)
            Dim operation As XmlElement = Nothing
            For Each node As XmlNode In body.ChildNodes
                If node.NodeType = XmlNodeType.Element Then operation = CType(node, XmlElement) : Exit For
            Next
            Using writer As XmlWriter = StartEnvelope(reply)
                Answer(context.Request.Url.AbsolutePath.TrimEnd("/"c), operation, writer)
            End Using
            context.Response.StatusCode = 200
        Catch ex As Exception
            reply.SetLength(0)
            Using writer As XmlWriter = StartEnvelope(reply)
                writer.WriteStartElement("soap", "Fault", SoapNs)
                writer.WriteElementString("faultcode", "soap:Client")
                writer.WriteElementString("faultstring", ex.Message)
                writer.WriteElementString("detail", "")
                writer.WriteEndElement()
            End Using
            context.Response.StatusCode = 500
        End Try
        context.Response.ContentType = "text/xml; charset=utf-8"
        context.Response.ContentLength64 = reply.Length
        reply.WriteTo(context.Response.OutputStream)
        context.Response.Close()
    End Sub

    ''' <summary>
    ''' Writes {Operation}Response, in the request element's namespace, for the endpoint at path.
    ''' </summary>
    Private Sub Answer(ByVal path As String, ByVal operation As XmlElement, ByVal writer As XmlWriter)
        Dim typesNs As String
        Dim endpoint As String = path.ToLowerInvariant()
        Select Case endpoint
            Case "/wsnwindds", "/wsnwindep"
                typesNs = "http://schemas.microsoft.com/sqlserver/2004/SOAP/types/"
            Case "/sqlxml30/nwindws"
                typesNs = "http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/"
            Case Else
                Throw New ArgumentException("No service at " & path)
        End Select
        Dim isBatch As Boolean = operation.LocalName = "sqlbatch" AndAlso operation.NamespaceURI = SqlSoapNs AndAlso endpoint <> "/sqlxml30/nwindws"
        Dim items As List(Of Object) = If(isBatch, RunBatch(operation), New List(Of Object) From {Report(operation), 0})
        writer.WriteStartElement(operation.LocalName & "Response", operation.NamespaceURI)
        writer.WriteStartElement(operation.LocalName & "Result", operation.NamespaceURI)
        If endpoint = "/wsnwindds" AndAlso Not isBatch Then
            WriteDataSet(CType(items(0), DataSet), writer)
        Else
            WriteResultStream(items, typesNs, writer)
        End If
        writer.WriteEndElement()
        If isBatch AndAlso endpoint = "/wsnwindds" Then
            writer.WriteStartElement("Parameters", SqlSoapNs)
            Dim parameters As XmlElement = operation.Item("Parameters", SqlSoapNs)
            If parameters IsNot Nothing Then
                For Each parameter As XmlNode In parameters.ChildNodes
                    parameter.WriteTo(writer)
                Next
            End If
            writer.WriteEndElement()
        End If
        writer.WriteEndElement()
    End Sub

    ''' <summary>
    ''' Runs one of the four reports with the request's arguments as parameters.
    ''' </summary>
    Private Function Report(ByVal operation As XmlElement) As DataSet
        Dim sql As String
        Dim parameters As New List(Of KeyValuePair(Of String, String))()
        ' Each report is a SQLite query over the sample tables; on SQL Server a native SOAP web
        ' method runs the stored procedure or function the endpoint maps it to.
        Select Case operation.LocalName
            Case "CustomerOrderHistory"
                sql = "SELECT p.ProductName, SUM(od.Quantity) AS Total FROM Products p " &
                    "JOIN ""Order Details"" od ON od.ProductID = p.ProductID JOIN Orders o ON o.OrderID = od.OrderID " &
                    "WHERE o.CustomerID = @CustomerID GROUP BY p.ProductName ORDER BY p.ProductName"
                parameters.Add(New KeyValuePair(Of String, String)("@CustomerID", Argument(operation, "CustomerID")))
            Case "EmployeeSalesByCountry"
                sql = "SELECT e.Country, e.LastName, e.FirstName, o.ShippedDate, o.OrderID, " &
                    "ROUND(SUM(od.UnitPrice * od.Quantity * (1 - od.Discount)), 2) AS SaleAmount FROM Employees e " &
                    "JOIN Orders o ON o.EmployeeID = e.EmployeeID JOIN ""Order Details"" od ON od.OrderID = o.OrderID " &
                    "WHERE o.ShippedDate BETWEEN @Beginning_Date AND @Ending_Date " &
                    "GROUP BY o.OrderID ORDER BY o.ShippedDate"
                parameters.Add(New KeyValuePair(Of String, String)("@Beginning_Date", DateArgument(operation, "Beginning_Date")))
                parameters.Add(New KeyValuePair(Of String, String)("@Ending_Date", DateArgument(operation, "Ending_Date")))
            Case "SalesByCategory"
                sql = "SELECT p.ProductName, ROUND(SUM(od.Quantity * od.UnitPrice * (1 - od.Discount)), 0) AS TotalPurchase " &
                    "FROM Categories c JOIN Products p ON p.CategoryID = c.CategoryID " &
                    "JOIN ""Order Details"" od ON od.ProductID = p.ProductID JOIN Orders o ON o.OrderID = od.OrderID " &
                    "WHERE c.CategoryName = @CategoryName AND strftime('%Y', o.OrderDate) = @OrdYear " &
                    "GROUP BY p.ProductName ORDER BY p.ProductName"
                parameters.Add(New KeyValuePair(Of String, String)("@CategoryName", Argument(operation, "CategoryName")))
                parameters.Add(New KeyValuePair(Of String, String)("@OrdYear", Argument(operation, "OrdYear")))
            Case "TenMostExpensiveProducts"
                sql = "SELECT ProductName AS TenMostExpensiveProducts, UnitPrice FROM Products ORDER BY UnitPrice DESC LIMIT 10"
            Case Else
                Throw New ArgumentException("Unknown operation " & operation.LocalName)
        End Select
        Return CType(Execute(sql, parameters), DataSet)
    End Function

    ''' <summary>
    ''' The text of the argument element, or Nothing where it is missing or nil.
    ''' </summary>
    Private Function Argument(ByVal operation As XmlElement, ByVal name As String) As String
        Return ValueOf(operation.Item(name, operation.NamespaceURI))
    End Function

    ''' <summary>
    ''' The text of the element, or Nothing where it is missing or nil.
    ''' </summary>
    Private Function ValueOf(ByVal element As XmlElement) As String
        If element Is Nothing OrElse element.GetAttribute("nil", XsiNs) = "true" Then Return Nothing
        Return element.InnerText
    End Function

    Private Function DateArgument(ByVal operation As XmlElement, ByVal name As String) As String
        Dim text As String = Argument(operation, name)
        If text Is Nothing Then Return Nothing
        Return DateTime.Parse(text, Globalization.CultureInfo.InvariantCulture).ToString("yyyy-MM-dd HH:mm:ss")
    End Function

    ''' <summary>
    ''' Runs one statement with the parameters bound (Nothing as NULL): a rowset comes back as a
    ''' DataSet, another statement as the count of rows it changed.
    ''' </summary>
    Private Function Execute(ByVal sql As String, ByVal parameters As List(Of KeyValuePair(Of String, String))) As Object
        SyncLock database
            Using command As SqliteCommand = database.CreateCommand()
                command.CommandText = sql
                For Each parameter As KeyValuePair(Of String, String) In parameters
                    command.Parameters.AddWithValue(parameter.Key, If(parameter.Value, CObj(DBNull.Value)))
                Next
                Using reader As SqliteDataReader = command.ExecuteReader()
                    If reader.FieldCount = 0 Then Return CLng(reader.RecordsAffected)
                    Dim result As New DataSet()
                    result.Tables.Add("Table").Load(reader)
                    Return result
                End Using
            End Using
        End SyncLock
    End Function

    ''' <summary>
    ''' Runs each statement of the batch with the request's SqlParameters bound as @name: a rowset
    ''' gives a DataSet, another statement its row count; an error ends the batch with a SqlMessage.
    ''' The last item is the result code.
    ''' </summary>
    Private Function RunBatch(ByVal operation As XmlElement) As List(Of Object)
        Dim items As New List(Of Object)()
        Dim batch As String = If(Argument(operation, "BatchCommands"), "")
        Dim parameters As New List(Of KeyValuePair(Of String, String))()
        Dim sqlParameters As XmlElement = operation.Item("Parameters", SqlSoapNs)
        If sqlParameters IsNot Nothing Then
            For Each parameter As XmlElement In sqlParameters.ChildNodes.OfType(Of XmlElement)()
                parameters.Add(New KeyValuePair(Of String, String)("@" & parameter.GetAttribute("name"), ValueOf(parameter.Item("Value", parameter.NamespaceURI))))
            Next
        End If
        SyncLock database
            ' The batch is split at semicolons and each statement runs in SQLite's SQL; SQL Server
            ' takes the whole batch as Transact-SQL.
            For Each statement As KeyValuePair(Of Integer, String) In SplitStatements(batch)
                Try
                    items.Add(Execute(statement.Value, parameters))
                Catch ex As SqliteException
                    Dim line As Integer = batch.Substring(0, statement.Key).Split(ControlChars.Lf).Length
                    items.Add(New KeyValuePair(Of Integer, SqliteException)(line, ex))
                    items.Add(CInt(ex.ErrorCode))
                    Return items
                End Try
            Next
        End SyncLock
        items.Add(0)
        Return items
    End Function

    ''' <summary>
    ''' Splits a batch at the semicolons that stand outside quotes and brackets; each statement
    ''' comes with the offset of its first word in the batch.
    ''' </summary>
    Private Function SplitStatements(ByVal batch As String) As List(Of KeyValuePair(Of Integer, String))
        Dim statements As New List(Of KeyValuePair(Of Integer, String))()
        Dim closing As Char = Nothing
        Dim from As Integer = 0
        For i As Integer = 0 To batch.Length
            Dim c As Char = If(i < batch.Length, batch(i), ";"c)
            If closing <> Nothing Then
                If c = closing Then closing = Nothing
            ElseIf c = "'"c OrElse c = """"c Then
                closing = c
            ElseIf c = "["c Then
                closing = "]"c
            ElseIf c = ";"c Then
                Dim statement As String = batch.Substring(from, i - from)
                Dim blank As Integer = statement.Length - statement.TrimStart().Length
                If blank < statement.Length Then statements.Add(New KeyValuePair(Of Integer, String)(from + blank, statement))
                from = i + 1
            End If
        Next
        Return statements
    End Function

    Private Function StartEnvelope(ByVal reply As IO.Stream) As XmlWriter
        Dim writer As XmlWriter = XmlWriter.Create(reply, New XmlWriterSettings With {.Encoding = New Text.UTF8Encoding(False), .CloseOutput = False})
        writer.WriteStartElement("soap", "Envelope", SoapNs)
        writer.WriteAttributeString("xmlns", "xsi", Nothing, XsiNs)
        writer.WriteAttributeString("xmlns", "xsd", Nothing, "http://www.w3.org/2001/XMLSchema")
        writer.WriteStartElement("soap", "Body", SoapNs)
        Return writer
    End Function

    Private Sub WriteDataSet(ByVal data As DataSet, ByVal writer As XmlWriter)
        data.WriteXmlSchema(writer)
        data.WriteXml(writer, XmlWriteMode.DiffGram)
    End Sub

    ''' <summary>
    ''' Writes the items as a result stream: SqlRowSet, SqlRowCount, SqlMessage and SqlResultCode.
    ''' </summary>
    Private Sub WriteResultStream(ByVal items As List(Of Object), ByVal typesNs As String, ByVal writer As XmlWriter)
        Dim streamNs As String = typesNs & "SqlResultStream"
        For Each item As Object In items
            If TypeOf item Is DataSet Then
                writer.WriteStartElement("SqlRowSet", streamNs)
                WriteDataSet(CType(item, DataSet), writer)
                writer.WriteEndElement()
            ElseIf TypeOf item Is Long Then
                writer.WriteStartElement("SqlRowCount", streamNs)
                writer.WriteElementString("Count", typesNs & "SqlRowCount", item.ToString())
                writer.WriteEndElement()
            ElseIf TypeOf item Is KeyValuePair(Of Integer, SqliteException) Then
                Dim message As KeyValuePair(Of Integer, SqliteException) = CType(item, KeyValuePair(Of Integer, SqliteException))
                Dim messageNs As String = typesNs & "SqlMessage"
                writer.WriteStartElement("SqlMessage", streamNs)
                ' Class is fixed at 16 for every error here, while SQL Server reports each
                ' message's own severity.
                writer.WriteElementString("Class", messageNs, "16")
                writer.WriteElementString("LineNumber", messageNs, message.Key.ToString())
                writer.WriteElementString("Message", messageNs, message.Value.Message)
                ' Number carries SQLite's error code rather than a SQL Server error number.
                writer.WriteElementString("Number", messageNs, CInt(message.Value.ErrorCode).ToString())
                ' Server is fixed at localhost rather than the name of the answering SQL Server.
                writer.WriteElementString("Server", messageNs, "localhost")
                writer.WriteElementString("Source", messageNs, "SQLite")
                writer.WriteElementString("State", messageNs, "1")
                writer.WriteEndElement()
            Else
                writer.WriteElementString("SqlResultCode", streamNs, item.ToString())
            End If
        Next
    End Sub
End Class
