' A SOAP client for four remote operations: customer order history, sales by category, employee
' sales by country and the ten most expensive products. NwindWS turns each call into a
' document/literal SOAP request. It returns the reply as an object array whose items can be row
' sets, XML nodes, SqlMessage records or integer result codes. Each operation can also run
' asynchronously: its Async method starts the call, a private completion handler receives it, and
' the handler raises a typed Completed event whose EventArgs class exposes the result. The proxy
' also switches default credentials on for a localhost endpoint and off again when the address
' moves elsewhere, unless the caller set them.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSNwindSqlXml
    
    ''' <summary>
    ''' Client proxy bound to SXSBinding. All transport, serialization and async dispatch come from
    ''' SoapHttpClientProtocol; this class only describes the operations and manages the credentials
    ''' flag.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SXSBinding", [Namespace]:="http://sqlhost.example/SqlXml30/NwindWS")>  _
    Public Class NwindWS
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callbacks are created on first async use of each operation and then reused
        ''' for every later call, so each field stays Nothing until its operation's Async overload
        ''' runs once.
        ''' </summary>
        Private CustomerOrderHistoryOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SalesByCategoryOperationCompleted As System.Threading.SendOrPostCallback
        
        Private EmployeeSalesByCountryOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TenMostExpensiveProductsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once a caller has set UseDefaultCredentials through this class, or when
        ''' construction began with a non-local URL. While it is false, the Url setter may clear
        ''' default credentials by itself.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The endpoint address comes from application settings, so a configured address decides at
        ''' construction whether default credentials start on.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' This goes through the shadowing Url property, but the base URL is still unset here,
            ' so the setter's credential check cannot fire on this first assignment.
            Me.Url = Global.NativeWebServices.Settings.Default.NativeWebServices_WSNwindSqlXml_NwindWS
            ' For a localhost address on a port from 1024 to 5000, default credentials are
            ' switched on.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' The flag is reset after the property set because the UseDefaultCredentials
                ' setter marks it true. Without this order, a later move to a remote URL would
                ' keep the local credentials.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A non-local starting address counts as an explicit choice, so later URL changes
                ' never touch the credentials by themselves.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that changing the endpoint can also undo the credentials turned
        ''' on automatically for a local address.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' The base property is written directly so the explicit flag stays false and a
                    ' later return to a remote address behaves the same way.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any write through this property, even writing the current value, counts as explicit and
        ''' stops the Url setter from changing credentials.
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
        ''' Each Completed event fires only for calls started through the matching Async method, and
        ''' only if a handler is attached when the reply arrives.
        ''' </summary>
        Public Event CustomerOrderHistoryCompleted As CustomerOrderHistoryCompletedEventHandler
        
        Public Event SalesByCategoryCompleted As SalesByCategoryCompletedEventHandler
        
        Public Event EmployeeSalesByCountryCompleted As EmployeeSalesByCountryCompletedEventHandler
        
        Public Event TenMostExpensiveProductsCompleted As TenMostExpensiveProductsCompletedEventHandler
        
        ''' <summary>
        ''' The attribute fixes the SOAPAction and the wrapped, literal message shape. The
        ''' attributes on the return type map the SqlRowSet, SqlXml, SqlMessage and SqlResultCode
        ''' elements to DataSet, XmlNode, SqlMessage and Integer items of the returned array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sqlhost.example/SqlXml30/NwindWS/CustomerOrderHistory", RequestNamespace:="http://sqlhost.example/SqlXml30/NwindWS", ResponseNamespace:="http://sqlhost.example/SqlXml30/NwindWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         SnoopAttribute()>  _
        Public Function CustomerOrderHistory(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal CustomerID As String) As <System.Xml.Serialization.XmlArrayItemAttribute("SqlRowSet", GetType(DataSet), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false),  _
            System.Xml.Serialization.XmlArrayItemAttribute("SqlXml", GetType(System.Xml.XmlNode), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false),  _
            System.Xml.Serialization.XmlArrayItemAttribute(GetType(SqlMessage), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false),  _
            System.Xml.Serialization.XmlArrayItemAttribute("SqlResultCode", GetType(Integer), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false)> Object()
            ' Invoke sends the request synchronously and returns the decoded out-values. Element 0
            ' holds the operation's return value, which is cast to the mixed-item array. A null
            ' CustomerID is sent as a nil element.
            Return CType(Me.Invoke("CustomerOrderHistory", New Object() {CustomerID})(0),Object())
        End Function
        
        ''' <summary>
        ''' Passing Nothing as user state means this call cannot be singled out later by
        ''' CancelAsync(userState).
        ''' </summary>
        Public Overloads Sub CustomerOrderHistoryAsync(ByVal CustomerID As String)
            Me.CustomerOrderHistoryAsync(CustomerID, Nothing)
        End Sub
        
        Public Overloads Sub CustomerOrderHistoryAsync(ByVal CustomerID As String, ByVal userState As Object)
            ' The delegate is bound once so every async call of this operation shares the same
            ' completion path.
            If (Me.CustomerOrderHistoryOperationCompleted Is Nothing) Then
                Me.CustomerOrderHistoryOperationCompleted = AddressOf Me.OnCustomerOrderHistoryOperationCompleted
            End If
            ' InvokeAsync returns at once. The callback later receives an InvokeCompletedEventArgs
            ' carrying the results, any error, the cancelled flag and the userState given here.
            Me.InvokeAsync("CustomerOrderHistory", New Object() {CustomerID}, Me.CustomerOrderHistoryOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the async call finishes and adapts the protocol's generic completion data into
        ''' the typed event.
        ''' </summary>
        Private Sub OnCustomerOrderHistoryOperationCompleted(ByVal arg As Object)
            ' CustomerOrderHistoryCompletedEvent is the hidden backing field of the event. If no
            ' handler is attached, the reply, including any error, is dropped silently.
            If (Not (Me.CustomerOrderHistoryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw results array is passed unchanged, and the cast to Object() happens only
                ' when a handler reads Result.
                RaiseEvent CustomerOrderHistoryCompleted(Me, New CustomerOrderHistoryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sqlhost.example/SqlXml30/NwindWS/SalesByCategory", RequestNamespace:="http://sqlhost.example/SqlXml30/NwindWS", ResponseNamespace:="http://sqlhost.example/SqlXml30/NwindWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         SnoopAttribute()>  _
        Public Function SalesByCategory(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal CategoryName As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal OrdYear As String) As <System.Xml.Serialization.XmlArrayItemAttribute("SqlXml", GetType(System.Xml.XmlNode), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false),  _
            System.Xml.Serialization.XmlArrayItemAttribute("SqlRowSet", GetType(DataSet), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false),  _
            System.Xml.Serialization.XmlArrayItemAttribute("SqlResultCode", GetType(Integer), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false),  _
            System.Xml.Serialization.XmlArrayItemAttribute(GetType(SqlMessage), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false)> Object()
            ' Both arguments are strings, so the year travels as text. Either one can be Nothing
            ' and is then sent as a nil element, with the order matching the wrapped request's
            ' element order.
            Return CType(Me.Invoke("SalesByCategory", New Object() {CategoryName, OrdYear})(0),Object())
        End Function
        
        Public Overloads Sub SalesByCategoryAsync(ByVal CategoryName As String, ByVal OrdYear As String)
            Me.SalesByCategoryAsync(CategoryName, OrdYear, Nothing)
        End Sub
        
        ''' <summary>
        ''' Works like the other async starters: the callback is bound lazily, then the call is
        ''' queued with the caller's userState.
        ''' </summary>
        Public Overloads Sub SalesByCategoryAsync(ByVal CategoryName As String, ByVal OrdYear As String, ByVal userState As Object)
            If (Me.SalesByCategoryOperationCompleted Is Nothing) Then
                Me.SalesByCategoryOperationCompleted = AddressOf Me.OnSalesByCategoryOperationCompleted
            End If
            Me.InvokeAsync("SalesByCategory", New Object() {CategoryName, OrdYear}, Me.SalesByCategoryOperationCompleted, userState)
        End Sub
        
        Private Sub OnSalesByCategoryOperationCompleted(ByVal arg As Object)
            ' If nothing has subscribed to SalesByCategoryCompleted, the finished call's result
            ' and error are discarded.
            If (Not (Me.SalesByCategoryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SalesByCategoryCompleted(Me, New SalesByCategoryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Dates are nullable, so Nothing is sent as a nil element. The accompanying Specified
        ''' booleans go into the same argument array, in order, after each date.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sqlhost.example/SqlXml30/NwindWS/EmployeeSalesByCountry", RequestNamespace:="http://sqlhost.example/SqlXml30/NwindWS", ResponseNamespace:="http://sqlhost.example/SqlXml30/NwindWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         SnoopAttribute()>  _
        Public Function EmployeeSalesByCountry(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Beginning_Date As System.Nullable(Of Date), <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true),  _
                    System.Xml.Serialization.XmlIgnoreAttribute()> ByVal Beginning_DateSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Ending_Date As System.Nullable(Of Date), <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true),  _
                    System.Xml.Serialization.XmlIgnoreAttribute()> ByVal Ending_DateSpecified As Boolean) As <System.Xml.Serialization.XmlArrayItemAttribute("SqlXml", GetType(System.Xml.XmlNode), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false),  _
            System.Xml.Serialization.XmlArrayItemAttribute("SqlRowSet", GetType(DataSet), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false),  _
            System.Xml.Serialization.XmlArrayItemAttribute(GetType(SqlMessage), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false),  _
            System.Xml.Serialization.XmlArrayItemAttribute("SqlResultCode", GetType(Integer), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false)> Object()
            ' The argument array order must match the parameter order declared above, or the
            ' values land in the wrong request elements.
            Return CType(Me.Invoke("EmployeeSalesByCountry", New Object() {Beginning_Date, Beginning_DateSpecified, Ending_Date, Ending_DateSpecified})(0),Object())
        End Function
        
        Public Overloads Sub EmployeeSalesByCountryAsync(ByVal Beginning_Date As System.Nullable(Of Date), ByVal Beginning_DateSpecified As Boolean, ByVal Ending_Date As System.Nullable(Of Date), ByVal Ending_DateSpecified As Boolean)
            Me.EmployeeSalesByCountryAsync(Beginning_Date, Beginning_DateSpecified, Ending_Date, Ending_DateSpecified, Nothing)
        End Sub
        
        Public Overloads Sub EmployeeSalesByCountryAsync(ByVal Beginning_Date As System.Nullable(Of Date), ByVal Beginning_DateSpecified As Boolean, ByVal Ending_Date As System.Nullable(Of Date), ByVal Ending_DateSpecified As Boolean, ByVal userState As Object)
            If (Me.EmployeeSalesByCountryOperationCompleted Is Nothing) Then
                Me.EmployeeSalesByCountryOperationCompleted = AddressOf Me.OnEmployeeSalesByCountryOperationCompleted
            End If
            ' The async form sends the same four-value argument array as the synchronous call.
            Me.InvokeAsync("EmployeeSalesByCountry", New Object() {Beginning_Date, Beginning_DateSpecified, Ending_Date, Ending_DateSpecified}, Me.EmployeeSalesByCountryOperationCompleted, userState)
        End Sub
        
        Private Sub OnEmployeeSalesByCountryOperationCompleted(ByVal arg As Object)
            ' This handler is skipped when there are no subscribers, so the outcome of a
            ' fire-and-forget call is never seen.
            If (Not (Me.EmployeeSalesByCountryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EmployeeSalesByCountryCompleted(Me, New EmployeeSalesByCountryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sqlhost.example/SqlXml30/NwindWS/TenMostExpensiveProducts", RequestNamespace:="http://sqlhost.example/SqlXml30/NwindWS", ResponseNamespace:="http://sqlhost.example/SqlXml30/NwindWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         SnoopAttribute()>  _
        Public Function TenMostExpensiveProducts() As <System.Xml.Serialization.XmlArrayItemAttribute("SqlResultCode", GetType(Integer), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false),  _
            System.Xml.Serialization.XmlArrayItemAttribute(GetType(SqlMessage), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false),  _
            System.Xml.Serialization.XmlArrayItemAttribute("SqlRowSet", GetType(DataSet), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false),  _
            System.Xml.Serialization.XmlArrayItemAttribute("SqlXml", GetType(System.Xml.XmlNode), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false)> Object()
            ' New Object(-1) {} creates a zero-length array, because the upper bound is -1. The
            ' operation takes no parameters, but the reply still arrives in element 0.
            Return CType(Me.Invoke("TenMostExpensiveProducts", New Object(-1) {})(0),Object())
        End Function
        
        Public Overloads Sub TenMostExpensiveProductsAsync()
            Me.TenMostExpensiveProductsAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' The callback field is shared by all calls of this operation, so concurrent calls are
        ''' told apart only by their userState.
        ''' </summary>
        Public Overloads Sub TenMostExpensiveProductsAsync(ByVal userState As Object)
            If (Me.TenMostExpensiveProductsOperationCompleted Is Nothing) Then
                Me.TenMostExpensiveProductsOperationCompleted = AddressOf Me.OnTenMostExpensiveProductsOperationCompleted
            End If
            Me.InvokeAsync("TenMostExpensiveProducts", New Object(-1) {}, Me.TenMostExpensiveProductsOperationCompleted, userState)
        End Sub
        
        Private Sub OnTenMostExpensiveProductsOperationCompleted(ByVal arg As Object)
            ' An unhandled completion is ignored, just as for the other three operations.
            If (Not (Me.TenMostExpensiveProductsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent TenMostExpensiveProductsCompleted(Me, New TenMostExpensiveProductsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base cancel. Only pending async calls started with the same userState
        ''' object are cancelled, and their Completed events report Cancelled rather than a result.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                ' A missing URL is treated as not local, so the constructor leaves credentials
                ' unchanged when the setting is empty.
                Return false
            End If
            ' A relative or malformed address makes the Uri constructor throw here, so both the
            ' constructor and the Url setter can fail on a bad setting.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (wsUri.Port <= 5000)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", True) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Holds one server message from the result stream. It is deserialized from the SqlMessage
    ''' namespace when a reply array contains a message item.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlMessage")>  _
    Public Class SqlMessage
        
        Private classField As Integer
        
        Private lineNumberField As Integer
        
        Private messageField As String
        
        Private numberField As Integer
        
        Private procedureField As String
        
        Private serverField As String
        
        Private sourceField As String
        
        Private stateField As Integer
        
        Private isNestedField As Boolean
        
        Private isNestedFieldSpecified As Boolean
        
        ''' <summary>
        ''' Bracketed because Class is a Visual Basic keyword. The XML element name is still Class.
        ''' </summary>
        Public Property [Class]() As Integer
            Get
                Return Me.classField
            End Get
            Set
                Me.classField = value
            End Set
        End Property
        
        Public Property LineNumber() As Integer
            Get
                Return Me.lineNumberField
            End Get
            Set
                Me.lineNumberField = value
            End Set
        End Property
        
        Public Property Message() As String
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
            End Set
        End Property
        
        Public Property Number() As Integer
            Get
                Return Me.numberField
            End Get
            Set
                Me.numberField = value
            End Set
        End Property
        
        Public Property Procedure() As String
            Get
                Return Me.procedureField
            End Get
            Set
                Me.procedureField = value
            End Set
        End Property
        
        Public Property Server() As String
            Get
                Return Me.serverField
            End Get
            Set
                Me.serverField = value
            End Set
        End Property
        
        Public Property Source() As String
            Get
                Return Me.sourceField
            End Get
            Set
                Me.sourceField = value
            End Set
        End Property
        
        Public Property State() As Integer
            Get
                Return Me.stateField
            End Get
            Set
                Me.stateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Serialized as a namespace-qualified attribute in the shared types namespace rather than
        ''' as a child element like the other fields.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types")>  _
        Public Property IsNested() As Boolean
            Get
                Return Me.isNestedField
            End Get
            Set
                Me.isNestedField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Follows the XmlSerializer Specified convention: IsNested is written only when this is
        ''' true, and reading sets it when the attribute is present. A false IsNested is therefore
        ''' indistinguishable from an absent one unless this flag is checked.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property IsNestedSpecified() As Boolean
            Get
                Return Me.isNestedFieldSpecified
            End Get
            Set
                Me.isNestedFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Handler signature for CustomerOrderHistoryCompleted. The sender is the NwindWS instance that
    ''' made the call.
    ''' </summary>
    Public Delegate Sub CustomerOrderHistoryCompletedEventHandler(ByVal sender As Object, ByVal e As CustomerOrderHistoryCompletedEventArgs)
    
    ''' <summary>
    ''' Carries the outcome of one async CustomerOrderHistory call. Error, Cancelled and UserState
    ''' come from the base class.
    ''' </summary>
    Public Class CustomerOrderHistoryCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly, such as the proxy's completion handler, creates
        ''' these.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Object()
            Get
                ' RaiseExceptionIfNecessary throws when the call failed or was cancelled, so
                ' Result never returns a partial value. Callers should check Error or Cancelled
                ' first.
                Me.RaiseExceptionIfNecessary
                ' Element 0 of the protocol's results is the operation's return value, the same
                ' value the synchronous method returns.
                Return CType(Me.results(0),Object())
            End Get
        End Property
    End Class
    
    Public Delegate Sub SalesByCategoryCompletedEventHandler(ByVal sender As Object, ByVal e As SalesByCategoryCompletedEventArgs)
    
    ''' <summary>
    ''' Outcome of one async SalesByCategory call, built by the proxy's completion handler.
    ''' </summary>
    Public Class SalesByCategoryCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Object()
            Get
                ' Reading Result after a failed or cancelled call throws instead of returning
                ' data.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Object())
            End Get
        End Property
    End Class
    
    Public Delegate Sub EmployeeSalesByCountryCompletedEventHandler(ByVal sender As Object, ByVal e As EmployeeSalesByCountryCompletedEventArgs)
    
    ''' <summary>
    ''' Outcome of one async EmployeeSalesByCountry call, built the same way as the other completion
    ''' args.
    ''' </summary>
    Public Class EmployeeSalesByCountryCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Object()
            Get
                Me.RaiseExceptionIfNecessary
                ' Casts the first result to the mixed-item array of row sets, XML nodes, messages
                ' and result codes.
                Return CType(Me.results(0),Object())
            End Get
        End Property
    End Class
    
    Public Delegate Sub TenMostExpensiveProductsCompletedEventHandler(ByVal sender As Object, ByVal e As TenMostExpensiveProductsCompletedEventArgs)
    
    ''' <summary>
    ''' Outcome of one async TenMostExpensiveProducts call.
    ''' </summary>
    Public Class TenMostExpensiveProductsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Object()
            Get
                ' Throws for a failed or cancelled call. Otherwise the first result is returned as
                ' the item array.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Object())
            End Get
        End Property
    End Class
End Namespace
