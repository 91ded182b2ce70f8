' Declares the WCF contract for a remote service with three operations that each take a table name
' string (one also takes a mode string) and return an Integer. Each is a separate request-reply
' call, and the client keeps no state between calls.
Namespace srecData
    
    ''' <summary>
    ''' ConfigurationName is the contract name that client endpoint configuration must use to bind
    ''' to this interface.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="srecData.IecData201705Service")>  _
    Public Interface IecData201705Service
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IecData201705Service/getIdent_Current", ReplyAction:="http://tempuri.org/IecData201705Service/getIdent_CurrentResponse")>  _
        Function getIdent_Current(ByVal Table As String) As Integer
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IecData201705Service/getIdent_Incr", ReplyAction:="http://tempuri.org/IecData201705Service/getIdent_IncrResponse")>  _
        Function getIdent_Incr(ByVal Table As String) As Integer
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IecData201705Service/getAutoID", ReplyAction:="http://tempuri.org/IecData201705Service/getAutoIDResponse")>  _
        Function getAutoID(ByVal Mode As String, ByVal Table As String) As Integer
        
    End Interface
    
End Namespace
