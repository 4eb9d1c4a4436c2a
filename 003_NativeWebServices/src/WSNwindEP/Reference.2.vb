Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSNwindEP
    
    ''' <summary>
    ''' These delegates share names with those in WSNwindDS, but the types are distinct, so a
    ''' handler written for one namespace cannot be attached to the other's events.
    ''' </summary>
    Public Delegate Sub sqlbatchCompletedEventHandler(ByVal sender As Object, ByVal e As sqlbatchCompletedEventArgs)
    
    Public Delegate Sub s1MsgTenMostExpensiveProductsSoapInCompletedEventHandler(ByVal sender As Object, ByVal e As s1MsgTenMostExpensiveProductsSoapInCompletedEventArgs)
    
    Public Delegate Sub s1MsgCustomerOrderHistorySoapInCompletedEventHandler(ByVal sender As Object, ByVal e As s1MsgCustomerOrderHistorySoapInCompletedEventArgs)
    
    Public Delegate Sub s1MsgSalesByCategorySoapInCompletedEventHandler(ByVal sender As Object, ByVal e As s1MsgSalesByCategorySoapInCompletedEventArgs)
    
    Public Delegate Sub s1MsgEmployeeSalesByCountrySoapInCompletedEventHandler(ByVal sender As Object, ByVal e As s1MsgEmployeeSalesByCountrySoapInCompletedEventArgs)
End Namespace
