' Declares the WCF contract for a remote service that exchanges Record201705 objects. One read
' returns a whole DataSet, another sends one record and gets one back, and three writes report a
' Boolean. Each call is an independent request-reply exchange with no shared client state.
Namespace srt201705
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="srt201705.It201705Service")>  _
    Public Interface It201705Service
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/It201705Service/SelectAll", ReplyAction:="http://tempuri.org/It201705Service/SelectAllResponse")>  _
        Function SelectAll() As System.Data.DataSet
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/It201705Service/Select_Record", ReplyAction:="http://tempuri.org/It201705Service/Select_RecordResponse")>  _
        Function Select_Record(ByVal clst201705Para As Record201705) As Record201705
        
        ''' <summary>
        ''' Record201705 must be serializable by WCF, because Add, Update and Delete all send it
        ''' across the wire.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/It201705Service/Add", ReplyAction:="http://tempuri.org/It201705Service/AddResponse")>  _
        Function Add(ByVal clst201705 As Record201705) As Boolean
        
        ''' <summary>
        ''' Update takes both the old record and the new one, so the service receives the prior
        ''' values along with the replacement, and callers must supply both.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/It201705Service/Update", ReplyAction:="http://tempuri.org/It201705Service/UpdateResponse")>  _
        Function Update(ByVal clst201705Old As Record201705, ByVal clst201705New As Record201705) As Boolean
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/It201705Service/Delete", ReplyAction:="http://tempuri.org/It201705Service/DeleteResponse")>  _
        Function Delete(ByVal clst201705 As Record201705) As Boolean
        
    End Interface
    
End Namespace
