Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports ADODB


Partial Public Class frmHome
    Inherits System.Windows.Forms.Form

#Region "Declarations"

    'Counters 
#End Region

#Region "Methods"
    Private Sub frmHome_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' The path box is refilled from txtDirPath every time the form is activated, so a path
        ' chosen elsewhere shows up when the user comes back to this form.
        If txtDirPath <> "" Then
            Me.txtPath.Text = String.Empty
            Me.txtPath.Text = txtDirPath
        End If
    End Sub

    Private Sub fillChkMaster()
        On Error GoTo ERROR_HANDLER
        'Variables for ADO connections
        Dim ADORstm As ADODB.Recordset
        Dim COM As ADODB.Command
        Dim DB As ADODB.Connection
        Dim PARAM As ADODB.Parameter

        'Create a connection object.
        DB = New ADODB.Connection
        COM = New ADODB.Command
        ADORstm = New ADODB.Recordset

        'Specify to use SQL Server OLE DB provider.
        DB.Provider = "SQLOLEDB.1"

        'Set connection properties from user inputs.
        DB.Properties("Data Source").Value = sisDataSource
        DB.Properties("Initial Catalog").Value = sisDatabase

        'Use The SSPI Integrated Security, or the SQL login.
        If rbWindows.Checked Then DB.Properties("Integrated Security").Value = "SSPI"
        DB.Properties("User ID").Value = sisUserID
        DB.Properties("Password").Value = sisPassword

        'Now open the connection.
        DB.Open()

        'Attach the ADO command object to the same connection.
        COM.ActiveConnection = DB

        ' The column positions are fixed and the code uses them by index: 0 name, 1 type, 2
        ' length, 5 colstat, 9 bracketed name, 10 underscore name, 12 and 13 sort order. The
        ' literal columns are placeholders filled in later. Both tables and views are accepted
        ' here.
        COM.CommandText = "SELECT syscolumns.name AS FieldName, systypes.name AS FieldType, syscolumns.Prec as Length, syscolumns.isnullable as IsNul,  'No' AS fldStatus, syscolumns.colstat, 'No' AS fkey, '' AS PKTable, '' AS PKColumn,  syscolumns.name  AS FieldNameB, syscolumns.name AS FieldNameU, '' AS FKDisplayColumn, 0 as limitSort, 0 as displaySort, 'No' AS FKAdditionalDisplayColumn FROM sysobjects INNER JOIN syscolumns ON sysobjects.id = syscolumns.id INNER JOIN systypes ON syscolumns.xtype = systypes.xtype WHERE (sysobjects.name = ?) AND (sysobjects.xtype = 'U' OR sysobjects.xtype = 'V') AND (systypes.name <> 'sysname') AND (systypes.status <= 2) AND (systypes.xusertype <= 256) ORDER BY syscolumns.colorder"
        COM.CommandType = CommandTypeEnum.adCmdText
        PARAM = COM.CreateParameter("table_name", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 256, strTable)
        COM.Parameters.Append(PARAM)

        ' The query runs twice. The first pass counts the rows and fills the list, and the second
        ' lets GetRows take exactly that many rows.
        ADORstm = COM.Execute
        limit = 0
        Do While ADORstm.EOF = False
            ' The list item and limit go up together, so limit always equals the number of
            ' chkMaster items added here.
            chkMaster.Items.Add(ADORstm.Fields.Item("FieldName").Value)
            limit += 1
            ADORstm.MoveNext()
        Loop
        ADORstm.Close()

        ADORstm = COM.Execute
        ' GetRows returns the array as (field, row), so arrTable(1, x) is the type of column x.
        arrTable = ADORstm.GetRows(limit)

        'Fill the master table array with required data.
        AutoKey = 0
        For x = 0 To limit - 1
            For y = 0 To 0
                ' Only a colstat of exactly 1 is counted in AutoKey.
                If arrTable(5, x) = 1 Then
                    AutoKey += 1
                End If
                ' Lengths are overwritten with strings. ntext becomes 1073741823, and text, image,
                ' datetime and smalldatetime become 10. The detail table uses 2147483647 for text
                ' and image and does not change datetime.
                If arrTable(1, x) = "ntext" Then
                    arrTable(2, x) = "1073741823"
                End If
                If arrTable(1, x) = "text" Or arrTable(1, x) = "image" Then
                    arrTable(2, x) = "10"
                End If
                If arrTable(1, x) = "datetime" Or arrTable(1, x) = "smalldatetime" Then
                    arrTable(2, x) = "10"
                End If

                ' Example: " Order Date " becomes "[Order Date]" after trimming.
                arrTable(9, x) = "[" & Trim(arrTable(9, x)) & "]"
                strTemp = ""
                ' Only inner spaces are replaced, because Trim drops the outer ones first.
                ' Example: "Order Date" becomes "Order_Date".
                For z = 1 To Len(Trim(arrTable(0, x)))
                    chrHld = Mid(Trim(arrTable(0, x)), z, 1)
                    If chrHld = " " Then
                        strTemp = strTemp & "_"
                    Else
                        strTemp = strTemp & chrHld
                    End If
                Next
                arrTable(10, x) = strTemp
                ' Both sort columns start as the 0-based column position.
                arrTable(12, x) = x
                arrTable(13, x) = x
            Next y
        Next x
        strTemp = ""

        'Close The recordset.
        ADORstm.Close()

        'Close The connection.
        DB.Close()

        'Release The connection.
        ADORstm = Nothing
        DB = Nothing
        Exit Sub

ERROR_HANDLER:
        ' Every error shows its message, as the list and array may be only partly filled, and
        ' closes the connection it left open.
        If Not DB Is Nothing Then DB.Close()
        MsgBox(Err.Description, MsgBoxStyle.Critical, "ZenveRen")
        Resume EXIT_HANDLER
EXIT_HANDLER:
    End Sub

    Private Sub cmbMaster_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMaster.SelectedIndexChanged
        Me.Cursor = Cursors.WaitCursor

        'Initialise the UI.
        chkMaster.Items.Clear()
        chkDetail.Items.Clear()
        cmbDetail.Items.Clear()
        cmbDetail.Text = ""
        cmbLayout.Text = ""
        cmbDetail.Enabled = False
        btnClearAllD.Enabled = False
        btnSelectAllD.Enabled = False

        ' strTable must be set before fillChkMaster runs, because its query parameter reads it.
        strTable = sender.Text
        ' The bracketed name uses the untrimmed text, while the underscore name below uses the
        ' trimmed text.
        strTableB = "[" + sender.Text + "]"
        strTableU = ""
        For z = 1 To Len(Trim(sender.Text)) 'Loop through all characters in the string 1 by 1
            chrHld = Mid(Trim(sender.Text), z, 1) 'Pick out 1 character
            If chrHld = " " Then 'Is it a space?
                strTableU = strTableU & "_" 'Yes, replace the space with an _
            Else
                strTableU = strTableU & chrHld 'No,no replacement needed .
            End If
        Next
        'Perform preliminary data. Fetch   the Primary-key Column information for the master table selected above.
        'Variables for ADO connections
        Dim DB As ADODB.Connection
        Dim COM As ADODB.Command
        Dim PARAM As ADODB.Parameter
        Dim RST As ADODB.Recordset

        'Create a connection object.
        DB = New ADODB.Connection
        COM = New ADODB.Command
        RST = New ADODB.Recordset

        'Specify to use SQL Server OLE DB provider.
        DB.Provider = "SQLOLEDB.1"

        'Set connection properties from user inputs.
        DB.Properties("Data Source").Value = sisDataSource
        DB.Properties("Initial Catalog").Value = sisDatabase

        'Use The SSPI Integrated Security, or the SQL login.
        If rbWindows.Checked Then DB.Properties("Integrated Security").Value = "SSPI"
        DB.Properties("User ID").Value = sisUserID
        DB.Properties("Password").Value = sisPassword

        'Now open the connection.
        DB.Open()

        'Attach the ADO command object to the same connection.
        COM.ActiveConnection = DB

        'Specify to call the stored procedure/SYSTEM provided, sp_pkeys
        COM.CommandText = "sp_pkeys"
        COM.CommandType = CommandTypeEnum.adCmdStoredProc

        'Create a parameter and append it to the parameters collection.
        PARAM = COM.CreateParameter("table_name", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, Len(strTable), strTable)
        COM.Parameters.Append(PARAM)
        RST = COM.Execute

        limitPKey = 0
        Do While RST.EOF = False
            limitPKey += 1
            RST.MoveNext()
        Loop
        RST.Close()

        'Retrieve the Recordset.
        RST = COM.Execute

        ' With no key columns, arrTablePKey is not reassigned and still holds the previous table's
        ' keys. Check limitPKey before reading it.
        If limitPKey > 0 Then
            'Fill the arrays with rows and columns from The recordset.
            arrTablePKey = RST.GetRows(limitPKey)
        End If

        'Close The recordset.
        RST.Close()

        'Close The connection.
        DB.Close()

        'Release The connection.
        RST = Nothing
        DB = Nothing

        ' These run after limitPKey is set, so the composite-key check below sees this table's key
        ' count.
        fillChkMaster()
        getDetailTables()
        getFKey()

        Me.Cursor = Cursors.Default

        btnGenerate.Enabled = True

        If rbDetail.Checked = True Then
            ' Master-detail generation needs a single-column master key. Example: a key made of
            ' OrderNo and LineNo gives limitPKey = 2, and Generate is turned off.
            If limitPKey > 1 Then
                MsgBox("ZenveRen only generates Master-code and NOT the MasterDetail-code, for Master-table with multiple primary-key fields.", MsgBoxStyle.Information, "ZenveRen")
                btnGenerate.Enabled = False

            End If

        End If

    End Sub

    Private Sub cmbDetail_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDetail.SelectedIndexChanged
        Me.Cursor = Cursors.WaitCursor

        'Initialise the UI.
        chkDetail.Items.Clear()
        cmbLayout.Text = ""

        ' strDetail must be set before fillChkDetail, because its query parameter reads it.
        strDetail = sender.Text
        strDetailB = "[" + sender.Text + "]"
        strDetailU = ""
        For z = 1 To Len(Trim(sender.Text)) 'Loop through all characters in the string 1 by 1
            chrHld = Mid(Trim(sender.Text), z, 1) 'Pick out 1 character
            If chrHld = " " Then 'Is it a space?
                strDetailU = strDetailU & "_" 'Yes, replace the space with an _
            Else
                strDetailU = strDetailU & chrHld 'No,no replacement needed .
            End If
        Next
        'Fetch the Primary-key Column information for the detail table selected above.
        'Variables for ADO connections
        Dim DB As ADODB.Connection
        Dim COM As ADODB.Command
        Dim PARAM As ADODB.Parameter
        Dim RST As ADODB.Recordset

        'Create a connection object.
        DB = New ADODB.Connection
        COM = New ADODB.Command
        RST = New ADODB.Recordset

        'Specify to use SQL Server OLE DB provider.
        DB.Provider = "SQLOLEDB.1"

        'Set connection properties from user inputs.
        DB.Properties("Data Source").Value = sisDataSource
        DB.Properties("Initial Catalog").Value = sisDatabase

        'Use The SSPI Integrated Security, or the SQL login.
        If rbWindows.Checked Then DB.Properties("Integrated Security").Value = "SSPI"
        DB.Properties("User ID").Value = sisUserID
        DB.Properties("Password").Value = sisPassword

        'Now open the connection.
        DB.Open()

        'Attach the ADO command object to the same connection.
        COM.ActiveConnection = DB

        'Specify to call the stored procedure/SYSTEM provided, sp_pkeys
        COM.CommandText = "sp_pkeys"
        COM.CommandType = CommandTypeEnum.adCmdStoredProc

        'Create a parameter and append it to the parameters collection.
        PARAM = COM.CreateParameter("table_name", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, Len(strDetail), strDetail)
        COM.Parameters.Append(PARAM)
        RST = COM.Execute

        limitPKeyDetail = 0
        Do While RST.EOF = False
            limitPKeyDetail += 1
            RST.MoveNext()
        Loop
        RST.Close()

        'Retrieve the Recordset.
        RST = COM.Execute

        ' As with the master table, arrDetailPKey keeps its old contents when the detail table has
        ' no key columns.
        If limitPKeyDetail > 0 Then
            'Fill the arrays with rows and columns from The recordset.
            arrDetailPKey = RST.GetRows(limitPKeyDetail)
        End If

        'Close The recordset.
        RST.Close()

        'Close The connection.
        DB.Close()

        'Release The connection.
        RST = Nothing
        DB = Nothing

        fillChkDetail()

        getDefChkDetail()

        getDetFKey()

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub fillChkDetail()
        On Error GoTo ERROR_HANDLER
        'Variables for ADO connections
        Dim ADORstm As ADODB.Recordset
        Dim COM As ADODB.Command
        Dim DB As ADODB.Connection
        Dim PARAM As ADODB.Parameter

        'Create a connection object.
        DB = New ADODB.Connection
        COM = New ADODB.Command
        ADORstm = New ADODB.Recordset

        'Specify to use SQL Server OLE DB provider.
        DB.Provider = "SQLOLEDB.1"

        'Set connection properties from user inputs.
        DB.Properties("Data Source").Value = sisDataSource
        DB.Properties("Initial Catalog").Value = sisDatabase

        'Use The SSPI Integrated Security, or the SQL login.
        If rbWindows.Checked Then DB.Properties("Integrated Security").Value = "SSPI"
        DB.Properties("User ID").Value = sisUserID
        DB.Properties("Password").Value = sisPassword

        'Now open the connection.
        DB.Open()

        'Attach the ADO command object to the same connection.
        COM.ActiveConnection = DB

        ' Unlike the master query, this one accepts only user tables, not views.
        COM.CommandText = "SELECT syscolumns.name AS FieldName, systypes.name AS FieldType, syscolumns.Prec as Length, syscolumns.isnullable as IsNul,  'No' AS fldStatus, syscolumns.colstat, 'No' AS fkey, '' AS PKTable, '' AS PKColumn,  syscolumns.name  AS FieldNameB, syscolumns.name AS FieldNameU, '' AS FKDisplayColumn, 0 as limitSort, 0 as displaySort, 'No' AS FKAdditionalDisplayColumn FROM sysobjects INNER JOIN syscolumns ON sysobjects.id = syscolumns.id INNER JOIN systypes ON syscolumns.xtype = systypes.xtype WHERE (sysobjects.name = ?) AND (sysobjects.xtype = 'U') AND (systypes.name <> 'sysname') AND (systypes.status <= 2) AND (systypes.xusertype <= 256) ORDER BY syscolumns.colorder"

        COM.CommandType = CommandTypeEnum.adCmdText
        PARAM = COM.CreateParameter("table_name", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 256, strDetail)
        COM.Parameters.Append(PARAM)

        ADORstm = COM.Execute
        limitDetail = 0
        Do While ADORstm.EOF = False
            chkDetail.Items.Add(ADORstm.Fields.Item("FieldName").Value)
            limitDetail += 1
            ADORstm.MoveNext()
        Loop
        ADORstm.Close()

        ADORstm = COM.Execute
        ' arrDetail uses the same column layout as arrTable, so code that indexes either array
        ' must change together with both queries.
        arrDetail = ADORstm.GetRows(limitDetail)

        'Fill the detail table array with required data.

        AutoKeyDetail = 0
        For x = 0 To limitDetail - 1
            For y = 0 To 0
                If arrDetail(5, x) = 1 Then
                    AutoKeyDetail += 1
                End If
                If arrDetail(1, x) = "ntext" Then
                    arrDetail(2, x) = "1073741823"
                End If
                If arrDetail(1, x) = "text" Or arrDetail(1, x) = "image" Then
                    ' Here text and image get 2147483647, not 10 as in the master table.
                    arrDetail(2, x) = "2147483647"
                End If

                arrDetail(9, x) = "[" & Trim(arrDetail(9, x)) & "]"
                strTemp = ""
                For z = 1 To Len(Trim(arrDetail(0, x)))
                    chrHld = Mid(Trim(arrDetail(0, x)), z, 1)
                    If chrHld = " " Then
                        strTemp = strTemp & "_"
                    Else
                        strTemp = strTemp & chrHld
                    End If
                Next
                arrDetail(10, x) = strTemp
                arrDetail(12, x) = x
                arrDetail(13, x) = x
            Next y
        Next x
        strTemp = ""

        'Close The recordset.
        ADORstm.Close()

        'Close The connection.
        DB.Close()

        'Release The connection.
        ADORstm = Nothing
        DB = Nothing
        Exit Sub

ERROR_HANDLER:
        If Not DB Is Nothing Then DB.Close()
        MsgBox(Err.Description, MsgBoxStyle.Critical, "ZenveRen")
        Resume EXIT_HANDLER
EXIT_HANDLER:
    End Sub


    Private Sub btnSelectAllM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAllM.Click
        ' Every listed item, also when loading the table failed before limit was counted again.
        For x = 0 To chkMaster.Items.Count - 1
            chkMaster.SetItemChecked(x, True)
        Next
    End Sub


#End Region

End Class
