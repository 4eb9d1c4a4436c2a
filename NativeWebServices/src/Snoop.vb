''' <summary>
''' Put on a web method of a proxy, this runs the Snoop extension for every call of that method.
''' </summary>
Public Class SnoopAttribute
    Inherits System.Web.Services.Protocols.SoapExtensionAttribute
    
    Private priorityField As Integer
    
    Public Overrides ReadOnly Property ExtensionType() As System.Type
        Get
            Return GetType(Snoop)
        End Get
    End Property
    
    Public Overrides Property Priority() As Integer
        Get
            Return Me.priorityField
        End Get
        Set
            Me.priorityField = value
        End Set
    End Property
End Class

''' <summary>
''' Writes the request envelope of each call, once serialized, and the response envelope, before
''' it is deserialized, to System.Diagnostics.Trace under the category "Snoop". Both messages are
''' passed on unchanged.
''' </summary>
Public Class Snoop
    Inherits System.Web.Services.Protocols.SoapExtension
    
    ''' <summary>
    ''' The stream of the stage before this extension: the request goes out to it, the response
    ''' comes in from it.
    ''' </summary>
    Private wireStream As System.IO.Stream
    
    ''' <summary>
    ''' The stream handed to the serializer, which writes the request to it and reads the response
    ''' from it.
    ''' </summary>
    Private bufferStream As System.IO.MemoryStream
    
    Public Overrides Function ChainStream(ByVal stream As System.IO.Stream) As System.IO.Stream
        Me.wireStream = stream
        Me.bufferStream = New System.IO.MemoryStream()
        Return Me.bufferStream
    End Function
    
    Public Overloads Overrides Function GetInitializer(ByVal methodInfo As System.Web.Services.Protocols.LogicalMethodInfo, ByVal attribute As System.Web.Services.Protocols.SoapExtensionAttribute) As Object
        Return Nothing
    End Function
    
    Public Overloads Overrides Function GetInitializer(ByVal serviceType As System.Type) As Object
        Return Nothing
    End Function
    
    Public Overrides Sub Initialize(ByVal initializer As Object)
    End Sub
    
    Public Overrides Sub ProcessMessage(ByVal message As System.Web.Services.Protocols.SoapMessage)
        Select Case message.Stage
            Case System.Web.Services.Protocols.SoapMessageStage.AfterSerialize
                Me.WriteTrace()
                Me.bufferStream.WriteTo(Me.wireStream)
            Case System.Web.Services.Protocols.SoapMessageStage.BeforeDeserialize
                Me.wireStream.CopyTo(Me.bufferStream)
                Me.WriteTrace()
                Me.bufferStream.Position = 0
        End Select
    End Sub
    
    Private Sub WriteTrace()
        System.Diagnostics.Trace.WriteLine(System.Text.Encoding.UTF8.GetString(Me.bufferStream.ToArray()), "Snoop")
    End Sub
End Class
