Option Strict Off
Option Explicit On
Partial Public Class frmDisplayColumn

	Public Sub New()
		MyBase.New()
		
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

	Dim cn As ADODB.Connection = New ADODB.ConnectionClass
	Dim cmd As ADODB.Command = New ADODB.CommandClass
	Dim rs As ADODB.Recordset = New ADODB.RecordsetClass
	Dim prm As ADODB.Parameter
	
	Dim recCount As Integer
	Dim chkCount As Integer
	Dim lessCount As Integer
	Dim x1 As Integer
	Dim y1 As Integer
	Dim a1 As Integer
	Dim b1 As Integer
	Dim c1 As Integer
	Dim d1 As Integer
	
	Private Sub frmDisplayColumn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' to display column-name in Edit-Box
		lblColumnName.Text = FKColumnName
		' to display form-title with relevant Table-Name
		Me.Text = "Foreign Table: " & FKTableName
		' to display appropriate heading
		If FKTable = "M" Then
			lblHeading.Text = "Select 'DisplayMember' for the following Foreign-Field, 'Related to' Master-Table"
		End If
		If FKTable = "D" Then
			lblHeading.Text = "Select 'DisplayMember' for the following Foreign-Field, 'Related to' Detail-Table"
		End If
		
		cn.Provider = "SQLOLEDB.1"
		cn.Properties("Data Source").Value = sisDataSource
		cn.Properties("Initial Catalog").Value = sisDatabase
		If CType(Owner, frmHome).rbWindows.Checked Then cn.Properties("Integrated Security").Value = "SSPI"
		cn.Properties("User ID").Value = sisUserID
		cn.Properties("Password").Value = sisPassword
		cn.Open()
		
		' Add field-names in ComboBox
		cmd.ActiveConnection = cn
		cmd.CommandText = "SELECT syscolumns.name AS FieldName FROM sysobjects INNER JOIN syscolumns ON sysobjects.id = syscolumns.id" _
		 & " WHERE (sysobjects.name = ?) ORDER BY syscolumns.colorder"
		prm = cmd.CreateParameter("TableName", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 128, FKTableName & "")
		cmd.Parameters.Append(prm)
		cmd.CommandType = ADODB.CommandTypeEnum.adCmdText
		rs = cmd.Execute
		 recCount = 0
		Do While rs.EOF <> True
			cmbDisplayColumn.Items.Add(rs.Fields("FieldName").Value)
			recCount = recCount + 1
			rs.MoveNext()
		Loop
		
		fillList()
		
	End Sub

	
	Private Sub fillList()
		' Rewinds the recordset read in Load so the list can be rebuilt from every column each
		' time the combo selection changes.
		rs.MoveFirst()
		
		clbDisplayColumn.Items.Clear()
		Do While rs.EOF <> True
			clbDisplayColumn.Items.Add(rs.Fields("FieldName").Value)
			rs.MoveNext()
		Loop
	End Sub
	
	Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
		'Check if CheckListBox is actually Checked, or not !
		chkCount = clbDisplayColumn.CheckedItems.Count
		If chkCount > 0 Then
			' This flag is only ever set to "Yes" here, never cleared.
			FKAdditionalDisplayColumn = "Yes"
		End If
		' When nothing is chosen, SelectedItem is Nothing, which VB compares equal to "". The list
		' then keeps all recCount items, so the loop ends at recCount - 1; otherwise one item was
		' removed.
		If cmbDisplayColumn.SelectedItem = "" Then  ' to be used for right Column-Loop in arrDisp
			lessCount = 1
		Else
			lessCount = 2
		End If
		
		If MorD = "M" Then
			fldCountDisp = fldCountDisp + chkCount
			' y1 is the first new column index, counted before the ReDim widens the last dimension
			' by chkCount.
			y1 = arrTable.GetUpperBound(1) + 1
			If chkCount > 0 Then  'this means that Additional checked-fields are there
				ReDim Preserve arrTable(arrTable.GetUpperBound(0), arrTable.GetUpperBound(1) + chkCount)  'ReDim and add the Heading here itself...
				For x1 = 0 To recCount - lessCount
					If clbDisplayColumn.GetItemChecked(x1) = True Then
						arrTable(0, y1) = clbDisplayColumn.Items.Item(x1)
						arrTable(1, y1) = "text"
						arrTable(2, y1) = 20
						arrTable(4, y1) = "Yes"
						arrTable(9, y1) = clbDisplayColumn.Items.Item(x1)
						arrTable(10, y1) = clbDisplayColumn.Items.Item(x1)
						arrTable(12, y1) = 1000 + y1
						' Worked number: FKColumnNumber 3 and y1 5 give 3.005. That falls strictly
						' between 3 and 4, so the check at 246 places it after heading 3.
						arrTable(13, y1) = FKColumnNumber + y1 / 1000
						
						y1 = y1 + 1
					End If
				Next x1
			End If
			
			' Shrinks arrDisp to a single column. The first copied row then fills column 0 before
			' any growth happens.
			ReDim Preserve arrDisp(13, 0)  'blank-form arrDisp
			For a1 = 0 To arrDisp.GetLength(1) - 1
				For b1 = 0 To 13
					arrDisp(b1, a1) = ""
				Next b1
			Next a1
			
			For a1 = 0 To limit - 1  'ArrayStartIndex of arrDisp starts at 0
				If arrDisp(0, arrDisp.GetLowerBound(1)) <> "" Then
					ReDim Preserve arrDisp(arrDisp.GetUpperBound(0), arrDisp.GetUpperBound(1) + 1)
				End If
				'Index for arrTable starts from 0, but for arrDisp from 2 therefore, arrTable(0,y)= arrDisp(0,y+2)
				For b1 = 0 To 13
					arrDisp(b1, arrDisp.GetUpperBound(1)) = arrTable(b1, a1)
				Next b1
				
				'TO sort Disp with respect to Heading 13: x1= Heading Number
				x1 = arrTable(12, a1)
				' Only columns from limit onward are placed by this heading match.
				For c1 = limit To arrTable.GetLength(1) - 1  'ArrayStartIndex of arrTable starts at 0
					If arrTable(13, c1) > x1 And arrTable(13, c1) < x1 + 1 Then  '** FOR DETAIL-TABLES(x.y) WHERE x=detail-table to be shifted above Master-Table
						ReDim Preserve arrDisp(arrDisp.GetUpperBound(0), arrDisp.GetUpperBound(1) + 1)  ' x= Foreign_column_number
						For d1 = 0 To 13
							arrDisp(d1, arrDisp.GetUpperBound(1)) = arrTable(d1, c1)
						Next d1
					End If
				Next c1
			Next a1
		End If
		
		rs.Close()
		Close()
	End Sub
	
	Private Sub frmDisplayColumn_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
		' OK or the window's close button: the connection opened in Load is released.
		cn.Close()
	End Sub
	
	Private Sub cmbDisplayColumn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDisplayColumn.SelectedIndexChanged
		FKDisplayColumn = sender.text
		fillList()
		' The chosen display column is taken out of the check list, so it cannot also be picked as
		' an additional column.
		clbDisplayColumn.Items.Remove(sender.text)
	End Sub
	
End Class
