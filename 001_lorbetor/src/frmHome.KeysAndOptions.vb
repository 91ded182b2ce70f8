' Reads key metadata from SQL Server to set up a code-generation form. The primary-key columns of
' the chosen master and detail tables are pre-checked in their column lists, tables that reference
' the master are offered as detail choices, and foreign-key links are written into the shared
' arrTable and arrDetail arrays. Each query method opens its own ADODB connection from the
' form-level sis* settings, runs the system procedure sp_pkeys or sp_fkeys with a table name taken
' from the combo boxes, and closes the connection before returning. getDetailTables calls
' getDefChkMaster first, so the master's key columns are marked before the detail choices are
' rebuilt. The remaining handlers keep the MD and StoredProc flags in step with the radio buttons,
' rebuild the layout list, switch the login fields between Windows and SQL Server sign-in, and set
' help tooltips.
Imports VB = Microsoft.VisualBasic
Imports System
Imports EnvDTE
Imports ADODB
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.Resources
Imports VSLangProj

Partial Public Class frmHome
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds cmbDetail with every table holding a foreign key to the table named in
    ''' cmbMaster.Text, then enables the detail controls only if Detail mode is on and at least one
    ''' such table exists.
    ''' </summary>
    Private Sub getDetailTables()

        ' Marks the master's primary-key columns before the detail list is touched, so both lists
        ' reflect the same master choice.
        getDefChkMaster()

        ' Clears the list first so that tables from an earlier master choice do not remain as
        ' candidates.
        cmbDetail.Items.Clear()

        Dim Cnn As Connection
        Dim Cmd As ADODB.Command
        Dim Prm As Parameter
        Dim Rst As Recordset

        Cnn = New ADODB.Connection
        Cmd = New ADODB.Command
        Rst = New ADODB.Recordset

        ' Windows sign-in is chosen by adding Integrated Security=SSPI; the User ID and Password
        ' properties are assigned from the sis* fields in both modes.
        With Cnn
            .Provider = "SQLOLEDB.1" 'pointing to SQL Server

            .Properties("Data Source").Value = sisDataSource
            .Properties("Initial Catalog").Value = sisDatabase
            If rbWindows.Checked Then .Properties("Integrated Security").Value = "SSPI"

            .Properties("User ID").Value = sisUserID
            .Properties("Password").Value = sisPassword

            .Open() 'open the connection
        End With

        With Cmd
            .ActiveConnection = Cnn
            ' sp_fkeys called with only pktable_name returns one row per foreign-key column in
            ' other tables that references the named table.
            .CommandText = "sp_fkeys" 'stored procedure name 
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc 'command type

            ' The parameter length is taken from the text itself, so the declared varchar size
            ' always matches the table name sent.
            Prm = .CreateParameter("pktable_name", _
            ADODB.DataTypeEnum.adVarChar, _
            ADODB.ParameterDirectionEnum.adParamInput, _
            Len(cmbMaster.Text), _
            cmbMaster.Text) 'stored procedure input parameter

            .Parameters.Append(Prm) 'add more parameters

            Rst = .Execute 'run the comand

        End With

        ' Example: if OrderLines references Orders through two key columns, sp_fkeys returns two
        ' rows with FKTable_Name OrderLines; the Contains test below adds it only once.
        While Not Rst.EOF

            If Not (cmbDetail.Items.Contains(Rst.Fields("FKTable_Name").Value) = True) Then
                cmbDetail.Items.Add(Rst.Fields("FKTable_Name").Value)
            End If
            Rst.MoveNext()

        End While

        ' The recordset and connection are closed here, before the UI checks below, so none stays
        ' open for the form's lifetime.
        Rst.Close()
        Rst = Nothing
        Cnn.Close()
        Cnn = Nothing

        ' The enable/disable step runs only in Detail mode; in Master mode the detail controls are
        ' left in whatever state they already had.
        If rbDetail.Checked = True Then

            If cmbDetail.Items.Count > 0 Then
                cmbDetail.Enabled = True
                btnClearAllD.Enabled = True
                btnSelectAllD.Enabled = True
            Else
                cmbDetail.Enabled = False
                btnClearAllD.Enabled = False
                btnSelectAllD.Enabled = False
            End If

        End If

    End Sub

    ''' <summary>
    ''' Checks each item in chkMaster whose text equals a primary-key column of the cmbMaster table,
    ''' as reported by sp_pkeys; it never unchecks anything, so earlier checks remain.
    ''' </summary>
    Private Sub getDefChkMaster()

        Dim ITC As Integer
        Dim Cnn As Connection
        Dim Cmd As ADODB.Command
        Dim Prm As Parameter
        Dim Rst As Recordset

        Cnn = New ADODB.Connection
        Cmd = New ADODB.Command
        Rst = New ADODB.Recordset

        With Cnn
            .Provider = "SQLOLEDB.1" 'pointing to SQL Server

            .Properties("Data Source").Value = sisDataSource
            .Properties("Initial Catalog").Value = sisDatabase
            If rbWindows.Checked Then .Properties("Integrated Security").Value = "SSPI"

            .Properties("User ID").Value = sisUserID
            .Properties("Password").Value = sisPassword

            .Open() 'open the connection
        End With

        With Cmd
            .ActiveConnection = Cnn
            .CommandText = "sp_pkeys" 'stored procedure name 
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc 'command type

            Prm = .CreateParameter("table_name", _
            ADODB.DataTypeEnum.adVarChar, _
            ADODB.ParameterDirectionEnum.adParamInput, _
            Len(cmbMaster.Text), _
            cmbMaster.Text) 'stored procedure input parameter

            .Parameters.Append(Prm) 'add more parameters

            Rst = .Execute 'run the comand

        End With

        ' Each key row is compared against every list item, so the work grows with key columns
        ' times list items; a composite key checks several items.
        While Not Rst.EOF

            For ITC = 0 To (chkMaster.Items.Count - 1)

                If chkMaster.Items.Item(ITC) = Rst.Fields("Column_Name").Value Then
                    chkMaster.SetItemChecked(ITC, True)
                End If

            Next

            Rst.MoveNext()

        End While

        ' The connection is closed after each call, so the next query method opens a fresh one
        ' with the current sign-in settings.
        Rst.Close()
        Cnn.Close()
        Rst = Nothing
        Cnn = Nothing

    End Sub

    ''' <summary>
    ''' Runs two passes over chkDetail: first it checks the detail table's own primary-key columns,
    ''' then the columns through which the detail table references the master. Only items already in
    ''' chkDetail can be checked.
    ''' </summary>
    Private Sub getDefChkDetail()

        Dim Cnn As Connection
        Dim Cmd As ADODB.Command

        Dim ITC As Integer
        Dim Cnnn As Connection
        Dim Cmmd As ADODB.Command
        Dim ITC2 As Integer

        Dim Prm As Parameter
        Dim Rst As Recordset
        Dim RsDetail As Recordset

        Cnn = New ADODB.Connection
        Cmd = New ADODB.Command
        Rst = New ADODB.Recordset

        With Cnn
            .Provider = "SQLOLEDB.1" 'pointing to SQL Server

            .Properties("Data Source").Value = sisDataSource
            .Properties("Initial Catalog").Value = sisDatabase
            If rbWindows.Checked Then .Properties("Integrated Security").Value = "SSPI"

            .Properties("User ID").Value = sisUserID
            .Properties("Password").Value = sisPassword

            .Open() 'open the connection
        End With

        ' Same primary-key lookup as in getDefChkMaster, but keyed on cmbDetail.Text and applied
        ' to chkDetail.
        With Cmd
            .ActiveConnection = Cnn
            .CommandText = "sp_pkeys" 'stored procedure name 
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc 'command type

            Prm = .CreateParameter("table_name", _
            ADODB.DataTypeEnum.adVarChar, _
            ADODB.ParameterDirectionEnum.adParamInput, _
            Len(cmbDetail.Text), _
            cmbDetail.Text) 'stored procedure input parameter

            .Parameters.Append(Prm) 'add more parameters

            Rst = .Execute 'run the comand

        End With

        ' Matches are by exact item text, so a column listed under a different spelling is not
        ' checked.
        While Not Rst.EOF

            For ITC = 0 To (chkDetail.Items.Count - 1)

                If chkDetail.Items.Item(ITC) = Rst.Fields("Column_Name").Value Then
                    chkDetail.SetItemChecked(ITC, True)
                End If

            Next

            Rst.MoveNext()

        End While

        Rst.Close()
        Cnn.Close()
        Rst = Nothing
        Cnn = Nothing

        ' The second pass uses a separate connection because the first one was closed and released
        ' above.
        Cnnn = New ADODB.Connection
        Cmmd = New ADODB.Command
        RsDetail = New ADODB.Recordset

        With Cnnn
            .Provider = "SQLOLEDB.1" 'pointing to SQL Server

            .Properties("Data Source").Value = sisDataSource
            .Properties("Initial Catalog").Value = sisDatabase
            If rbWindows.Checked Then .Properties("Integrated Security").Value = "SSPI"

            .Properties("User ID").Value = sisUserID
            .Properties("Password").Value = sisPassword

            .Open() 'open the connection
        End With

        With Cmmd
            .ActiveConnection = Cnnn
            .CommandText = "sp_fkeys" 'stored procedure name 
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc 'command type

            Prm = .CreateParameter("pktable_name", _
            ADODB.DataTypeEnum.adVarChar, _
            ADODB.ParameterDirectionEnum.adParamInput, _
            Len(cmbMaster.Text), _
            cmbMaster.Text) 'stored procedure input parameter

            .Parameters.Append(Prm) 'add more parameters

            RsDetail = .Execute 'run the comand

        End With

        ' sp_fkeys for the master returns links from every referencing table, so rows are filtered
        ' to those whose FKTable_Name is the selected detail table.
        While Not RsDetail.EOF

            For ITC2 = 0 To (chkDetail.Items.Count - 1)

                ' Example: master Orders, detail OrderLines, with OrderLines.OrderID referencing
                ' Orders; the row with FKTable_Name OrderLines and FKColumn_Name OrderID checks
                ' the OrderID item.
                If RsDetail.Fields("FKTable_Name").Value = (cmbDetail.Text) Then
                    If chkDetail.Items.Item(ITC2) = RsDetail.Fields("FKColumn_Name").Value Then
                        chkDetail.SetItemChecked(ITC2, True)
                    End If
                End If

            Next

            RsDetail.MoveNext()

        End While

        RsDetail.Close()
        Cnnn.Close()
        RsDetail = Nothing
        Cnnn = Nothing

    End Sub

    ''' <summary>
    ''' Switching to Master mode clears MD, unchecks Detail and refills the layout list for the
    ''' current Entry or View choice.
    ''' </summary>
    Private Sub rbMaster_CheckedChanged(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) Handles rbMaster.CheckedChanged

        ' CheckedChanged also fires on unchecking, so the body runs only when this button becomes
        ' checked.
        If rbMaster.Checked = True Then

            MD = False
            rbDetail.Checked = False

            ' If neither Entry nor View is checked, the layout list is left as it is.
            If rbEntry.Checked = True Then

                cmbLayout.Items.Clear()
                cmbLayout.Items.Add("")
                cmbLayout.Items.Add("Classic - Trim")
                cmbLayout.Items.Add("Classic - Wide")
                cmbLayout.Items.Add("Delux - Trim")
                cmbLayout.Items.Add("Delux - Wide")

                ' Master entry offers one grid layout that the Detail list below does not include.
                cmbLayout.Items.Add("ZenveRen Grid")

                cmbLayout.Items.Add("Spirit - Trim")
                cmbLayout.Items.Add("Spirit - Wide")

            ElseIf rbView.Checked = True Then

                cmbLayout.Items.Clear()
                cmbLayout.Items.Add("")
                cmbLayout.Items.Add("Standard")

            End If

            ' CleanUp runs after the list is rebuilt, whichever layout branch was taken.
            Call CleanUp()

        End If

    End Sub

    ''' <summary>
    ''' Mirrors rbMaster_CheckedChanged for Detail mode: sets MD to True and offers the Detail
    ''' layout set.
    ''' </summary>
    Private Sub rbDetail_CheckedChanged(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) Handles rbDetail.CheckedChanged

        If rbDetail.Checked = True Then

            MD = True
            rbMaster.Checked = False

            If rbEntry.Checked = True Then

                cmbLayout.Items.Clear()
                cmbLayout.Items.Add("")
                cmbLayout.Items.Add("Classic - Trim")
                cmbLayout.Items.Add("Classic - Wide")
                cmbLayout.Items.Add("Delux - Trim")
                cmbLayout.Items.Add("Delux - Wide")

                cmbLayout.Items.Add("Spirit - Trim")
                cmbLayout.Items.Add("Spirit - Wide")

            ElseIf rbView.Checked = True Then

                cmbLayout.Items.Clear()
                cmbLayout.Items.Add("")
                cmbLayout.Items.Add("Standard")
                ' Detail view offers a second layout beyond the Standard one that Master view
                ' offers.
                cmbLayout.Items.Add("Super")

            End If

            Call CleanUp()

        End If

    End Sub

    ''' <summary>
    ''' For the selected master table, finds which of its columns are foreign keys to any table in
    ''' cmbMaster, and marks those rows in arrTable with the referenced table and column.
    ''' </summary>
    Private Sub getFKey()

        Dim Cnn As Connection
        Dim Cmd As ADODB.Command
        Dim Prm As Parameter
        Dim Rst As Recordset

        ' Each table in cmbMaster is queried in turn as the referenced table, with a new
        ' connection opened and closed per table.
        For z = 0 To cmbMaster.Items.Count - 1

            Cnn = New ADODB.Connection
            Cmd = New ADODB.Command
            Rst = New ADODB.Recordset

            With Cnn
                .Provider = "SQLOLEDB.1" 'pointing to SQL Server

                .Properties("Data Source").Value = sisDataSource
                .Properties("Initial Catalog").Value = sisDatabase
                If rbWindows.Checked Then .Properties("Integrated Security").Value = "SSPI"

                .Properties("User ID").Value = sisUserID
                .Properties("Password").Value = sisPassword

                .Open() 'open the connection
            End With

            With Cmd
                .ActiveConnection = Cnn
                .CommandText = "sp_fkeys" 'stored procedure name 
                .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc 'command type

                ' Prefixing with "" turns the list item into a string, so Len and the parameter
                ' value work on text.
                Prm = .CreateParameter("@pktable_name", _
                ADODB.DataTypeEnum.adVarChar, _
                ADODB.ParameterDirectionEnum.adParamInput, _
                Len("" & cmbMaster.Items(z)), _
                "" & cmbMaster.Items(z)) 'stored procedure input parameter

                .Parameters.Append(Prm) 'add more parameters

                Rst = .Execute 'run the comand

            End With

            ' Only columns 0 to limit - 1 of arrTable are scanned; limit must not exceed the
            ' array's second dimension or indexing fails.
            While Not Rst.EOF

                For x = 0 To (limit - 1)

                    ' The inner loop runs exactly once per column, so each recordset row is
                    ' compared once with each arrTable column.
                    For y = 0 To 0

                        If arrTable(0, x) = Rst.Fields("FKColumn_Name").Value Then
                            ' Rows are kept only when the referencing table is the one selected in
                            ' cmbMaster.Text, not the table currently being queried.
                            If Rst.Fields("FKTable_Name").Value = cmbMaster.Text Then

                                ' Example: Orders.CustomerID references Customers.ID; when z
                                ' reaches Customers, the matching column gets "Yes" in row 6,
                                ' Customers in row 7 and ID in row 8.
                                arrTable(6, x) = "Yes"
                                arrTable(7, x) = Rst.Fields("PKTable_Name").Value
                                arrTable(8, x) = Rst.Fields("PKColumn_Name").Value

                            End If
                        End If

                    Next

                Next

                Rst.MoveNext()

            End While

            Rst.Close()
            Cnn.Close()
            Rst = Nothing
            Cnn = Nothing

        Next

    End Sub

    ''' <summary>
    ''' Same scan as getFKey, applied to the selected detail table: rows come from each table in
    ''' cmbMaster and results are written to arrDetail, bounded by limitDetail.
    ''' </summary>
    Private Sub getDetFKey()

        Dim Cnn As Connection
        Dim Cmd As ADODB.Command
        Dim Prm As Parameter
        Dim Rst As Recordset

        For z = 0 To cmbMaster.Items.Count - 1

            Cnn = New ADODB.Connection
            Cmd = New ADODB.Command
            Rst = New ADODB.Recordset

            With Cnn
                .Provider = "SQLOLEDB.1" 'pointing to SQL Server

                .Properties("Data Source").Value = sisDataSource
                .Properties("Initial Catalog").Value = sisDatabase
                If rbWindows.Checked Then .Properties("Integrated Security").Value = "SSPI"

                .Properties("User ID").Value = sisUserID
                .Properties("Password").Value = sisPassword

                .Open() 'open the connection
            End With

            With Cmd
                .ActiveConnection = Cnn
                .CommandText = "sp_fkeys" 'stored procedure name 
                .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc 'command type

                Prm = .CreateParameter("@pktable_name", _
                ADODB.DataTypeEnum.adVarChar, _
                ADODB.ParameterDirectionEnum.adParamInput, _
                Len("" & cmbMaster.Items(z)), _
                "" & cmbMaster.Items(z)) 'stored procedure input parameter

                .Parameters.Append(Prm) 'add more parameters

                Rst = .Execute 'run the comand

            End With

            While Not Rst.EOF

                ' arrDetail row 0 must hold the detail column names for the comparison below to
                ' match.
                For x = 0 To (limitDetail - 1)

                    For y = 0 To 0

                        If arrDetail(0, x) = Rst.Fields("FKColumn_Name").Value Then
                            ' Keeps only links whose referencing table is the one chosen in
                            ' cmbDetail.
                            If Rst.Fields("FKTable_Name").Value = cmbDetail.Text Then

                                arrDetail(6, x) = "Yes"
                                arrDetail(7, x) = Rst.Fields("PKTable_Name").Value
                                arrDetail(8, x) = Rst.Fields("PKColumn_Name").Value

                            End If
                        End If

                    Next

                Next

                Rst.MoveNext()

            End While

            Rst.Close()
            Cnn.Close()
            Rst = Nothing
            Cnn = Nothing

        Next

    End Sub

    ''' <summary>
    ''' This handler does not test Checked, so it also runs when Entry is unchecked; switching
    ''' between Entry and View runs this body and rbView's body.
    ''' </summary>
    Private Sub rbEntry_CheckedChanged(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) Handles rbEntry.CheckedChanged

        ' The layout list is emptied here and refilled only when Master or Detail is checked
        ' again.
        cmbLayout.Items.Clear()

        ' Unchecking both mode buttons forces a fresh Master or Detail choice after an Entry/View
        ' change; their own handlers do nothing when unchecked.
        If rbMaster.Checked = True Then rbMaster.Checked = False
        If rbDetail.Checked = True Then rbDetail.Checked = False
        ' Tables are reloaded only when both a server and a database have been entered; the wait
        ' cursor covers the load.
        If txtServer.Text <> String.Empty And cmbDatabase.Text <> String.Empty Then

            Me.Cursor = Cursors.WaitCursor
            Call PopulateTable()
            Me.Cursor = Cursors.Default

        End If

        ' CleanUp runs whether or not the tables were reloaded.
        Call CleanUp()

    End Sub

    ''' <summary>
    ''' Same steps as rbEntry_CheckedChanged, also run on both checking and unchecking.
    ''' </summary>
    Private Sub rbView_CheckedChanged(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) Handles rbView.CheckedChanged
        cmbLayout.Items.Clear()

        If rbMaster.Checked = True Then rbMaster.Checked = False
        If rbDetail.Checked = True Then rbDetail.Checked = False
        If txtServer.Text <> String.Empty And cmbDatabase.Text <> String.Empty Then

            Me.Cursor = Cursors.WaitCursor
            Call PopulateTable()
            Me.Cursor = Cursors.Default

        End If

        Call CleanUp()

    End Sub

    ''' <summary>
    ''' Makes the label's link area clickable and wires its click handler at run time.
    ''' </summary>
    Public Sub InitializeMyLinkLabel()

        LinkLabel1.AutoSize = True
        ' The link covers characters 0 to 15 of the label text; the link data holds the address to
        ' open.
        LinkLabel1.Links.Add(0, 16, "www.codegen-tools.example")

        ' The handler is added with AddHandler rather than Handles, so each call of this method
        ' adds one more subscription.
        AddHandler LinkLabel1.LinkClicked, AddressOf _
           LinkLabel1_LinkClicked
        Me.Controls.Add(LinkLabel1)

    End Sub

    ''' <summary>
    ''' Marks the clicked link as visited, then passes its stored data to the shell, which opens it
    ''' with the default browser.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, _
         ByVal e As LinkLabelLinkClickedEventArgs)

        ' Mark the link as visited. 
        LinkLabel1.Links( _
         LinkLabel1.Links.IndexOf(e.Link)).Visited = True

        ' Start the default Web browser. 
        System.Diagnostics.Process.Start(e.Link.LinkData.ToString())

    End Sub

    ''' <summary>
    ''' Enables and colours the login and user fields for SQL Server sign-in and shrinks both
    ''' connect buttons to small "&gt;&gt;" buttons beside the fields. The body does not test
    ''' Checked, so it runs whenever this button's state changes.
    ''' </summary>
    Private Sub rbSQLServer_CheckedChanged(ByVal sender As System.Object, _
                                            ByVal e As System.EventArgs) Handles rbSQLServer.CheckedChanged
        Label2.Enabled = True
        Label3.Enabled = True
        lblUser.Enabled = True
        lblPasswd.Enabled = True

        txtLogin.Enabled = True
        txtLogin.BackColor = System.Drawing.Color.PapayaWhip

        txtLoginPwd.Enabled = True
        txtLoginPwd.BackColor = System.Drawing.Color.PapayaWhip

        txtUser.Enabled = True
        txtUser.BackColor = System.Drawing.Color.PapayaWhip

        txtPasswd.Enabled = True
        txtPasswd.BackColor = System.Drawing.Color.PapayaWhip

        ' Both buttons get the same location and size; they are expected to sit in different
        ' containers.
        btnServerLogin.Location = New System.Drawing.Point(120, 61)
        btnServerLogin.Size = New System.Drawing.Size(24, 20)

        Label2.Text = "Login"
        Label3.Text = "Password"
        btnServerLogin.Text = ">>"

        btnDatabase.Location = New System.Drawing.Point(120, 61)
        btnDatabase.Size = New System.Drawing.Size(24, 20)

        btnDatabase.Text = ">>"
        lblUser.Text = "User"
        lblPasswd.Text = "Password"

    End Sub

    ''' <summary>
    ''' Reverses the SQL Server layout: greys out and disables the login fields and widens both
    ''' connect buttons to full-width labelled buttons, since no credentials are typed in this mode.
    ''' </summary>
    Private Sub rbWindows_CheckedChanged(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) Handles rbWindows.CheckedChanged
        Label2.Enabled = False
        Label3.Enabled = False
        lblUser.Enabled = False
        lblPasswd.Enabled = False

        txtLogin.Enabled = False
        txtLogin.BackColor = System.Drawing.Color.LightGray

        txtLoginPwd.Enabled = False
        txtLoginPwd.BackColor = System.Drawing.Color.LightGray

        txtUser.Enabled = False
        txtUser.BackColor = System.Drawing.Color.LightGray

        txtPasswd.Enabled = False
        txtPasswd.BackColor = System.Drawing.Color.LightGray

        ' At x = 8 and width 136 the button spans the space where the login fields and the small
        ' button were.
        btnServerLogin.Location = New System.Drawing.Point(8, 61)
        btnServerLogin.Size = New System.Drawing.Size(136, 20)

        Label2.Text = ""
        Label3.Text = ""
        btnServerLogin.Text = "Connect Server >>"

        btnDatabase.Location = New System.Drawing.Point(8, 61)
        btnDatabase.Size = New System.Drawing.Size(136, 20)

        btnDatabase.Text = "Connect Database >>"
        lblUser.Text = ""
        lblPasswd.Text = ""

    End Sub

    ''' <summary>
    ''' Both option handlers set StoredProc from their own state, so the flag is correct whichever
    ''' of the two events runs last.
    ''' </summary>
    Private Sub rbStatement_CheckedChanged(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) Handles rbStatement.CheckedChanged
        If rbStatement.Checked = True Then StoredProc = False Else StoredProc = True
    End Sub

    ''' <summary>
    ''' True means stored procedures are generated; False means inline statements.
    ''' </summary>
    Private Sub rbStoredProc_CheckedChanged(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) Handles rbStoredProc.CheckedChanged
        If rbStoredProc.Checked = True Then StoredProc = True Else StoredProc = False
    End Sub

    ''' <summary>
    ''' The tooltip is set on each hover; it explains the two back-end options, statement or stored
    ''' procedure.
    ''' </summary>
    Private Sub SQLHelp_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles SQLHelp.MouseHover
        ToolTip.SetToolTip(SQLHelp, "SQL Back-End Operation of Insert and Update......" _
                                     & VB.vbNewLine & VB.vbNewLine _
                                        & "STATEMENT: SQL code within VB.NET code" & VB.vbNewLine _
                                        & "PROCEDURE: SQL Stored-Procedure in seperate .sql files" _
                                        & VB.vbNewLine & "- to be manually executed into the SQL Server through " _
                                        & VB.vbNewLine & "'Query Analyzer' OR 'Enterprise Manager'")
    End Sub

    ''' <summary>
    ''' The tooltip is assigned only in Entry plus Detail mode with the matching layout selected;
    ''' otherwise any text set earlier remains.
    ''' </summary>
    Private Sub PBHelp_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PBHelp.MouseHover
        If rbEntry.Checked And rbDetail.Checked And cmbLayout.SelectedItem = "Classic Plus - Trim" Then
            ToolTip.SetToolTip(PBHelp, "For better performance:" _
                            & VB.vbCr & VB.vbCr _
                            & "It is highly recommeded to have a 'Auto-Numbered' field as 1st field in the Detail-Table." _
                            & VB.vbCr & VB.vbCr _
                            & "'Auto-Numbered' field should not necessarily be the Primary-Key field. If there is no " _
                            & "'Auto-Numbered' field, ZenveRen will still generate a code that works quite well, but " _
                            & "with 'Auto-Numbered' field ZenveRen will generate different code, which does not compromise " _
                            & "on performance." _
                            & VB.vbCr & VB.vbCr _
                            & "To see the difference, generate code with as well as without " _
                            & "1st key as 'Auto-Numbered' field.")
        End If
        ' Same text for the wide variant of the layout, so both variants show the same advice.
        If rbEntry.Checked And rbDetail.Checked And cmbLayout.SelectedItem = "Classic Plus - Wide" Then
            ToolTip.SetToolTip(PBHelp, "For better performance:" _
                            & VB.vbCr & VB.vbCr _
                            & "It is highly recommeded to have a 'Auto-Numbered' field as 1st field in the Detail-Table." _
                            & VB.vbCr & VB.vbCr _
                            & "'Auto-Numbered' field should not necessarily be the Primary-Key field. If there is no " _
                            & "'Auto-Numbered' field, ZenveRen will still generate a code that works quite well, but " _
                            & "with 'Auto-Numbered' field ZenveRen will generate different code, which does not compromise " _
                            & "on performance." _
                            & VB.vbCr & VB.vbCr _
                            & "To see the difference, generate code with as well as without " _
                            & "1st key as 'Auto-Numbered' field.")
        End If
    End Sub

End Class
