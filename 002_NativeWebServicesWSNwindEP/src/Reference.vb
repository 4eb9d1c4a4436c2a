Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


''' <summary>
''' Handlers get these arguments when the call finishes. Checking Error or Cancelled first
''' avoids the exception that reading Result would raise.
''' </summary>
Public Delegate Sub sqlbatchCompletedEventHandler(ByVal sender As Object, ByVal e As sqlbatchCompletedEventArgs)

'''<remarks/>
Public Partial Class sqlbatchCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Only this assembly can build these arguments. The exception, cancellation flag and user
    ''' state go to the base class, which Result relies on.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As sqlbatchResponseSqlbatchResult
        Get
            ' RaiseExceptionIfNecessary must come before the results array is read. A failed
            ' call throws a TargetInvocationException wrapping Error, and a cancelled one
            ' throws an InvalidOperationException, so Result never hands back a missing reply.
            Me.RaiseExceptionIfNecessary
            ' The reply is the first element of the results array. The cast fails at run time
            ' if that element holds another type.
            Return CType(Me.results(0),sqlbatchResponseSqlbatchResult)
        End Get
    End Property
End Class

Public Delegate Sub s1MsgCustomerOrderHistorySoapInCompletedEventHandler(ByVal sender As Object, ByVal e As s1MsgCustomerOrderHistorySoapInCompletedEventArgs)

'''<remarks/>
Public Partial Class s1MsgCustomerOrderHistorySoapInCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As CustomerOrderHistoryResponseCustomerOrderHistoryResult
        Get
            ' As with the SQL batch, an error or cancellation is raised before results(0) is
            ' read.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),CustomerOrderHistoryResponseCustomerOrderHistoryResult)
        End Get
    End Property
End Class

Public Delegate Sub s1MsgEmployeeSalesByCountrySoapInCompletedEventHandler(ByVal sender As Object, ByVal e As s1MsgEmployeeSalesByCountrySoapInCompletedEventArgs)

'''<remarks/>
Public Partial Class s1MsgEmployeeSalesByCountrySoapInCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As EmployeeSalesByCountryResponseEmployeeSalesByCountryResult
        Get
            ' Raises the call's error or cancellation before the reply is read.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),EmployeeSalesByCountryResponseEmployeeSalesByCountryResult)
        End Get
    End Property
End Class

Public Delegate Sub s1MsgTenMostExpensiveProductsSoapInCompletedEventHandler(ByVal sender As Object, ByVal e As s1MsgTenMostExpensiveProductsSoapInCompletedEventArgs)

'''<remarks/>
Public Partial Class s1MsgTenMostExpensiveProductsSoapInCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As TenMostExpensiveProductsResponseTenMostExpensiveProductsResult
        Get
            ' Raises the call's error or cancellation before the reply is read.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),TenMostExpensiveProductsResponseTenMostExpensiveProductsResult)
        End Get
    End Property
End Class

Public Delegate Sub s1MsgSalesByCategorySoapInCompletedEventHandler(ByVal sender As Object, ByVal e As s1MsgSalesByCategorySoapInCompletedEventArgs)

'''<remarks/>
Public Partial Class s1MsgSalesByCategorySoapInCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As SalesByCategoryResponseSalesByCategoryResult
        Get
            ' Raises the call's error or cancellation before the reply is read.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),SalesByCategoryResponseSalesByCategoryResult)
        End Get
    End Property
End Class
