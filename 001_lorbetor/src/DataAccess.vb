Imports System.Data.SqlClient

Public NotInheritable Class DataAccess

#Region "Constructors"
    Public Sub New()
    End Sub
#End Region

    ''' <summary>
    ''' Fills a new DataSet with commandText and stores it in a holder, along with its tableName
    ''' table and that table's DefaultView. The table is looked up by the same name Fill gave it, so
    ''' both calls rely on tableName.
    ''' </summary>
    Public Shared Function CreateDataHolder(ByVal connectionstring As String, ByVal commandText As String, ByVal tableName As String) As DataSetHolder
        Dim holder As DataSetHolder = New DataSetHolder()
        holder.SetDataSet(FillDataSet(connectionstring, commandText, tableName))
        holder.SetDataTable(holder.GetDataSet().Tables(tableName))
        holder.SetDataView(holder.GetDataTable().DefaultView)
        Return holder
    End Function

    ''' <summary>
    ''' Attaches a SqlCommandBuilder so the adapter can generate insert, update and delete commands
    ''' for a single-table select. The holder returned carries only the adapter, not the DataSet
    ''' filled here.
    ''' </summary>
    Public Shared Function CreateAdapterHolder(ByVal connectionstring As String, ByVal commandText As String, ByVal tableName As String) As DataAdapterHolder
        Dim holder As DataAdapterHolder = New DataAdapterHolder()
        holder.SetDataAdapter(New SqlDataAdapter(commandText, connectionstring))
        Dim cmdBuilder As SqlCommandBuilder = New SqlCommandBuilder(holder.GetDataAdapter())
        holder.GetDataAdapter().Fill(CreateDataHolder(connectionstring, commandText, tableName).GetDataSet(), tableName)
        Return holder
    End Function

    ''' <summary>
    ''' SqlDataAdapter.Fill opens and closes the connection itself, so no explicit connection
    ''' handling is needed here.
    ''' </summary>
    Public Shared Function FillDataSet(ByVal connectionstring As String, ByVal commandText As String, ByVal tableName As String) As DataSet
        Dim ds As DataSet = New DataSet()
        Dim dataAdapter As SqlDataAdapter = New SqlDataAdapter(commandText, connectionstring)
        dataAdapter.Fill(ds, tableName)
        Return ds
    End Function

    ''' <summary>
    ''' Writes the changes in ds's tableName table back to the database. It does nothing when ds is
    ''' Nothing. When da is Nothing, an adapter with builder-generated commands is created for the
    ''' call.
    ''' </summary>
    Public Sub UpdateDataSet(ByVal connectionstring As String, ByVal ds As DataSet, ByVal da As SqlDataAdapter, ByVal commandText As String, ByVal tableName As String)
        If ds Is Nothing Then
            Return
        End If
        If da Is Nothing Then da = CreateAdapterHolder(connectionstring, commandText, tableName).GetDataAdapter()
        ' Constraint checking stays off on ds after this call returns.
        ds.EnforceConstraints = False
        da.Update(ds, tableName)
    End Sub
End Class
