Namespace srt201705

    ''' <summary>
    ''' The record It201705Service sends and returns; the interface reads no members of it.
    ''' </summary>
    <System.Runtime.Serialization.DataContractAttribute(Name:="t201705")> _
    Public Class Record201705
    End Class

End Namespace
