' Declares the IecDataService contract and a client that sends each call to the remote service
' over a WCF channel. Each of its three operations takes a table name (getAutoID also takes a mode
' string) and returns an Integer. A caller picks an endpoint through one of the
' IecDataServiceClient constructors and then calls an operation. ClientBase supplies the channel,
' and any fault or communication failure comes back as an exception from the call.
Namespace srecData
    
    ''' <summary>
    ''' Client endpoint entries in the application configuration must name this ConfigurationName as
    ''' their contract, or the client cannot find them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="srecData.IecDataService")>  _
    Public Interface IecDataService
        
        ''' <summary>
        ''' Action and ReplyAction must match the service's strings exactly, or the service cannot
        ''' dispatch the message to this operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IecDataService/getIdent_Current", ReplyAction:="http://tempuri.org/IecDataService/getIdent_CurrentResponse")>  _
        Function getIdent_Current(ByVal Table As String) As Integer
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IecDataService/getIdent_Incr", ReplyAction:="http://tempuri.org/IecDataService/getIdent_IncrResponse")>  _
        Function getIdent_Incr(ByVal Table As String) As Integer
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IecDataService/getAutoID", ReplyAction:="http://tempuri.org/IecDataService/getAutoIDResponse")>  _
        Function getAutoID(ByVal Mode As String, ByVal Table As String) As Integer
    End Interface
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class IecDataServiceClient
        Inherits System.ServiceModel.ClientBase(Of lorbetor.srecData.IecDataService)
        Implements lorbetor.srecData.IecDataService
        
        ''' <summary>
        ''' Uses the one configured endpoint whose contract matches; construction fails when there
        ''' is none, or more than one.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Needs no configuration file, because the caller supplies both the binding and the
        ''' address.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Each operation passes its arguments straight to the channel and returns the service's
        ''' answer without checking anything itself.
        ''' </summary>
        Public Function getIdent_Current(ByVal Table As String) As Integer Implements lorbetor.srecData.IecDataService.getIdent_Current
            Return MyBase.Channel.getIdent_Current(Table)
        End Function
        
        Public Function getIdent_Incr(ByVal Table As String) As Integer Implements lorbetor.srecData.IecDataService.getIdent_Incr
            Return MyBase.Channel.getIdent_Incr(Table)
        End Function
        
        Public Function getAutoID(ByVal Mode As String, ByVal Table As String) As Integer Implements lorbetor.srecData.IecDataService.getAutoID
            Return MyBase.Channel.getAutoID(Mode, Table)
        End Function
    End Class
End Namespace
