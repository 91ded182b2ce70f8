Imports System.Data.SqlClient

''' <summary>
''' Carries one SqlDataAdapter, which is how CreateAdapterHolder hands back its adapter.
''' </summary>
Public NotInheritable Class DataAdapterHolder

    Private _dataAdapter As SqlDataAdapter

    Public Function GetDataAdapter() As SqlDataAdapter
        Return _dataAdapter
    End Function

    Public Sub SetDataAdapter(ByVal value As SqlDataAdapter)
        _dataAdapter = value
    End Sub

End Class
