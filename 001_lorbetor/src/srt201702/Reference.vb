' Defines the contract for a remote service that lists, fetches, adds, updates and deletes t201702
' records. It also holds the client that forwards those calls and the t201702 data contract that
' carries one record across the wire. Callers construct It201702ServiceClient to choose an
' endpoint, pass t201702 instances in, and get back Booleans, a t201702 or a DataSet. t201702 maps
' each property to a short wire name and raises PropertyChanged only when a setter actually
' changes the stored value, so listeners see each edit once.
Namespace srt201702
    
    ''' <summary>
    ''' Configured client endpoints must name this ConfigurationName as their contract.
    ''' </summary>
    <System.ServiceModel.ServiceContractAttribute(ConfigurationName:="srt201702.It201702Service"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Interface It201702Service
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/It201702Service/SelectAll", ReplyAction:="http://tempuri.org/It201702Service/SelectAllResponse")>  _
        Function SelectAll() As System.Data.DataSet
        
        ''' <summary>
        ''' Sends a whole t201702 as the argument and receives a whole t201702 back; this contract
        ''' does not say which fields the service reads.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/It201702Service/Select_Record", ReplyAction:="http://tempuri.org/It201702Service/Select_RecordResponse")>  _
        Function Select_Record(ByVal clst201702Para As lorbetor.srt201702.t201702) As lorbetor.srt201702.t201702
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/It201702Service/Add", ReplyAction:="http://tempuri.org/It201702Service/AddResponse")>  _
        Function Add(ByVal clst201702 As lorbetor.srt201702.t201702) As Boolean
        
        ''' <summary>
        ''' Sends both the old and the new record in one message, so the caller must keep the record
        ''' as it was before editing.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/It201702Service/Update", ReplyAction:="http://tempuri.org/It201702Service/UpdateResponse")>  _
        Function Update(ByVal clst201702Old As lorbetor.srt201702.t201702, ByVal clst201702New As lorbetor.srt201702.t201702) As Boolean
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/It201702Service/Delete", ReplyAction:="http://tempuri.org/It201702Service/DeleteResponse")>  _
        Function Delete(ByVal clst201702 As lorbetor.srt201702.t201702) As Boolean
    End Interface
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class It201702ServiceClient
        Inherits System.ServiceModel.ClientBase(Of lorbetor.srt201702.It201702Service)
        Implements lorbetor.srt201702.It201702Service
        
        ''' <summary>
        ''' Uses the single configured endpoint for this contract and fails if there is none or more
        ''' than one.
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
        
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' The DataSet is rebuilt from the reply message, so editing it changes nothing on the
        ''' service.
        ''' </summary>
        Public Function SelectAll() As System.Data.DataSet Implements lorbetor.srt201702.It201702Service.SelectAll
            Return MyBase.Channel.SelectAll
        End Function
        
        Public Function Select_Record(ByVal clst201702Para As lorbetor.srt201702.t201702) As lorbetor.srt201702.t201702 Implements lorbetor.srt201702.It201702Service.Select_Record
            Return MyBase.Channel.Select_Record(clst201702Para)
        End Function
        
        Public Function Add(ByVal clst201702 As lorbetor.srt201702.t201702) As Boolean Implements lorbetor.srt201702.It201702Service.Add
            Return MyBase.Channel.Add(clst201702)
        End Function
        
        Public Function Update(ByVal clst201702Old As lorbetor.srt201702.t201702, ByVal clst201702New As lorbetor.srt201702.t201702) As Boolean Implements lorbetor.srt201702.It201702Service.Update
            Return MyBase.Channel.Update(clst201702Old, clst201702New)
        End Function
        
        Public Function Delete(ByVal clst201702 As lorbetor.srt201702.t201702) As Boolean Implements lorbetor.srt201702.It201702Service.Delete
            Return MyBase.Channel.Delete(clst201702)
        End Function
    End Class
    
    ''' <summary>
    ''' The data contract Name and Namespace must match the service's, or records will not
    ''' deserialize. SerializableAttribute also allows formatter serialization of this class.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="t201702", [Namespace]:="http://schemas.datacontract.org/2004/07/WcfEC"),  _
     System.SerializableAttribute()>  _
    Public Class t201702
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged, System.Runtime.Serialization.IExtensibleDataObject
        
        ''' <summary>
        ''' Keeps members the service sends that this class does not declare, so a record that is
        ''' read and sent back still carries them. NonSerialized keeps this field out of formatter
        ''' serialization.
        ''' </summary>
        <NonSerialized()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets formatter deserialization succeed when stored data lacks this field.
        ''' The field then keeps its default: 0 here, and Nothing for the date and string fields
        ''' below.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IdField As Integer
        
        ''' <summary>
        ''' Nullable, so a record can carry no date at all.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private dtField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private p1Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private p2Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private p3Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private tkField As String
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Setting Id to its current value, for example 5 to 5, raises no event; changing 5 to 6
        ''' raises PropertyChanged with the name Id.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Id() As Integer
            Get
                Return Me.IdField
            End Get
            Set
                If (Me.IdField.Equals(value) <> true) Then
                    Me.IdField = value
                    Me.RaisePropertyChanged("Id")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The wire element is dt, while the event uses the property name DateValue. Renaming the
        ''' property leaves the wire format alone, but changing Name breaks exchange with the
        ''' service. Nullable Equals treats two Nothing values as equal, so clearing an already
        ''' empty date raises nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Name:="dt")>  _
        Public Property DateValue() As System.Nullable(Of Date)
            Get
                Return Me.dtField
            End Get
            Set
                If (Me.dtField.Equals(value) <> true) Then
                    Me.dtField = value
                    Me.RaisePropertyChanged("DateValue")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Name:="p1")>  _
        Public Property Part1() As String
            Get
                Return Me.p1Field
            End Get
            Set
                ' ReferenceEquals compares instances, not text. Assigning a different String
                ' object with the same characters, such as one built by concatenation, still
                ' raises PropertyChanged; reassigning the same instance does not.
                If (Object.ReferenceEquals(Me.p1Field, value) <> true) Then
                    Me.p1Field = value
                    Me.RaisePropertyChanged("Part1")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Name:="p2")>  _
        Public Property Part2() As String
            Get
                Return Me.p2Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.p2Field, value) <> true) Then
                    Me.p2Field = value
                    Me.RaisePropertyChanged("Part2")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Name:="p3")>  _
        Public Property Part3() As String
            Get
                Return Me.p3Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.p3Field, value) <> true) Then
                    Me.p3Field = value
                    Me.RaisePropertyChanged("Part3")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The wire name is tk and the event name is Token, so listeners and the service see
        ''' different names for this value.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Name:="tk")>  _
        Public Property Token() As String
            Get
                Return Me.tkField
            End Get
            Set
                ' Uses the same instance test as the other string properties, so an equal but
                ' separate string still counts as a change.
                If (Object.ReferenceEquals(Me.tkField, value) <> true) Then
                    Me.tkField = value
                    Me.RaisePropertyChanged("Token")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Each setter raises this only after storing the new value, so handlers that read the
        ''' property see the updated value.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' RaiseEvent does nothing when no handler is attached. The name passed must match the
        ''' property name exactly, because listeners that look properties up by name rely on it.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
