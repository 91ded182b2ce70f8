' Defines the WCF contract a client uses to call a remote mail service through two independent
' request-reply operations.
Namespace srSendEmail
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="srSendEmail.SendEmailIService")>  _
    Public Interface SendEmailIService
        
        ''' <summary>
        ''' The SOAP Action and ReplyAction strings must match the service's own, or the server
        ''' cannot dispatch the message.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/SendEmailIService/SendMessage", ReplyAction:="http://tempuri.org/SendEmailIService/SendMessageResponse")>  _
        Function SendMessage(ByVal clsSendEmail As SendEmail) As Boolean
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/SendEmailIService/GetIP", ReplyAction:="http://tempuri.org/SendEmailIService/GetIPResponse")>  _
        Function GetIP() As String
        
    End Interface
    
End Namespace
