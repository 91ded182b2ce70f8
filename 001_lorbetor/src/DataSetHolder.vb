''' <summary>
''' Bundles a DataSet, one of its tables and that table's view behind getter and setter pairs.
''' CreateDataHolder fills all three; the setters do no checks, so values set separately may not
''' belong together.
''' </summary>
Public NotInheritable Class DataSetHolder

    Private _dataSet As DataSet
    Private _dataTable As DataTable
    Private _dataView As DataView

    Public Function GetDataSet() As DataSet
        Return _dataSet
    End Function

    Public Sub SetDataSet(ByVal value As DataSet)
        _dataSet = value
    End Sub

    Public Function GetDataTable() As DataTable
        Return _dataTable
    End Function

    Public Sub SetDataTable(ByVal value As DataTable)
        _dataTable = value
    End Sub

    Public Function GetDataView() As DataView
        Return _dataView
    End Function

    Public Sub SetDataView(ByVal value As DataView)
        _dataView = value
    End Sub

End Class
