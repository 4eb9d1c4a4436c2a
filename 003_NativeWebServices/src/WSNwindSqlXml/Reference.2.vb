Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSNwindSqlXml
    
    ''' <summary>
    ''' Each report has its own handler type. Its event arguments type fixes which result a handler
    ''' receives, so one handler cannot serve two reports.
    ''' </summary>
    Public Delegate Sub TenMostExpensiveProductsCompletedEventHandler(ByVal sender As Object, ByVal e As TenMostExpensiveProductsCompletedEventArgs)
    
    Public Delegate Sub CustomerOrderHistoryCompletedEventHandler(ByVal sender As Object, ByVal e As CustomerOrderHistoryCompletedEventArgs)
    
    Public Delegate Sub SalesByCategoryCompletedEventHandler(ByVal sender As Object, ByVal e As SalesByCategoryCompletedEventArgs)
    
    Public Delegate Sub EmployeeSalesByCountryCompletedEventHandler(ByVal sender As Object, ByVal e As EmployeeSalesByCountryCompletedEventArgs)
End Namespace
