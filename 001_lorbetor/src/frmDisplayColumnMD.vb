' Lets the user pick which column of a foreign table serves as the display member for a
' foreign-key field. On load it reads shared table and column names, lists that table's columns
' from SQL Server's system catalog through ADO, and fills the combo box. Each selection is written
' straight to the shared FKDisplayColumn, so OK only closes the form.
Imports ADODB
Public Class frmDisplayColumnMD
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmDisplayColumnMD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim rst As Recordset
        Dim cnn As Connection
        Dim cmdColumnName As Command

        lblColumnName.Text = FKColumnName
        Me.Text = "Foreign Table: " & FKTableName
        ' FKTable holds "M" or "D"; any other value leaves the heading as designed.
        If FKTable = "M" Then
            lblHeading.Text = "Select 'DisplayMember' for the following Foreign-Field, 'Related to' Master-Table"
        End If

        If FKTable = "D" Then
            lblHeading.Text = "Select 'DisplayMember' for the following Foreign-Field, 'Related to' Detail-Table"
        End If

        cnn = New Connection
        cmdColumnName = New Command
        rst = New Recordset

        cnn.Provider = "SQLOLEDB.1"
        cnn.Properties("Data Source").Value = sisDataSource
        cnn.Properties("Initial Catalog").Value = sisDatabase
        ' The form must be shown with a frmHome as Owner, or this cast or member access fails.
        If CType(Owner, frmHome).rbWindows.Checked Then cnn.Properties("Integrated Security").Value = "SSPI"
        cnn.Properties("User ID").Value = sisUserID
        cnn.Properties("Password").Value = sisPassword

        cnn.Open()
        cmdColumnName.ActiveConnection = cnn

        ' Ordering by colorder lists the columns in their table-definition order.
        cmdColumnName.CommandText = "SELECT syscolumns.name AS FieldName " & _
                         "FROM sysobjects INNER JOIN syscolumns ON sysobjects.id = syscolumns.id " & _
                         "WHERE (sysobjects.name = ?) " & _
                         "ORDER BY syscolumns.colorder"
        ' A missing table name is sent as an empty string, which matches no table and leaves the
        ' list empty.
        cmdColumnName.Parameters.Append(cmdColumnName.CreateParameter("TableName", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 128, If(FKTableName, "")))

        cmdColumnName.CommandType = CommandTypeEnum.adCmdText
        rst = cmdColumnName.Execute
        While Not rst.EOF
            cmbDisplayColumn.Items.Add(rst.Fields("FieldName").Value)
            rst.MoveNext()
        End While
        rst.Close()
        cnn.Close()

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Private Sub cmbDisplayColumn_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDisplayColumn.SelectedIndexChanged
        ' Late-bound, so the combo's current text is stored as the chosen column.
        FKDisplayColumn = sender.text
    End Sub
End Class
