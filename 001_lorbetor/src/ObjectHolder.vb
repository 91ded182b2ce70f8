''' <summary>
''' Holds one object reference that callers can set and read back.
''' </summary>
Public NotInheritable Class ObjectHolder

    Private _value As Object

    Public Function GetValue() As Object
        Return _value
    End Function

    Public Sub SetValue(ByVal value As Object)
        _value = value
    End Sub

End Class
