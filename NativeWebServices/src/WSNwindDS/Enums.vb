' Declares enumerations used as SOAP-serializable values; the XML serializer writes each member's
' name as its text, under the namespace set by the type's XmlType attribute.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSNwindDS
    
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.microsoft.com/sqlserver/2004/sqltypes")>  _
    Public Enum sqlCompareOptionsEnum
        
        ''' <summary>
        ''' Brackets let the keyword Default be a member name; it still serializes as Default.
        ''' </summary>
        [Default]
        
        None
        
        IgnoreCase
        
        IgnoreNonSpace
        
        IgnoreKanaType
        
        IgnoreWidth
        
        BinarySort
        
        BinarySort2
    End Enum
    
    ''' <summary>
    ''' Inside this namespace this type hides the imported System.Data.ParameterDirection and offers
    ''' only Input and InputOutput.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.microsoft.com/sqlserver/2004/SOAP/types/SqlParameter")>  _
    Public Enum ParameterDirection
        
        Input
        
        InputOutput
    End Enum
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.microsoft.com/sqlserver/2004/sqltypes")>  _
    Public Enum sqlDbTypeEnum
        
        ''' <summary>
        ''' As the sole member, NVarChar is also the zero value held by any unset field of this
        ''' type.
        ''' </summary>
        NVarChar
    End Enum
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.microsoft.com/sqlserver/2004/SOAP/types/SqlTransaction")>  _
    Public Enum SqlTransactionType
        
        Begin
        
        Commit
        
        Rollback
    End Enum
End Namespace
