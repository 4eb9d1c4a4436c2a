' Client-side SOAP access to a remote web service that offers a raw SQL batch call and four data
' queries; each query returns its response body as untyped XML nodes. The client class sends each
' request through the base class's Invoke or InvokeAsync, keyed by a message name string.
' Completed asynchronous calls come back through a per-operation callback, which wraps the outcome
' in an operation-specific AsyncCompletedEventArgs subclass and raises the matching event. The
' client also keeps a flag that decides whether changing Url should switch off default credentials
' that were turned on automatically for a localhost endpoint.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSNwindEP
    
    ''' <summary>
    ''' Every operation follows one pattern: a blocking function, a pair of Async overloads, and a
    ''' private completion callback that raises the operation's Completed event. The SOAP action and
    ''' namespaces in each method's attributes must match the service description, or the server
    ''' will not recognise the request.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="NorthwindEPSoap", [Namespace]:="http://miralix.ws/webservices/northwindep")>  _
    Public Class NorthwindEP
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' The delegate is created the first time the matching Async method runs and is reused
        ''' afterwards. The other callback fields below work the same way for their operations.
        ''' </summary>
        Private sqlbatchOperationCompleted As System.Threading.SendOrPostCallback
        
        Private s1MsgCustomerOrderHistorySoapInOperationCompleted As System.Threading.SendOrPostCallback
        
        Private s1MsgEmployeeSalesByCountrySoapInOperationCompleted As System.Threading.SendOrPostCallback
        
        Private s1MsgSalesByCategorySoapInOperationCompleted As System.Threading.SendOrPostCallback
        
        Private s1MsgTenMostExpensiveProductsSoapInOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the caller has chosen UseDefaultCredentials, or when the constructor sees a
        ''' non-local URL. While it is False, the Url setter may turn default credentials off again.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The endpoint comes from application settings. For a localhost URL in the 1024 to 5000
        ''' port range, default credentials are switched on but not marked as explicit. That lets a
        ''' later move to a remote Url undo this automatic choice.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = Global.NativeWebServices.Settings.Default.NativeWebServices_WSNwindEP_NorthwindEP
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Hides the base Url so that setting it can also adjust credentials before the new address
        ''' is stored.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                ' Stored after the credential check, because that check reads the old value from
                ' MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment through this property, even to the current value, marks the choice as
        ''' explicit, so later Url changes no longer touch it.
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
        
        ''' <summary>
        ''' Each event below is raised only from its operation's completion callback, after the
        ''' matching Async call finishes. With no subscriber, the outcome of that call is discarded.
        ''' </summary>
        Public Event sqlbatchCompleted As sqlbatchCompletedEventHandler
        
        Public Event s1MsgCustomerOrderHistorySoapInCompleted As s1MsgCustomerOrderHistorySoapInCompletedEventHandler
        
        Public Event s1MsgEmployeeSalesByCountrySoapInCompleted As s1MsgEmployeeSalesByCountrySoapInCompletedEventHandler
        
        Public Event s1MsgSalesByCategorySoapInCompleted As s1MsgSalesByCategorySoapInCompletedEventHandler
        
        Public Event s1MsgTenMostExpensiveProductsSoapInCompleted As s1MsgTenMostExpensiveProductsSoapInCompletedEventHandler
        
        ''' <summary>
        ''' Sends BatchCommands as one string. The result wraps the raw response nodes and is not
        ''' parsed here.
        ''' </summary>
        <  _
         SnoopAttribute(),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sqlserver/2004/SOAPsqlbatch", RequestNamespace:="http://schemas.microsoft.com/sqlserver/2004/SOAP", ResponseNamespace:="http://schemas.microsoft.com/sqlserver/2004/SOAP", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function sqlbatch(ByVal BatchCommands As String) As sqlbatchResponseSqlbatchResult
            ' Invoke returns the deserialised out-values in order; for this operation, element 0
            ' is the return value.
            Dim results() As Object = Me.Invoke("sqlbatch", New Object() {BatchCommands})
            Return CType(results(0),sqlbatchResponseSqlbatchResult)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState, so the caller cannot tell this call apart from others when
        ''' cancelling or handling completion.
        ''' </summary>
        Public Overloads Sub sqlbatchAsync(ByVal BatchCommands As String)
            Me.sqlbatchAsync(BatchCommands, Nothing)
        End Sub
        
        Public Overloads Sub sqlbatchAsync(ByVal BatchCommands As String, ByVal userState As Object)
            ' The callback is created lazily on first use, so later calls reuse the same delegate.
            If (Me.sqlbatchOperationCompleted Is Nothing) Then
                Me.sqlbatchOperationCompleted = AddressOf Me.OnsqlbatchOperationCompleted
            End If
            ' Returns at once. The result arrives through OnsqlbatchOperationCompleted, with
            ' userState carried through unchanged.
            Me.InvokeAsync("sqlbatch", New Object() {BatchCommands}, Me.sqlbatchOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the InvokeCompletedEventArgs from the base class and repackages its results,
        ''' error, cancel flag and userState into the typed event arguments.
        ''' </summary>
        Private Sub OnsqlbatchOperationCompleted(ByVal arg As Object)
            If (Not (Me.sqlbatchCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent sqlbatchCompleted(Me, New sqlbatchCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' IsNullable on the parameter means a Nothing CustomerID is sent as a nil element, not
        ''' left out of the request.
        ''' </summary>
        <  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miralix.ws/webservices/northwindepCustomerOrderHistory", RequestElementName:="CustomerOrderHistory", RequestNamespace:="http://miralix.ws/webservices/northwindep", ResponseElementName:="CustomerOrderHistoryResponse", ResponseNamespace:="http://miralix.ws/webservices/northwindep", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         SnoopAttribute(),  _
         System.Web.Services.WebMethodAttribute(MessageName:="s1MsgCustomerOrderHistorySoapIn")>  _
        Public Function CustomerOrderHistory(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal CustomerID As String) As <System.Xml.Serialization.XmlElementAttribute("CustomerOrderHistoryResult")> CustomerOrderHistoryResponseCustomerOrderHistoryResult
            ' The string passed to Invoke is the MessageName from WebMethodAttribute, not the
            ' function name. Renaming either side alone breaks the lookup.
            Dim results() As Object = Me.Invoke("s1MsgCustomerOrderHistorySoapIn", New Object() {CustomerID})
            Return CType(results(0),CustomerOrderHistoryResponseCustomerOrderHistoryResult)
        End Function
        
        Public Overloads Sub s1MsgCustomerOrderHistorySoapInAsync(ByVal CustomerID As String)
            Me.s1MsgCustomerOrderHistorySoapInAsync(CustomerID, Nothing)
        End Sub
        
        ''' <summary>
        ''' The request is keyed by the same message name that the blocking CustomerOrderHistory
        ''' call uses.
        ''' </summary>
        Public Overloads Sub s1MsgCustomerOrderHistorySoapInAsync(ByVal CustomerID As String, ByVal userState As Object)
            If (Me.s1MsgCustomerOrderHistorySoapInOperationCompleted Is Nothing) Then
                Me.s1MsgCustomerOrderHistorySoapInOperationCompleted = AddressOf Me.Ons1MsgCustomerOrderHistorySoapInOperationCompleted
            End If
            Me.InvokeAsync("s1MsgCustomerOrderHistorySoapIn", New Object() {CustomerID}, Me.s1MsgCustomerOrderHistorySoapInOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Same pattern as the sqlbatch callback, with the CustomerOrderHistory result type.
        ''' </summary>
        Private Sub Ons1MsgCustomerOrderHistorySoapInOperationCompleted(ByVal arg As Object)
            If (Not (Me.s1MsgCustomerOrderHistorySoapInCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent s1MsgCustomerOrderHistorySoapInCompleted(Me, New s1MsgCustomerOrderHistorySoapInCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Both dates travel as strings; no format is checked on this side, and the server
        ''' interprets them.
        ''' </summary>
        <  _
         SnoopAttribute(),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miralix.ws/webservices/northwindepEmployeeSalesByCountry", RequestElementName:="EmployeeSalesByCountry", RequestNamespace:="http://miralix.ws/webservices/northwindep", ResponseElementName:="EmployeeSalesByCountryResponse", ResponseNamespace:="http://miralix.ws/webservices/northwindep", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.WebMethodAttribute(MessageName:="s1MsgEmployeeSalesByCountrySoapIn")>  _
        Public Function EmployeeSalesByCountry(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Beginning_Date As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Ending_Date As String) As <System.Xml.Serialization.XmlElementAttribute("EmployeeSalesByCountryResult")> EmployeeSalesByCountryResponseEmployeeSalesByCountryResult
            ' Parameter order in the array must match the function's parameter order, since the
            ' serializer maps them by position.
            Dim results() As Object = Me.Invoke("s1MsgEmployeeSalesByCountrySoapIn", New Object() {Beginning_Date, Ending_Date})
            Return CType(results(0),EmployeeSalesByCountryResponseEmployeeSalesByCountryResult)
        End Function
        
        Public Overloads Sub s1MsgEmployeeSalesByCountrySoapInAsync(ByVal Beginning_Date As String, ByVal Ending_Date As String)
            Me.s1MsgEmployeeSalesByCountrySoapInAsync(Beginning_Date, Ending_Date, Nothing)
        End Sub
        
        ''' <summary>
        ''' Uses the same message name and parameter order as EmployeeSalesByCountry.
        ''' </summary>
        Public Overloads Sub s1MsgEmployeeSalesByCountrySoapInAsync(ByVal Beginning_Date As String, ByVal Ending_Date As String, ByVal userState As Object)
            If (Me.s1MsgEmployeeSalesByCountrySoapInOperationCompleted Is Nothing) Then
                Me.s1MsgEmployeeSalesByCountrySoapInOperationCompleted = AddressOf Me.Ons1MsgEmployeeSalesByCountrySoapInOperationCompleted
            End If
            Me.InvokeAsync("s1MsgEmployeeSalesByCountrySoapIn", New Object() {Beginning_Date, Ending_Date}, Me.s1MsgEmployeeSalesByCountrySoapInOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises the event only when a handler is attached.
        ''' </summary>
        Private Sub Ons1MsgEmployeeSalesByCountrySoapInOperationCompleted(ByVal arg As Object)
            If (Not (Me.s1MsgEmployeeSalesByCountrySoapInCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent s1MsgEmployeeSalesByCountrySoapInCompleted(Me, New s1MsgEmployeeSalesByCountrySoapInCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' OrdYear is a string, not a number, so any text reaches the server unchanged.
        ''' </summary>
        <  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miralix.ws/webservices/northwindepSalesByCategory", RequestElementName:="SalesByCategory", RequestNamespace:="http://miralix.ws/webservices/northwindep", ResponseElementName:="SalesByCategoryResponse", ResponseNamespace:="http://miralix.ws/webservices/northwindep", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.WebMethodAttribute(MessageName:="s1MsgSalesByCategorySoapIn"),  _
         SnoopAttribute()>  _
        Public Function SalesByCategory(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal CategoryName As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal OrdYear As String) As <System.Xml.Serialization.XmlElementAttribute("SalesByCategoryResult")> SalesByCategoryResponseSalesByCategoryResult
            ' Element 0 of results is cast to the SalesByCategory result type; a response of
            ' another shape makes this cast fail.
            Dim results() As Object = Me.Invoke("s1MsgSalesByCategorySoapIn", New Object() {CategoryName, OrdYear})
            Return CType(results(0),SalesByCategoryResponseSalesByCategoryResult)
        End Function
        
        Public Overloads Sub s1MsgSalesByCategorySoapInAsync(ByVal CategoryName As String, ByVal OrdYear As String)
            Me.s1MsgSalesByCategorySoapInAsync(CategoryName, OrdYear, Nothing)
        End Sub
        
        ''' <summary>
        ''' Callback setup and dispatch follow the same lazy pattern as the other Async methods.
        ''' </summary>
        Public Overloads Sub s1MsgSalesByCategorySoapInAsync(ByVal CategoryName As String, ByVal OrdYear As String, ByVal userState As Object)
            If (Me.s1MsgSalesByCategorySoapInOperationCompleted Is Nothing) Then
                Me.s1MsgSalesByCategorySoapInOperationCompleted = AddressOf Me.Ons1MsgSalesByCategorySoapInOperationCompleted
            End If
            Me.InvokeAsync("s1MsgSalesByCategorySoapIn", New Object() {CategoryName, OrdYear}, Me.s1MsgSalesByCategorySoapInOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Wraps the outcome for SalesByCategory subscribers.
        ''' </summary>
        Private Sub Ons1MsgSalesByCategorySoapInOperationCompleted(ByVal arg As Object)
            If (Not (Me.s1MsgSalesByCategorySoapInCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent s1MsgSalesByCategorySoapInCompleted(Me, New s1MsgSalesByCategorySoapInCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes no parameters, so the request element is empty.
        ''' </summary>
        <  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miralix.ws/webservices/northwindepTenMostExpensiveProducts", RequestElementName:="TenMostExpensiveProducts", RequestNamespace:="http://miralix.ws/webservices/northwindep", ResponseElementName:="TenMostExpensiveProductsResponse", ResponseNamespace:="http://miralix.ws/webservices/northwindep", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.WebMethodAttribute(MessageName:="s1MsgTenMostExpensiveProductsSoapIn"),  _
         SnoopAttribute()>  _
        Public Function TenMostExpensiveProducts() As <System.Xml.Serialization.XmlElementAttribute("TenMostExpensiveProductsResult")> TenMostExpensiveProductsResponseTenMostExpensiveProductsResult
            ' New Object(-1) {} is a zero-length array, the form Invoke expects for an operation
            ' with no arguments.
            Dim results() As Object = Me.Invoke("s1MsgTenMostExpensiveProductsSoapIn", New Object(-1) {})
            Return CType(results(0),TenMostExpensiveProductsResponseTenMostExpensiveProductsResult)
        End Function
        
        Public Overloads Sub s1MsgTenMostExpensiveProductsSoapInAsync()
            Me.s1MsgTenMostExpensiveProductsSoapInAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' The only overload that accepts a userState for this operation.
        ''' </summary>
        Public Overloads Sub s1MsgTenMostExpensiveProductsSoapInAsync(ByVal userState As Object)
            If (Me.s1MsgTenMostExpensiveProductsSoapInOperationCompleted Is Nothing) Then
                Me.s1MsgTenMostExpensiveProductsSoapInOperationCompleted = AddressOf Me.Ons1MsgTenMostExpensiveProductsSoapInOperationCompleted
            End If
            ' Sends the same empty argument array as the blocking call.
            Me.InvokeAsync("s1MsgTenMostExpensiveProductsSoapIn", New Object(-1) {}, Me.s1MsgTenMostExpensiveProductsSoapInOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handling for TenMostExpensiveProducts, the same as the other operations.
        ''' </summary>
        Private Sub Ons1MsgTenMostExpensiveProductsSoapInOperationCompleted(ByVal arg As Object)
            If (Not (Me.s1MsgTenMostExpensiveProductsSoapInCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent s1MsgTenMostExpensiveProductsSoapInCompleted(Me, New s1MsgTenMostExpensiveProductsSoapInCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels pending calls started with this userState object. Calls started with the
        ''' overloads that pass Nothing all share the Nothing state.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            If (((wsUri.Port >= 1024)  _
                        AndAlso (wsUri.Port <= 5000))  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", true) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Holds the sqlbatch response as raw XML. XmlAnyElement gathers child elements and XmlText
    ''' gathers text nodes, so callers must walk Any themselves.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://schemas.microsoft.com/sqlserver/2004/SOAP")>  _
    Public Class sqlbatchResponseSqlbatchResult
        
        ''' <summary>
        ''' Nothing until the serializer fills it; an empty response can leave it Nothing.
        ''' </summary>
        Private anyField() As System.Xml.XmlNode
        
        <System.Xml.Serialization.XmlTextAttribute(),  _
         System.Xml.Serialization.XmlAnyElementAttribute()>  _
        Public Property Any() As System.Xml.XmlNode()
            Get
                Return Me.anyField
            End Get
            Set
                Me.anyField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Raw XML container for the CustomerOrderHistory response, in the service's own namespace
    ''' rather than the sqlbatch one.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://miralix.ws/webservices/northwindep")>  _
    Public Class CustomerOrderHistoryResponseCustomerOrderHistoryResult
        
        Private anyField() As System.Xml.XmlNode
        
        <System.Xml.Serialization.XmlTextAttribute(),  _
         System.Xml.Serialization.XmlAnyElementAttribute()>  _
        Public Property Any() As System.Xml.XmlNode()
            Get
                Return Me.anyField
            End Get
            Set
                Me.anyField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Raw XML container for the EmployeeSalesByCountry response; its attribute order differs from
    ''' the others, which changes nothing.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://miralix.ws/webservices/northwindep")>  _
    Public Class EmployeeSalesByCountryResponseEmployeeSalesByCountryResult
        
        Private anyField() As System.Xml.XmlNode
        
        <System.Xml.Serialization.XmlAnyElementAttribute(),  _
         System.Xml.Serialization.XmlTextAttribute()>  _
        Public Property Any() As System.Xml.XmlNode()
            Get
                Return Me.anyField
            End Get
            Set
                Me.anyField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Raw XML container for the SalesByCategory response.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://miralix.ws/webservices/northwindep")>  _
    Public Class SalesByCategoryResponseSalesByCategoryResult
        
        Private anyField() As System.Xml.XmlNode
        
        <System.Xml.Serialization.XmlAnyElementAttribute(),  _
         System.Xml.Serialization.XmlTextAttribute()>  _
        Public Property Any() As System.Xml.XmlNode()
            Get
                Return Me.anyField
            End Get
            Set
                Me.anyField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Raw XML container for the TenMostExpensiveProducts response.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://miralix.ws/webservices/northwindep")>  _
    Public Class TenMostExpensiveProductsResponseTenMostExpensiveProductsResult
        
        Private anyField() As System.Xml.XmlNode
        
        <System.Xml.Serialization.XmlTextAttribute(),  _
         System.Xml.Serialization.XmlAnyElementAttribute()>  _
        Public Property Any() As System.Xml.XmlNode()
            Get
                Return Me.anyField
            End Get
            Set
                Me.anyField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Handler signatures for the Completed events; sender is the client instance that raised the
    ''' event.
    ''' </summary>
    Public Delegate Sub sqlbatchCompletedEventHandler(ByVal sender As Object, ByVal e As sqlbatchCompletedEventArgs)
    
    Public Delegate Sub s1MsgCustomerOrderHistorySoapInCompletedEventHandler(ByVal sender As Object, ByVal e As s1MsgCustomerOrderHistorySoapInCompletedEventArgs)
    
    Public Delegate Sub s1MsgEmployeeSalesByCountrySoapInCompletedEventHandler(ByVal sender As Object, ByVal e As s1MsgEmployeeSalesByCountrySoapInCompletedEventArgs)
    
    Public Delegate Sub s1MsgSalesByCategorySoapInCompletedEventHandler(ByVal sender As Object, ByVal e As s1MsgSalesByCategorySoapInCompletedEventArgs)
    
    Public Delegate Sub s1MsgTenMostExpensiveProductsSoapInCompletedEventHandler(ByVal sender As Object, ByVal e As s1MsgTenMostExpensiveProductsSoapInCompletedEventArgs)
    
    ''' <summary>
    ''' Carries one sqlbatch completion to event handlers, holding the untyped results array until
    ''' Result is read.
    ''' </summary>
    Public Class sqlbatchCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly, such as the client's callbacks, can create
        ''' instances.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As sqlbatchResponseSqlbatchResult
            Get
                ' Throws when the call failed or was cancelled, so results(0) is only read after a
                ' successful call.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),sqlbatchResponseSqlbatchResult)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for CustomerOrderHistory; Result follows the same check-then-cast rule
    ''' as sqlbatch.
    ''' </summary>
    Public Class s1MsgCustomerOrderHistorySoapInCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CustomerOrderHistoryResponseCustomerOrderHistoryResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CustomerOrderHistoryResponseCustomerOrderHistoryResult)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for EmployeeSalesByCountry.
    ''' </summary>
    Public Class s1MsgEmployeeSalesByCountrySoapInCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As EmployeeSalesByCountryResponseEmployeeSalesByCountryResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),EmployeeSalesByCountryResponseEmployeeSalesByCountryResult)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for SalesByCategory.
    ''' </summary>
    Public Class s1MsgSalesByCategorySoapInCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As SalesByCategoryResponseSalesByCategoryResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),SalesByCategoryResponseSalesByCategoryResult)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for TenMostExpensiveProducts.
    ''' </summary>
    Public Class s1MsgTenMostExpensiveProductsSoapInCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As TenMostExpensiveProductsResponseTenMostExpensiveProductsResult
            Get
                ' Reading Result of a failed call rethrows the call's error, wrapped by the base
                ' class, instead of returning Nothing.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),TenMostExpensiveProductsResponseTenMostExpensiveProductsResult)
            End Get
        End Property
    End Class
    
End Namespace
