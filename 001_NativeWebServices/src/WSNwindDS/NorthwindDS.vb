Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSNwindDS
    
    ''' <summary>
    ''' Client for the sales-database SOAP service. Each operation has a blocking call and an Async
    ''' pair whose result arrives through a matching Completed event. The XmlInclude entries let the
    ''' serializer handle the SqlParameter array and xml types used by sqlbatch.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="NorthwindDSSoap", [Namespace]:="http://miralix.ws/webservices/northwindds"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SqlParameter())),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(xml))>  _
    Public Class NorthwindDS
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion delegates are created on the first Async call of each operation and then
        ''' reused by this instance.
        ''' </summary>
        Private sqlbatchOperationCompleted As System.Threading.SendOrPostCallback
        
        Private s1MsgCustomerOrderHistorySoapInOperationCompleted As System.Threading.SendOrPostCallback
        
        Private s1MsgEmployeeSalesByCountrySoapInOperationCompleted As System.Threading.SendOrPostCallback
        
        Private s1MsgSalesByCategorySoapInOperationCompleted As System.Threading.SendOrPostCallback
        
        Private s1MsgTenMostExpensiveProductsSoapInOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the caller has chosen UseDefaultCredentials. While False, the credentials were
        ''' switched on only because the URL was local, and the Url setter may switch them off
        ''' again.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' This assignment goes through the shadowed Url setter below, while
            ' useDefaultCredentialsSetExplicitly still holds its default False.
            Me.Url = Global.NativeWebServices.Settings.Default.NativeWebServices_WSNwindDS_NorthwindDS
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' This must follow the line above, because the shadowed UseDefaultCredentials
                ' setter sets the flag to True. Resetting it marks the credentials as automatic
                ' rather than the caller's choice.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local URL, later Url changes never clear credentials the caller sets.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' The old address is tested before MyBase.Url is replaced, so the order of these
                ' steps matters. Credentials are cleared only when moving from a local to a
                ' non-local address and the caller never set them, so automatic default
                ' credentials are not carried to a remote host.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows only applies through a NorthwindDS-typed reference. Setting
        ''' UseDefaultCredentials through a SoapHttpClientProtocol reference skips the flag.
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
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sqlserver/2004/SOAPsqlbatch", RequestNamespace:="http://schemas.microsoft.com/sqlserver/2004/SOAP", ResponseNamespace:="http://schemas.microsoft.com/sqlserver/2004/SOAP", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function sqlbatch(ByVal BatchCommands As String, <System.Xml.Serialization.XmlArrayAttribute(IsNullable:=true),  _
            System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://schemas.microsoft.com/sqlserver/2004/SOAP/types/SqlParameter", IsNullable:=false)> ByRef Parameters() As SqlParameter) As <System.Xml.Serialization.XmlArrayItemAttribute(GetType(SqlRowCount), [Namespace]:="http://schemas.microsoft.com/sqlserver/2004/SOAP/types/SqlResultStream", IsNullable:=false),  _
                System.Xml.Serialization.XmlArrayItemAttribute(GetType(SqlTransaction), [Namespace]:="http://schemas.microsoft.com/sqlserver/2004/SOAP/types/SqlResultStream", IsNullable:=false),  _
                System.Xml.Serialization.XmlArrayItemAttribute(GetType(SqlMessage), [Namespace]:="http://schemas.microsoft.com/sqlserver/2004/SOAP/types/SqlResultStream", IsNullable:=false),  _
                System.Xml.Serialization.XmlArrayItemAttribute("SqlXml", GetType(System.Xml.XmlNode), [Namespace]:="http://schemas.microsoft.com/sqlserver/2004/SOAP/types/SqlResultStream", IsNullable:=false),  _
                System.Xml.Serialization.XmlArrayItemAttribute("SqlResultCode", GetType(Integer), [Namespace]:="http://schemas.microsoft.com/sqlserver/2004/SOAP/types/SqlResultStream", IsNullable:=false),  _
                System.Xml.Serialization.XmlArrayItemAttribute("SqlRowSet", GetType(System.Data.DataSet), [Namespace]:="http://schemas.microsoft.com/sqlserver/2004/SOAP/types/SqlResultStream", IsNullable:=false)> Object()
            ' The name passed to Invoke must match the method name here. results(0) holds the
            ' return value and results(1) holds the ByRef Parameters value read from the response.
            Dim results() As Object = Me.Invoke("sqlbatch", New Object() {BatchCommands, Parameters})
            ' The caller's array reference is replaced with the array deserialized from the
            ' response, not updated in place.
            Parameters = CType(results(1),SqlParameter())
            ' Elements can be SqlRowCount, SqlTransaction, SqlMessage, XmlNode, Integer or
            ' DataSet, so callers must test each element's type.
            Return CType(results(0),Object())
        End Function
        
        '''<remarks/>
        Public Overloads Sub sqlbatchAsync(ByVal BatchCommands As String, ByVal Parameters() As SqlParameter)
            Me.sqlbatchAsync(BatchCommands, Parameters, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub sqlbatchAsync(ByVal BatchCommands As String, ByVal Parameters() As SqlParameter, ByVal userState As Object)
            If (Me.sqlbatchOperationCompleted Is Nothing) Then
                Me.sqlbatchOperationCompleted = AddressOf Me.OnsqlbatchOperationCompleted
            End If
            ' Parameters is passed ByVal here, so any values the server sends back reach the
            ' caller only through the event's results, never through the caller's array.
            Me.InvokeAsync("sqlbatch", New Object() {BatchCommands, Parameters}, Me.sqlbatchOperationCompleted, userState)
        End Sub
        
        Private Sub OnsqlbatchOperationCompleted(ByVal arg As Object)
            ' sqlbatchCompletedEvent is the backing field VB declares for the event and is Nothing
            ' while no handler is attached. In that case the outcome of the call, including any
            ' error, is dropped.
            If (Not (Me.sqlbatchCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent sqlbatchCompleted(Me, New sqlbatchCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miralix.ws/webservices/northwinddsCustomerOrderHistory", RequestElementName:="CustomerOrderHistory", RequestNamespace:="http://miralix.ws/webservices/northwindds", ResponseElementName:="CustomerOrderHistoryResponse", ResponseNamespace:="http://miralix.ws/webservices/northwindds", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.WebMethodAttribute(MessageName:="s1MsgCustomerOrderHistorySoapIn")>  _
        Public Overloads Function CustomerOrderHistory(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal CustomerID As System.Data.SqlTypes.SqlString) As <System.Xml.Serialization.XmlElementAttribute("CustomerOrderHistoryResult")> System.Data.DataSet
            ' "s1MsgCustomerOrderHistorySoapIn" must equal the MessageName in the WebMethod
            ' attribute above. If one is renamed without the other, the call cannot find its
            ' method.
            Dim results() As Object = Me.Invoke("s1MsgCustomerOrderHistorySoapIn", New Object() {CustomerID})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub s1MsgCustomerOrderHistorySoapInAsync(ByVal CustomerID As System.Data.SqlTypes.SqlString)
            Me.s1MsgCustomerOrderHistorySoapInAsync(CustomerID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub s1MsgCustomerOrderHistorySoapInAsync(ByVal CustomerID As System.Data.SqlTypes.SqlString, ByVal userState As Object)
            If (Me.s1MsgCustomerOrderHistorySoapInOperationCompleted Is Nothing) Then
                Me.s1MsgCustomerOrderHistorySoapInOperationCompleted = AddressOf Me.Ons1MsgCustomerOrderHistorySoapInOperationCompleted
            End If
            Me.InvokeAsync("s1MsgCustomerOrderHistorySoapIn", New Object() {CustomerID}, Me.s1MsgCustomerOrderHistorySoapInOperationCompleted, userState)
        End Sub
        
        Private Sub Ons1MsgCustomerOrderHistorySoapInOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the result and any error are discarded.
            If (Not (Me.s1MsgCustomerOrderHistorySoapInCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent s1MsgCustomerOrderHistorySoapInCompleted(Me, New s1MsgCustomerOrderHistorySoapInCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miralix.ws/webservices/northwinddsEmployeeSalesByCountry", RequestElementName:="EmployeeSalesByCountry", RequestNamespace:="http://miralix.ws/webservices/northwindds", ResponseElementName:="EmployeeSalesByCountryResponse", ResponseNamespace:="http://miralix.ws/webservices/northwindds", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.WebMethodAttribute(MessageName:="s1MsgEmployeeSalesByCountrySoapIn")>  _
        Public Overloads Function EmployeeSalesByCountry(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Beginning_Date As System.Data.SqlTypes.SqlDateTime, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Ending_Date As System.Data.SqlTypes.SqlDateTime) As <System.Xml.Serialization.XmlElementAttribute("EmployeeSalesByCountryResult")> System.Data.DataSet
            ' The two dates are sent in this order, and either may be SqlDateTime.Null because the
            ' elements allow nil.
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
            Me.InvokeAsync("s1MsgEmployeeSalesByCountrySoapIn", New Object() {Beginning_Date, Ending_Date}, Me.s1MsgEmployeeSalesByCountrySoapInOperationCompleted, userState)
        End Sub
        
        Private Sub Ons1MsgEmployeeSalesByCountrySoapInOperationCompleted(ByVal arg As Object)
            If (Not (Me.s1MsgEmployeeSalesByCountrySoapInCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent s1MsgEmployeeSalesByCountrySoapInCompleted(Me, New s1MsgEmployeeSalesByCountrySoapInCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miralix.ws/webservices/northwinddsSalesByCategory", RequestElementName:="SalesByCategory", RequestNamespace:="http://miralix.ws/webservices/northwindds", ResponseElementName:="SalesByCategoryResponse", ResponseNamespace:="http://miralix.ws/webservices/northwindds", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.WebMethodAttribute(MessageName:="s1MsgSalesByCategorySoapIn")>  _
        Public Overloads Function SalesByCategory(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal CategoryName As System.Data.SqlTypes.SqlString, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal OrdYear As System.Data.SqlTypes.SqlString) As <System.Xml.Serialization.XmlElementAttribute("SalesByCategoryResult")> System.Data.DataSet
            ' OrdYear is sent as a string, not a number, and both values may be null because the
            ' elements allow nil.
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
            Me.InvokeAsync("s1MsgSalesByCategorySoapIn", New Object() {CategoryName, OrdYear}, Me.s1MsgSalesByCategorySoapInOperationCompleted, userState)
        End Sub
        
        Private Sub Ons1MsgSalesByCategorySoapInOperationCompleted(ByVal arg As Object)
            If (Not (Me.s1MsgSalesByCategorySoapInCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent s1MsgSalesByCategorySoapInCompleted(Me, New s1MsgSalesByCategorySoapInCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miralix.ws/webservices/northwinddsTenMostExpensiveProducts", RequestElementName:="TenMostExpensiveProducts", RequestNamespace:="http://miralix.ws/webservices/northwindds", ResponseElementName:="TenMostExpensiveProductsResponse", ResponseNamespace:="http://miralix.ws/webservices/northwindds", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.WebMethodAttribute(MessageName:="s1MsgTenMostExpensiveProductsSoapIn")>  _
        Public Overloads Function TenMostExpensiveProducts() As <System.Xml.Serialization.XmlElementAttribute("TenMostExpensiveProductsResult")> System.Data.DataSet
            ' An upper bound of -1 makes an empty array, because this operation takes no
            ' arguments.
            Dim results() As Object = Me.Invoke("s1MsgTenMostExpensiveProductsSoapIn", New Object(-1) {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub s1MsgTenMostExpensiveProductsSoapInAsync()
            Me.s1MsgTenMostExpensiveProductsSoapInAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub s1MsgTenMostExpensiveProductsSoapInAsync(ByVal userState As Object)
            If (Me.s1MsgTenMostExpensiveProductsSoapInOperationCompleted Is Nothing) Then
                Me.s1MsgTenMostExpensiveProductsSoapInOperationCompleted = AddressOf Me.Ons1MsgTenMostExpensiveProductsSoapInOperationCompleted
            End If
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
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                ' A missing URL is treated as not local, so the constructor leaves the flag set
                ' and credentials are never cleared automatically.
                Return false
            End If
            ' A relative or malformed URL makes the Uri constructor throw UriFormatException, and
            ' this applies in the Url setter and the constructor too.
            Dim wsUri As System.Uri = New System.Uri(url)
            If (((wsUri.Port >= 1024)  _
                        AndAlso (wsUri.Port <= 5000))  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", true) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
