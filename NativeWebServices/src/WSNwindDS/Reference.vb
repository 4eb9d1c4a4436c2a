' Client proxy for a SOAP web service that exposes a raw SQL batch call and four named queries,
' each returning a DataSet, together with the XML-serializable types those messages carry. Each
' operation has two forms. The blocking form calls the base Invoke and unpacks the response array.
' The event form passes a cached callback to InvokeAsync, and that callback wraps the outcome in
' the operation's own event-args class and raises the matching Completed event. The shadowing Url
' and UseDefaultCredentials properties share one flag, so default credentials that the constructor
' switched on for a localhost endpoint are dropped when the proxy moves to another host, unless
' the caller chose them. SqlParameter, xml, SqlTransaction, SqlRowCount and SqlMessage are
' property bags whose attributes fix how XmlSerializer writes and reads them.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSNwindDS
    
    ''' <summary>
    ''' Deriving from SoapHttpClientProtocol supplies Invoke, InvokeAsync and CancelAsync, which
    ''' read the SOAP attributes on each method below to build the request. The XmlInclude entries
    ''' register the SqlParameter array and the xml type with the serializer, so those types can be
    ''' written or read where a member is typed only as Object, such as SqlParameter.Value or the
    ''' elements of the sqlbatch result. DebuggerStepThrough makes the debugger step over these
    ''' members.
    ''' </summary>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(SqlParameter())),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(xml)),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="NorthwindDSSoap", [Namespace]:="http://northwind.example/webservices/northwindds"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class NorthwindDS
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' There is one completion callback per asynchronous operation. Each one stays Nothing
        ''' until its Async method first runs, and is then reused for every later call of that
        ''' operation on this instance.
        ''' </summary>
        Private sqlbatchOperationCompleted As System.Threading.SendOrPostCallback
        
        Private s1MsgCustomerOrderHistorySoapInOperationCompleted As System.Threading.SendOrPostCallback
        
        Private s1MsgEmployeeSalesByCountrySoapInOperationCompleted As System.Threading.SendOrPostCallback
        
        Private s1MsgSalesByCategorySoapInOperationCompleted As System.Threading.SendOrPostCallback
        
        Private s1MsgTenMostExpensiveProductsSoapInOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Becomes True once the caller sets UseDefaultCredentials through this class, or when the
        ''' constructor's endpoint is not local. While it is False, the Url setter may turn default
        ''' credentials off again.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Assigning Me.Url goes through the shadowing setter below. The explicit flag is still
            ' False at this point, so the setter's credential branch depends only on whether the
            ' old and new URLs are local. A URL that is not absolute makes the Uri parse in
            ' IsLocalFileSystemWebService throw, and the exception leaves the constructor.
            Me.Url = Global.NativeWebServices.Settings.Default.NativeWebServices_WSNwindDS_NorthwindDS
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' For example, an endpoint on localhost port 1500 passes the local test, so the
                ' proxy sends the current user's credentials by default.
                Me.UseDefaultCredentials = true
                ' This must come after the previous line. The UseDefaultCredentials setter marks
                ' the flag True, and resetting it to False records that the choice came from the
                ' constructor rather than the caller, so a later Url change can undo it.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A non-local endpoint leaves default credentials at the base value and sets the
                ' flag, so the Url setter never changes credentials for this instance.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows hides the base property only when the proxy is used through a NorthwindDS
        ''' reference. Code that holds a SoapHttpClientProtocol reference sets the base Url directly
        ''' and skips this credential check.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Default credentials are cleared only when all three conditions hold: the current
                ' URL is local, the constructor rather than the caller turned them on, and the new
                ' URL is not local. For example, moving from localhost port 1500 to any other host
                ' clears them, while moving to localhost port 3000 keeps them.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes MyBase directly so the explicit flag stays False. Going through
                    ' Me.UseDefaultCredentials would mark the choice as the caller's.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The check above reads MyBase.Url before this assignment, so it compares the
                ' outgoing URL with the incoming one.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment here, even of the current value, counts as the caller's explicit choice
        ''' and stops the Url setter from overriding it. Like Url, this property is bypassed when
        ''' set through a base-class reference.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event sqlbatchCompleted As sqlbatchCompletedEventHandler
        
        '''<remarks/>
        Public Event s1MsgCustomerOrderHistorySoapInCompleted As s1MsgCustomerOrderHistorySoapInCompletedEventHandler
        
        '''<remarks/>
        Public Event s1MsgEmployeeSalesByCountrySoapInCompleted As s1MsgEmployeeSalesByCountrySoapInCompletedEventHandler
        
        '''<remarks/>
        Public Event s1MsgSalesByCategorySoapInCompleted As s1MsgSalesByCategorySoapInCompletedEventHandler
        
        '''<remarks/>
        Public Event s1MsgTenMostExpensiveProductsSoapInCompleted As s1MsgTenMostExpensiveProductsSoapInCompletedEventHandler
        
        '''<remarks/>
        <SnoopAttribute(),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sqlserver/2004/SOAPsqlbatch", RequestNamespace:="http://schemas.microsoft.com/sqlserver/2004/SOAP", ResponseNamespace:="http://schemas.microsoft.com/sqlserver/2004/SOAP", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function sqlbatch(ByVal BatchCommands As String, <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://schemas.microsoft.com/sqlserver/2004/SOAP/types/SqlParameter", IsNullable:=false),  _
                    System.Xml.Serialization.XmlArrayAttribute(IsNullable:=true)> ByRef Parameters() As SqlParameter) As <System.Xml.Serialization.XmlArrayItemAttribute("SqlXml", GetType(System.Xml.XmlNode), [Namespace]:="http://schemas.microsoft.com/sqlserver/2004/SOAP/types/SqlResultStream", IsNullable:=false),  _
                    System.Xml.Serialization.XmlArrayItemAttribute("SqlRowSet", GetType(System.Data.DataSet), [Namespace]:="http://schemas.microsoft.com/sqlserver/2004/SOAP/types/SqlResultStream", IsNullable:=false),  _
                    System.Xml.Serialization.XmlArrayItemAttribute(GetType(SqlRowCount), [Namespace]:="http://schemas.microsoft.com/sqlserver/2004/SOAP/types/SqlResultStream", IsNullable:=false),  _
                    System.Xml.Serialization.XmlArrayItemAttribute(GetType(SqlTransaction), [Namespace]:="http://schemas.microsoft.com/sqlserver/2004/SOAP/types/SqlResultStream", IsNullable:=false),  _
                    System.Xml.Serialization.XmlArrayItemAttribute(GetType(SqlMessage), [Namespace]:="http://schemas.microsoft.com/sqlserver/2004/SOAP/types/SqlResultStream", IsNullable:=false),  _
                    System.Xml.Serialization.XmlArrayItemAttribute("SqlResultCode", GetType(Integer), [Namespace]:="http://schemas.microsoft.com/sqlserver/2004/SOAP/types/SqlResultStream", IsNullable:=false)> Object()
            ' The base Invoke serializes the argument array in parameter order and returns the
            ' response parts. Element 0 holds the return value and element 1 holds the Parameters
            ' array the server sends back.
            Dim results() As Object = Me.Invoke("sqlbatch", New Object() {BatchCommands, Parameters})
            ' Parameters is ByRef, so the caller's variable is replaced by the returned array.
            ' That array is declared nullable in the XML, so it can come back as Nothing.
            Parameters = CType(results(1),SqlParameter())
            ' Each element of the returned array can be an XmlNode, DataSet, SqlRowCount,
            ' SqlTransaction, SqlMessage or Integer result code, as listed in the XmlArrayItem
            ' attributes on the return type. Callers must therefore test the type of every element
            ' before using it.
            Return CType(results(0),Object())
        End Function
        
        '''<remarks/>
        Public Overloads Sub sqlbatchAsync(ByVal BatchCommands As String, ByVal Parameters() As SqlParameter)
            ' Passes Nothing as userState, so the Completed event for a call started here reports
            ' UserState as Nothing.
            Me.sqlbatchAsync(BatchCommands, Parameters, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub sqlbatchAsync(ByVal BatchCommands As String, ByVal Parameters() As SqlParameter, ByVal userState As Object)
            ' The delegate is built on first use and cached, so repeated calls reuse one callback
            ' instead of creating a new one each time.
            If (Me.sqlbatchOperationCompleted Is Nothing) Then
                Me.sqlbatchOperationCompleted = AddressOf Me.OnsqlbatchOperationCompleted
            End If
            ' Returns at once, and the outcome arrives later through OnsqlbatchOperationCompleted.
            ' Parameters is passed by value here, so any parameter array the server sends back is
            ' read from the event's Parameters property, not from the caller's variable.
            Me.InvokeAsync("sqlbatch", New Object() {BatchCommands, Parameters}, Me.sqlbatchOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Callback passed to InvokeAsync. Its arg is the base class's InvokeCompletedEventArgs,
        ''' carrying the raw result array, any error, the cancel flag and the caller's userState.
        ''' </summary>
        Private Sub OnsqlbatchOperationCompleted(ByVal arg As Object)
            ' sqlbatchCompletedEvent is the hidden backing field Visual Basic declares for the
            ' event. It is Nothing when no handler is attached, and in that case the outcome is
            ' dropped without building event args.
            If (Not (Me.sqlbatchCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is passed through unopened, so an error or cancellation surfaces only
                ' when a handler reads Result or Parameters.
                RaiseEvent sqlbatchCompleted(Me, New sqlbatchCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <SnoopAttribute(),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://northwind.example/webservices/northwinddsCustomerOrderHistory", RequestElementName:="CustomerOrderHistory", RequestNamespace:="http://northwind.example/webservices/northwindds", ResponseElementName:="CustomerOrderHistoryResponse", ResponseNamespace:="http://northwind.example/webservices/northwindds", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        <System.Web.Services.WebMethodAttribute(MessageName:="s1MsgCustomerOrderHistorySoapIn")>  _
        Public Function CustomerOrderHistory(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal CustomerID As System.Data.SqlTypes.SqlString) As <System.Xml.Serialization.XmlElementAttribute("CustomerOrderHistoryResult")> System.Data.DataSet
            ' The name passed here matches the MessageName on the WebMethodAttribute above, not
            ' the method's own name. Invoke resolves the operation by this string, so the two must
            ' change together.
            Dim results() As Object = Me.Invoke("s1MsgCustomerOrderHistorySoapIn", New Object() {CustomerID})
            ' Element 0 of the response is the CustomerOrderHistoryResult element, read back as a
            ' DataSet.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub s1MsgCustomerOrderHistorySoapInAsync(ByVal CustomerID As System.Data.SqlTypes.SqlString)
            Me.s1MsgCustomerOrderHistorySoapInAsync(CustomerID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub s1MsgCustomerOrderHistorySoapInAsync(ByVal CustomerID As System.Data.SqlTypes.SqlString, ByVal userState As Object)
            ' Same lazy caching as in sqlbatchAsync. The field belongs to this operation only, so
            ' the callbacks of different operations never mix.
            If (Me.s1MsgCustomerOrderHistorySoapInOperationCompleted Is Nothing) Then
                Me.s1MsgCustomerOrderHistorySoapInOperationCompleted = AddressOf Me.Ons1MsgCustomerOrderHistorySoapInOperationCompleted
            End If
            ' Uses the same message name as the blocking CustomerOrderHistory call, so both forms
            ' send the same SOAP request.
            Me.InvokeAsync("s1MsgCustomerOrderHistorySoapIn", New Object() {CustomerID}, Me.s1MsgCustomerOrderHistorySoapInOperationCompleted, userState)
        End Sub
        
        Private Sub Ons1MsgCustomerOrderHistorySoapInOperationCompleted(ByVal arg As Object)
            ' If no handler is subscribed, the completed call is discarded, including any error it
            ' carried.
            If (Not (Me.s1MsgCustomerOrderHistorySoapInCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent s1MsgCustomerOrderHistorySoapInCompleted(Me, New s1MsgCustomerOrderHistorySoapInCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.WebMethodAttribute(MessageName:="s1MsgEmployeeSalesByCountrySoapIn")>  _
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://northwind.example/webservices/northwinddsEmployeeSalesByCountry", RequestElementName:="EmployeeSalesByCountry", RequestNamespace:="http://northwind.example/webservices/northwindds", ResponseElementName:="EmployeeSalesByCountryResponse", ResponseNamespace:="http://northwind.example/webservices/northwindds", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         SnoopAttribute()>  _
        Public Function EmployeeSalesByCountry(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Beginning_Date As System.Data.SqlTypes.SqlDateTime, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Ending_Date As System.Data.SqlTypes.SqlDateTime) As <System.Xml.Serialization.XmlElementAttribute(ElementName:="EmployeeSalesByCountryResult")> System.Data.DataSet
            ' Both dates are sent as nillable elements in the order given, so swapping them in
            ' this array would swap them in the request.
            Dim results() As Object = Me.Invoke("s1MsgEmployeeSalesByCountrySoapIn", New Object() {Beginning_Date, Ending_Date})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub s1MsgEmployeeSalesByCountrySoapInAsync(ByVal Beginning_Date As System.Data.SqlTypes.SqlDateTime, ByVal Ending_Date As System.Data.SqlTypes.SqlDateTime)
            Me.s1MsgEmployeeSalesByCountrySoapInAsync(Beginning_Date, Ending_Date, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub s1MsgEmployeeSalesByCountrySoapInAsync(ByVal Beginning_Date As System.Data.SqlTypes.SqlDateTime, ByVal Ending_Date As System.Data.SqlTypes.SqlDateTime, ByVal userState As Object)
            If (Me.s1MsgEmployeeSalesByCountrySoapInOperationCompleted Is Nothing) Then
                Me.s1MsgEmployeeSalesByCountrySoapInOperationCompleted = AddressOf Me.Ons1MsgEmployeeSalesByCountrySoapInOperationCompleted
            End If
            ' userState comes back unchanged in the event args and is the value to pass to
            ' CancelAsync to abandon this call.
            Me.InvokeAsync("s1MsgEmployeeSalesByCountrySoapIn", New Object() {Beginning_Date, Ending_Date}, Me.s1MsgEmployeeSalesByCountrySoapInOperationCompleted, userState)
        End Sub
        
        Private Sub Ons1MsgEmployeeSalesByCountrySoapInOperationCompleted(ByVal arg As Object)
            If (Not (Me.s1MsgEmployeeSalesByCountrySoapInCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event args keep the whole result array, and their Result property later
                ' picks out element 0 as the DataSet.
                RaiseEvent s1MsgEmployeeSalesByCountrySoapInCompleted(Me, New s1MsgEmployeeSalesByCountrySoapInCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://northwind.example/webservices/northwinddsSalesByCategory", RequestElementName:="SalesByCategory", RequestNamespace:="http://northwind.example/webservices/northwindds", ResponseElementName:="SalesByCategoryResponse", ResponseNamespace:="http://northwind.example/webservices/northwindds", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        <System.Web.Services.WebMethodAttribute(MessageName:="s1MsgSalesByCategorySoapIn"),  _
         SnoopAttribute()>  _
        Public Function SalesByCategory(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal CategoryName As System.Data.SqlTypes.SqlString, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal OrdYear As System.Data.SqlTypes.SqlString) As <System.Xml.Serialization.XmlElementAttribute(ElementName:="SalesByCategoryResult")> System.Data.DataSet
            ' CategoryName and OrdYear are both SqlString values, so the year travels as text
            ' rather than as a number.
            Dim results() As Object = Me.Invoke("s1MsgSalesByCategorySoapIn", New Object() {CategoryName, OrdYear})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub s1MsgSalesByCategorySoapInAsync(ByVal CategoryName As System.Data.SqlTypes.SqlString, ByVal OrdYear As System.Data.SqlTypes.SqlString)
            Me.s1MsgSalesByCategorySoapInAsync(CategoryName, OrdYear, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub s1MsgSalesByCategorySoapInAsync(ByVal CategoryName As System.Data.SqlTypes.SqlString, ByVal OrdYear As System.Data.SqlTypes.SqlString, ByVal userState As Object)
            If (Me.s1MsgSalesByCategorySoapInOperationCompleted Is Nothing) Then
                Me.s1MsgSalesByCategorySoapInOperationCompleted = AddressOf Me.Ons1MsgSalesByCategorySoapInOperationCompleted
            End If
            ' Sends the same two-element argument array as the blocking SalesByCategory call, in
            ' the same order.
            Me.InvokeAsync("s1MsgSalesByCategorySoapIn", New Object() {CategoryName, OrdYear}, Me.s1MsgSalesByCategorySoapInOperationCompleted, userState)
        End Sub
        
        Private Sub Ons1MsgSalesByCategorySoapInOperationCompleted(ByVal arg As Object)
            If (Not (Me.s1MsgSalesByCategorySoapInCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent s1MsgSalesByCategorySoapInCompleted(Me, New s1MsgSalesByCategorySoapInCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.WebMethodAttribute(MessageName:="s1MsgTenMostExpensiveProductsSoapIn"),  _
         SnoopAttribute()>  _
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://northwind.example/webservices/northwinddsTenMostExpensiveProducts", RequestElementName:="TenMostExpensiveProducts", RequestNamespace:="http://northwind.example/webservices/northwindds", ResponseElementName:="TenMostExpensiveProductsResponse", ResponseNamespace:="http://northwind.example/webservices/northwindds", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TenMostExpensiveProducts() As <System.Xml.Serialization.XmlElementAttribute(ElementName:="TenMostExpensiveProductsResult")> System.Data.DataSet
            ' New Object(-1) {} is an empty array. In Visual Basic the bound is the last index, so
            ' -1 gives zero elements for an operation that takes no parameters.
            Dim results() As Object = Me.Invoke("s1MsgTenMostExpensiveProductsSoapIn", New Object(-1) {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub s1MsgTenMostExpensiveProductsSoapInAsync()
            ' The userState-less overload forwards Nothing, just as the other operations' short
            ' overloads do.
            Me.s1MsgTenMostExpensiveProductsSoapInAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub s1MsgTenMostExpensiveProductsSoapInAsync(ByVal userState As Object)
            If (Me.s1MsgTenMostExpensiveProductsSoapInOperationCompleted Is Nothing) Then
                Me.s1MsgTenMostExpensiveProductsSoapInOperationCompleted = AddressOf Me.Ons1MsgTenMostExpensiveProductsSoapInOperationCompleted
            End If
            ' Passes the same empty argument array as the blocking call, so the request carries
            ' only the TenMostExpensiveProducts wrapper element.
            Me.InvokeAsync("s1MsgTenMostExpensiveProductsSoapIn", New Object(-1) {}, Me.s1MsgTenMostExpensiveProductsSoapInOperationCompleted, userState)
        End Sub
        
        Private Sub Ons1MsgTenMostExpensiveProductsSoapInOperationCompleted(ByVal arg As Object)
            If (Not (Me.s1MsgTenMostExpensiveProductsSoapInCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent s1MsgTenMostExpensiveProductsSoapInCompleted(Me, New s1MsgTenMostExpensiveProductsSoapInCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Forwards userState unchanged to the base class. When a call's Completed event
            ' arrives with Cancelled set, reading its Result throws.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Treats a URL as local when its host is localhost in any letter case and its port is from
        ''' 1024 to 5000 inclusive. For example, localhost port 1024 or port 5000 is local, but port
        ''' 1023, port 8080, or the same port on another host name is not.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A Nothing URL, or the String.Empty instance, returns False without parsing.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The Uri constructor throws on a relative or malformed string, and that exception
            ' propagates out of the Url setter and the constructor.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Port is the explicit port or the scheme's default, so an http localhost URL with no
            ' port gives 80 and is not local. Only the host name is compared, so a numeric
            ' loopback address fails the host test.
            If (((wsUri.Port >= 1024)  _
                        AndAlso (wsUri.Port <= 5000))  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", true) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/sqlserver/2004/SOAP/types/SqlParameter")>  _
    Public Class SqlParameter
        
        ''' <summary>
        ''' The data carried in the sqlbatch Parameters array. Value is written as a child element
        ''' and every other property as an XML attribute.
        ''' </summary>
        Private valueField As Object
        
        Private nameField As String
        
        ''' <summary>
        ''' The field initializers match the DefaultValue attributes on their properties.
        ''' XmlSerializer leaves out an attribute whose value equals its DefaultValue, and when that
        ''' attribute is missing on read the initializer stays in place, so both must change
        ''' together. For example, a precision of 18 is not written, and reading it back still gives
        ''' 18.
        ''' </summary>
        Private sqlDbTypeField As sqlDbTypeEnum = sqlDbTypeEnum.NVarChar
        
        Private directionField As ParameterDirection = ParameterDirection.Input
        
        ''' <summary>
        ''' DefaultValue(GetType(Long), "1") converts the text to the Long value 1, which matches
        ''' this initializer.
        ''' </summary>
        Private maxLengthField As Long = 1
        
        Private precisionField As Byte = 18
        
        Private scaleField As Byte = 0
        
        Private clrTypeNameField As String = ""
        
        ''' <summary>
        ''' Starts as a one-element array holding Default. sqlCompareOptions has no DefaultValue, so
        ''' whenever the array is not Nothing it is written as a space-separated attribute list.
        ''' </summary>
        Private sqlCompareOptionsField() As sqlCompareOptionsEnum = New sqlCompareOptionsEnum(0) {sqlCompareOptionsEnum.[Default]}
        
        ''' <summary>
        ''' The -1 here matches DefaultValue(-1) on localeId, so a localeId of -1 is left out of the
        ''' XML.
        ''' </summary>
        Private localeIdField As Integer = -1
        
        Private sqlCollationVersionField As Integer = 0
        
        Private sqlSortIdField As Integer = 0
        
        Private xmlSchemaCollectionField As String = ""
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property Value() As Object
            Get
                ' Value is typed Object, so the serializer records the runtime type alongside the
                ' value, and only types it knows, including those named in XmlInclude on the proxy
                ' class, can be sent. Because IsNullable is True, Nothing is written as a nil
                ' element rather than omitted.
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property name() As String
            Get
                ' name has no DefaultValue, so it is written whenever it is not Nothing.
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(),  _
         System.ComponentModel.DefaultValueAttribute(sqlDbTypeEnum.NVarChar)>  _
        Public Property sqlDbType() As sqlDbTypeEnum
            Get
                Return Me.sqlDbTypeField
            End Get
            Set
                Me.sqlDbTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(),  _
         System.ComponentModel.DefaultValueAttribute(ParameterDirection.Input)>  _
        Public Property direction() As ParameterDirection
            Get
                Return Me.directionField
            End Get
            Set
                Me.directionField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.ComponentModel.DefaultValueAttribute(GetType(Long), "1"),  _
         System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property maxLength() As Long
            Get
                Return Me.maxLengthField
            End Get
            Set
                Me.maxLengthField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(),  _
         System.ComponentModel.DefaultValueAttribute(GetType(Byte), "18")>  _
        Public Property precision() As Byte
            Get
                Return Me.precisionField
            End Get
            Set
                Me.precisionField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(),  _
         System.ComponentModel.DefaultValueAttribute(GetType(Byte), "0")>  _
        Public Property scale() As Byte
            Get
                Return Me.scaleField
            End Get
            Set
                Me.scaleField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.ComponentModel.DefaultValueAttribute(""),  _
         System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property clrTypeName() As String
            Get
                Return Me.clrTypeNameField
            End Get
            Set
                Me.clrTypeNameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property sqlCompareOptions() As sqlCompareOptionsEnum()
            Get
                ' Returns the stored array itself, so changes a caller makes to its elements
                ' change this parameter.
                Return Me.sqlCompareOptionsField
            End Get
            Set
                Me.sqlCompareOptionsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(),  _
         System.ComponentModel.DefaultValueAttribute(-1)>  _
        Public Property localeId() As Integer
            Get
                Return Me.localeIdField
            End Get
            Set
                Me.localeIdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(),  _
         System.ComponentModel.DefaultValueAttribute(0)>  _
        Public Property sqlCollationVersion() As Integer
            Get
                Return Me.sqlCollationVersionField
            End Get
            Set
                Me.sqlCollationVersionField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.ComponentModel.DefaultValueAttribute(0),  _
         System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property sqlSortId() As Integer
            Get
                Return Me.sqlSortIdField
            End Get
            Set
                Me.sqlSortIdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(),  _
         System.ComponentModel.DefaultValueAttribute("")>  _
        Public Property xmlSchemaCollection() As String
            Get
                Return Me.xmlSchemaCollectionField
            End Get
            Set
                Me.xmlSchemaCollectionField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/sqlserver/2004/sqltypes")>  _
    Public Class xml
        
        ''' <summary>
        ''' Holds the content of an xml-typed value. XmlAnyElement gathers the child elements and
        ''' XmlText gathers the text into this single array.
        ''' </summary>
        Private anyField() As System.Xml.XmlNode
        
        '''<remarks/>
        <System.Xml.Serialization.XmlTextAttribute(),  _
         System.Xml.Serialization.XmlAnyElementAttribute()>  _
        Public Property Any() As System.Xml.XmlNode()
            Get
                Return Me.anyField
            End Get
            Set
                ' Replacing the array replaces all content at once, and a value of Nothing writes
                ' no inner content.
                Me.anyField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/sqlserver/2004/SOAP/types/SqlTransaction")>  _
    Public Class SqlTransaction
        
        ''' <summary>
        ''' Sent as base64Binary text and decoded back into raw bytes on read. The bytes are stored
        ''' as given and are not interpreted here.
        ''' </summary>
        Private descriptorField() As Byte
        
        Private typeField As SqlTransactionType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property Descriptor() As Byte()
            Get
                Return Me.descriptorField
            End Get
            Set
                Me.descriptorField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Type() As SqlTransactionType
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/sqlserver/2004/SOAP/types/SqlRowCount")>  _
    Public Class SqlRowCount
        
        ''' <summary>
        ''' Filled from a SqlRowCount element in the sqlbatch result. It stays 0 if that element
        ''' carries no count.
        ''' </summary>
        Private countField As Long
        
        '''<remarks/>
        Public Property Count() As Long
            Get
                Return Me.countField
            End Get
            Set
                Me.countField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/sqlserver/2004/SOAP/types/SqlMessage")>  _
    Public Class SqlMessage
        
        ''' <summary>
        ''' Plain record of a message returned in the sqlbatch result. Every field starts at zero or
        ''' Nothing until the serializer fills it.
        ''' </summary>
        Private classField As Integer
        
        Private lineNumberField As Integer
        
        Private messageField As String
        
        Private numberField As Integer
        
        Private procedureField As String
        
        Private serverField As String
        
        Private sourceField As String
        
        Private stateField As Integer
        
        '''<remarks/>
        Public Property [Class]() As Integer
            Get
                ' [Class] is bracketed because Class is a Visual Basic keyword, and the brackets
                ' do not change the name the serializer uses.
                Return Me.classField
            End Get
            Set
                Me.classField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LineNumber() As Integer
            Get
                Return Me.lineNumberField
            End Get
            Set
                Me.lineNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Message() As String
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Number() As Integer
            Get
                Return Me.numberField
            End Get
            Set
                Me.numberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Procedure() As String
            Get
                Return Me.procedureField
            End Get
            Set
                Me.procedureField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Server() As String
            Get
                Return Me.serverField
            End Get
            Set
                Me.serverField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Source() As String
            Get
                Return Me.sourceField
            End Get
            Set
                Me.sourceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property State() As Integer
            Get
                Return Me.stateField
            End Get
            Set
                Me.stateField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    Public Delegate Sub sqlbatchCompletedEventHandler(ByVal sender As Object, ByVal e As sqlbatchCompletedEventArgs)
    
    '''<remarks/>
    Public Class sqlbatchCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw result array from InvokeCompletedEventArgs. Element 0 is the returned object array
        ''' and element 1 is the updated Parameters array, mirroring the blocking sqlbatch call.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Declared Friend, so only code in this assembly, such as the proxy's completion
        ''' callbacks, creates these args.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Object()
            Get
                ' RaiseExceptionIfNecessary throws InvalidOperationException when the call was
                ' cancelled and a TargetInvocationException wrapping Error when it failed. Results
                ' is therefore indexed only for a call that succeeded.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Object())
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Parameters() As SqlParameter()
            Get
                Me.RaiseExceptionIfNecessary
                ' Same guard as Result. This property is the only way to get the server's
                ' parameter array from an asynchronous sqlbatch call.
                Return CType(Me.results(1),SqlParameter())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    Public Delegate Sub s1MsgCustomerOrderHistorySoapInCompletedEventHandler(ByVal sender As Object, ByVal e As s1MsgCustomerOrderHistorySoapInCompletedEventArgs)
    
    '''<remarks/>
    Public Class s1MsgCustomerOrderHistorySoapInCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Keeps the raw result array, of which only element 0, the DataSet, is exposed.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' Because of this check, a handler should test Error and Cancelled before reading
                ' Result to avoid the exception.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    Public Delegate Sub s1MsgEmployeeSalesByCountrySoapInCompletedEventHandler(ByVal sender As Object, ByVal e As s1MsgEmployeeSalesByCountrySoapInCompletedEventArgs)
    
    '''<remarks/>
    Public Class s1MsgEmployeeSalesByCountrySoapInCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The array is stored without copying, so it is the same one the base class passed to
            ' the callback.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                Me.RaiseExceptionIfNecessary
                ' CType gives Nothing when element 0 is Nothing, and throws InvalidCastException
                ' if element 0 holds anything other than a DataSet.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    Public Delegate Sub s1MsgSalesByCategorySoapInCompletedEventHandler(ByVal sender As Object, ByVal e As s1MsgSalesByCategorySoapInCompletedEventArgs)
    
    '''<remarks/>
    Public Class s1MsgSalesByCategorySoapInCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' Each Result read repeats the check, so a failed call throws on every access, not
                ' just the first.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    Public Delegate Sub s1MsgTenMostExpensiveProductsSoapInCompletedEventHandler(ByVal sender As Object, ByVal e As s1MsgTenMostExpensiveProductsSoapInCompletedEventArgs)
    
    '''<remarks/>
    Public Class s1MsgTenMostExpensiveProductsSoapInCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                Me.RaiseExceptionIfNecessary
                ' The cast returns the same DataSet object each time, so changes a handler makes
                ' to it are visible to later readers of Result.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
End Namespace
