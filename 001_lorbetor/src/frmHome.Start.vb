' Handles the start-up and connection side of the main form. On load it checks that the required
' image and template files exist, restores saved connection settings, and, when swCopy is "1",
' keeps a trial-day count in several registry values. The text boxes copy the server, user and
' password into the shared sis fields as they are typed. The server button then lists databases,
' and the database button lists tables (and views, when chosen) through PopulateTable. Each
' listing opens its own ADO connection from those fields and closes it. BrushUp and CleanUp reset
' the shared table arrays and selection controls.
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports System.IO
Partial Public Class frmHome
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Drops every shared master/detail array and search field, then resets the controls through
    ''' CleanUp, so a following selection starts from empty state.
    ''' </summary>
    Private Sub BrushUp()
        arrTable = Nothing
        arrDisp = Nothing
        arrDetail = Nothing
        arrTablePKey = Nothing
        arrDetailPKey = Nothing
        seekField = Nothing
        seekFieldDetail = Nothing
        CleanUp()
    End Sub

    ''' <summary>
    ''' Resets the layout and master/detail selectors to a blank state and zeroes limit and
    ''' limitDetail. The detail side and Generate stay disabled until a later selection enables them
    ''' again.
    ''' </summary>
    Private Sub CleanUp()
        Me.cmbLayout.Text = String.Empty
        Me.cmbLayout.Refresh()

        Me.cmbDetail.Enabled = False

        Me.cmbMaster.Text = String.Empty
        Me.cmbDetail.Text = String.Empty
        Me.chkMaster.Items.Clear()

        Me.chkDetail.Items.Clear()
        Me.btnClearAllD.Enabled = False
        Me.btnSelectAllD.Enabled = False
        Me.lblL.Visible = False
        Me.btnGenerate.Enabled = False

        limit = 0
        limitDetail = 0
    End Sub

    Private Sub btnDirectory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDirectory.Click
        Dim p As New frmDirectory
        ' Owning the dialog puts it in OwnedForms, which btnExit_Click walks before ending the
        ' process.
        Me.AddOwnedForm(p)
        p.ShowDialog()
        p.Dispose()
        ' Mono raises no Activated when the dialog closes, so the chosen folder is shown here.
        frmHome_Activated(Me, EventArgs.Empty)
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Cursor = Cursors.WaitCursor
        ' Booleans go to the settings store as text. frmHome_Load reads them back with CBool,
        ' using each button's current state as the default.
        SaveSetting("ZenveRen", "Settings", "SQLAuth", Me.rbSQLServer.Checked)
        SaveSetting("ZenveRen", "Settings", "WinAuth", Me.rbWindows.Checked)
        SaveSetting("ZenveRen", "Settings", "Statement", Me.rbStatement.Checked)
        SaveSetting("ZenveRen", "Settings", "Procedure", Me.rbStoredProc.Checked)
        Cursor = Cursors.Default

        ' Message boxes are owned by this form and never disposed; left to the finalizers that End
        ' runs after GDI+ is gone, they end the process in a fatal exception.
        For Each owned As Form In Me.OwnedForms
            owned.Dispose()
        Next
        End
    End Sub

    Private Sub txtServer_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtServer.TextChanged
        ' Late-bound read of the sender's Text. Every keystroke updates the server name used by
        ' the next connection.
        sisDataSource = CStr(sender.text)
    End Sub

    Private Sub btnServerLogin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnServerLogin.Click
        Cursor = Cursors.WaitCursor
        ' The database list is built from the sis fields as they stand. The server and login are
        ' saved even when the listing fails.
        getSQLDatabases()
        SaveSetting("ZenveRen", "Settings", "Server", txtServer.Text)
        SaveSetting("ZenveRen", "Settings", "Login", txtLogin.Text)
        Cursor = Cursors.Default
        cmbDatabase.Focus()
    End Sub

    ''' <summary>
    ''' Fills cmbMaster with the names of the objects in sisDatabase. On success, execution runs on
    ''' into errHAndler with Err.Number 0, so nothing is shown.
    ''' </summary>
    Private Sub PopulateTable()

        On Error GoTo errHAndler
        Me.cmbMaster.Items.Clear()

        Dim cnADO2 As New ADODB.Connection
        Dim cmd As New ADODB.Command

        Dim rsTable As New ADODB.Recordset

        cnADO2.Provider = "SQLOLEDB.1"
        ' The source, catalog and credentials come from the shared fields, which the TextChanged
        ' and SelectedIndexChanged handlers keep in step with the controls.
        cnADO2.Properties("Data Source").Value = sisDataSource
        cnADO2.Properties("Initial Catalog").Value = sisDatabase

        ' Integrated security is added only for Windows authentication. User ID and Password are
        ' set in both cases.
        If rbWindows.Checked Then cnADO2.Properties("Integrated Security").Value = "SSPI"
        cnADO2.Properties("User ID").Value = sisUserID
        cnADO2.Properties("Password").Value = sisPassword

        cnADO2.Open()

        cmd.ActiveConnection = cnADO2

        ' xtype 'U' selects user tables and 'V' views, so rbView widens the list to include views.
        ' Both queries sort by name.
        If Me.rbView.Checked Then
            cmd.CommandText = "SELECT TOP 100 PERCENT name as TableName FROM sysobjects  WHERE sysobjects.xtype = 'U' OR sysobjects.xtype = 'V' ORDER BY sysobjects.name"
        ElseIf Me.rbView.Checked = False Then
            cmd.CommandText = "SELECT TOP 100 PERCENT name as TableName FROM sysobjects  WHERE sysobjects.xtype = 'U' ORDER BY sysobjects.name"
        End If

        cmd.CommandType = ADODB.CommandTypeEnum.adCmdText

        rsTable = cmd.Execute()

        ' Each row adds one name. An empty result leaves cmbMaster empty, because it was cleared
        ' on entry.
        While rsTable.EOF = False

            Me.cmbMaster.Items.Add(rsTable.Fields("TableName").Value)
            rsTable.MoveNext()

        End While

        rsTable.Close()
        cnADO2.Close()

        rsTable = Nothing
        cnADO2 = Nothing

errHAndler:
        ' Error -2147467259 is shown to the user. Any error ends the listing, so a connection that
        ' failed is never read.
        Select Case Err.Number
            Case -2147467259
                MsgBox(Err.Description, MsgBoxStyle.Critical, "ZenveRen")
        End Select
        Exit Sub

    End Sub

    ''' <summary>
    ''' Connects to the master catalog, so databases can be listed before any database is chosen.
    ''' sp_databases returns one row per database, and its database_name column fills cmbDatabase.
    ''' </summary>
    Private Sub getSQLDatabases()
        On Error GoTo errHAndler
        Me.cmbDatabase.Items.Clear()

        Dim cnADO2 As New ADODB.Connection
        Dim cmd As New ADODB.Command
        Dim rsDatabase As New ADODB.Recordset

        cnADO2.Provider = "SQLOLEDB.1"
        cnADO2.Properties("Data Source").Value = sisDataSource
        cnADO2.Properties("Initial Catalog").Value = "master"

        If rbWindows.Checked Then cnADO2.Properties("Integrated Security").Value = "SSPI"
        cnADO2.Properties("User ID").Value = sisUserID
        cnADO2.Properties("Password").Value = sisPassword
        cnADO2.Open()

        cmd.ActiveConnection = cnADO2
        cmd.CommandText = "sp_databases"
        cmd.CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
        rsDatabase = cmd.Execute()

        While rsDatabase.EOF = False
            cmbDatabase.Items.Add(rsDatabase.Fields("database_name").Value)
            rsDatabase.MoveNext()
        End While

        rsDatabase.Close()
        cnADO2.Close()

        rsDatabase = Nothing
        cnADO2 = Nothing

errHAndler:
        ' Only error -2147467259 produces a message. Any other failure leaves the list short or
        ' empty without notice.
        Select Case Err.Number
            Case -2147467259
                MsgBox(Err.Description, MsgBoxStyle.Critical, "ZenveRen")
        End Select
        Exit Sub

    End Sub

    Private Sub cmbDatabase_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDatabase.SelectedIndexChanged
        ' Runs both on user selection and when frmHome_Load assigns SelectedItem. PopulateTable
        ' depends on this for its catalog.
        sisDatabase = CStr(sender.text)
    End Sub

    Private Sub btnDatabase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDatabase.Click
        Cursor = Cursors.WaitCursor
        ' PopulateTable reads sisDatabase, so a database must be selected first, or the connection
        ' uses whatever catalog value was last set.
        PopulateTable()

        ' The name is stored, so frmHome_Load restores the same database wherever it is listed.
        SaveSetting("ZenveRen", "Settings", "Database", Me.cmbDatabase.Text)

        SaveSetting("ZenveRen", "Settings", "User", Me.txtUser.Text)
        SaveSetting("ZenveRen", "Settings", "SQLAuth", Me.rbSQLServer.Checked)
        SaveSetting("ZenveRen", "Settings", "WinAuth", Me.rbWindows.Checked)
        SaveSetting("ZenveRen", "Settings", "Statement", Me.rbStatement.Checked)
        SaveSetting("ZenveRen", "Settings", "Procedure", Me.rbStoredProc.Checked)
        Cursor = Cursors.Default

        ' Switches the form to the master-table side after the tables have been listed.
        Me.rbMaster.Checked = True

    End Sub

    Private Sub txtUser_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUser.TextChanged
        sisUserID = CStr(sender.text)
    End Sub

    Private Sub txtPasswd_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPasswd.TextChanged
        sisPassword = CStr(sender.text)
    End Sub

    Private Sub frmHome_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' FileList runs first and ends the process if any required file is absent, before any
        ' settings are read.
        FileList()
        InitializeMyLinkLabel()
        lblL.Visible = False
        PBHelp.Visible = False

        txtServer.Text = GetSetting("ZenveRen", "Settings", "Server", "")
        txtLogin.Text = GetSetting("ZenveRen", "Settings", "Login", "")

        ' Databases, the saved database and the authentication and command-type choices are
        ' restored only for a real server name, not blank, all spaces or the placeholder text.
        If txtServer.Text <> String.Empty And Trim(txtServer.Text) <> "" And txtServer.Text <> "[Server Name]" Then
            getSQLDatabases()
            ' The database is restored by its saved name. Selecting it raises SelectedIndexChanged,
            ' which sets sisDatabase. A name no longer listed leaves nothing selected.
            cmbDatabase.SelectedItem = GetSetting("ZenveRen", "Settings", "Database", "")
            ' Each saved value is text such as "True". When no value is stored, the current
            ' checked state is returned and kept.
            rbSQLServer.Checked = CBool(GetSetting("ZenveRen", "Settings", "SQLAuth", CStr(rbSQLServer.Checked)))
            rbWindows.Checked = CBool(GetSetting("ZenveRen", "Settings", "WinAuth", CStr(rbWindows.Checked)))
            rbStatement.Checked = CBool(GetSetting("ZenveRen", "Settings", "Statement", CStr(rbStatement.Checked)))
            rbStoredProc.Checked = CBool(GetSetting("ZenveRen", "Settings", "Procedure", CStr(rbStoredProc.Checked)))
        End If
        txtUser.Text = GetSetting("ZenveRen", "Settings", "User", "")

        ' An empty server box gets the placeholder, which the check above treats as no server.
        If txtServer.Text = String.Empty Then txtServer.Text = "[Server Name]"

        txtPath.Text = GetSetting("ZenveRen", "Settings", "Path", "")

        ' txtDirPath is set only from a saved path. With no saved path, it keeps its earlier value
        ' and the box shows the placeholder prompt.
        If txtPath.Text = String.Empty Then
            Me.txtPath.Text = "[Path of  the FOLDER to SAVE code files]   [Step 9]"
        Else : txtDirPath = txtPath.Text
        End If

        cmbDetail.Enabled = False
        btnClearAllD.Enabled = False
        btnSelectAllD.Enabled = False
        ' The trial count below runs only when swCopy is "1". Otherwise loading ends here.
        If swCopy = "1" Then

            ' Each part of the current time (day, month, year, hour, minute) is written under a
            ' different registry key with its own fixed offset added. A separate value holds the
            ' day counter.
            RegEntryDD = "Software\Microsoft\Internet Explorer\Security\Base"
            RegDD = (DatePart(DateInterval.Day, System.DateTime.Now) + 7512369847)

            RegEntryMM = "configfile\shell\Edit"
            RegMM = (DatePart(DateInterval.Month, System.DateTime.Now) + 9135648645)

            RegEntryYY = "Software\DefaultIcon"
            RegYY = (DatePart(DateInterval.Year, System.DateTime.Now) + 8741236985)

            RegEntryHH = "AppEvents\EventLabels\Search"
            RegHH = (DatePart(DateInterval.Hour, System.DateTime.Now) + 4236987053)

            RegEntryMin = ".DEFAULT\Keyboard Layout\Sequence"
            RegMin = (DatePart(DateInterval.Minute, System.DateTime.Now) + 8745136847)

            RegEntryDay = "Software\ODBC\ODBC.INI\Connect"
            RegDay = 1523954813

            ' RegCount goes up for every key opened and down for every key that has to be created,
            ' so after the six blocks it equals the number of keys that already existed.
            RegCount = 0

            On Error GoTo 0
            On Error GoTo 12
            ' If the key is missing, OpenSubKey returns Nothing and GetValue raises error 91. The
            ' handler creates the key and writes the current value, and Resume Next continues with
            ' the repeated read, which now finds that value.
            RegKeyDD = Registry.LocalMachine.OpenSubKey(RegEntryDD)
            RegCount = RegCount + 1
            chkDD = RegKeyDD.GetValue("Max")
            chkDD = RegKeyDD.GetValue("Max")
            ' Subtracting the offset that was added on write recovers the stored day of the month.
            chkDD = chkDD - 7512369847

            RegKeyDD.Close()

12:         Select Case Err.Number
                Case 91
                    RegKeyDD = Registry.LocalMachine.CreateSubKey(RegEntryDD)
                    RegCount = RegCount - 1
                    RegKeyDD.SetValue("Max", RegDD)

            End Select
            Resume Next

            On Error GoTo 0
            On Error GoTo 13
            RegKeyMM = Registry.ClassesRoot.OpenSubKey(RegEntryMM)
            RegCount = RegCount + 1
            chkMM = RegKeyMM.GetValue("Address")
            chkMM = RegKeyMM.GetValue("Address")
            chkMM = chkMM - 9135648645

            RegKeyMM.Close()

13:         Select Case Err.Number
                Case 91
                    RegKeyMM = Registry.ClassesRoot.CreateSubKey(RegEntryMM)
                    RegCount = RegCount - 1
                    RegKeyMM.SetValue("Address", RegMM)
            End Select
            Resume Next

            On Error GoTo 0
            On Error GoTo 14
            RegKeyYY = Registry.CurrentConfig.OpenSubKey(RegEntryYY)
            RegCount = RegCount + 1
            chkYY = RegKeyYY.GetValue("MaxPixels")
            chkYY = RegKeyYY.GetValue("MaxPixels")
            chkYY = chkYY - 8741236985
            RegKeyYY.Close()
            ' Rebuilds the date of the previous run from the stored month, day and year. Month 3,
            ' day 7 and year 2024 give "March 7,  2024", parsed by DateValue.
            chkDate = DateValue(MonthName(chkMM, False) & " " & chkDD & ",  " & chkYY)

14:         Select Case Err.Number
                Case 91
                    RegKeyYY = Registry.CurrentConfig.CreateSubKey(RegEntryYY)
                    RegCount = RegCount - 1
                    RegKeyYY.SetValue("MaxPixels", RegYY)
            End Select
            Resume Next

            On Error GoTo 0
            On Error GoTo 15
            RegKeyHH = Registry.CurrentUser.OpenSubKey(RegEntryHH)
            RegCount = RegCount + 1
            chkHH = RegKeyHH.GetValue("TimeOut")
            chkHH = RegKeyHH.GetValue("TimeOut")
            chkHH = chkHH - 4236987053
            RegKeyHH.Close()

15:         Select Case Err.Number
                Case 91
                    RegKeyHH = Registry.CurrentUser.CreateSubKey(RegEntryHH)
                    RegCount = RegCount - 1
                    RegKeyHH.SetValue("TimeOut", RegHH)
            End Select
            Resume Next

            On Error GoTo 0
            On Error GoTo 16
            RegKeyMin = Registry.Users.OpenSubKey(RegEntryMin)
            RegCount = RegCount + 1
            chkMin = RegKeyMin.GetValue("Limit")
            chkMin = RegKeyMin.GetValue("Limit")
            chkMin = chkMin - 8745136847
            RegKeyMin.Close()
            ' The stored hour and minute are combined, then re-parsed through HH:mm:ss, so chkTime
            ' carries only a time of day.
            chkTime = CDate(chkHH & ":" & chkMin & ":00")
            chkTime = CDate(chkTime.ToString("HH:mm:ss"))

16:         Select Case Err.Number
                Case 91
                    RegKeyMin = Registry.Users.CreateSubKey(RegEntryMin)
                    RegCount = RegCount - 1
                    RegKeyMin.SetValue("Limit", RegMin)
            End Select
            Resume Next

            On Error GoTo 0
            On Error GoTo 17
            RegKeyDay = Registry.LocalMachine.OpenSubKey(RegEntryDay)
            RegCount = RegCount + 1
            chkDay = RegKeyDay.GetValue("DriverType")
            chkDay = RegKeyDay.GetValue("DriverType")
            ' On a first run the counter written above minus this constant gives 1. If any earlier
            ' key already existed, the written value gives 10, which is over the limit checked
            ' next.
            chkDay = chkDay - 1523954812
            RegKeyDay.Close()

17:         Select Case Err.Number
                Case 91
                    RegKeyDay = Registry.LocalMachine.CreateSubKey(RegEntryDay)
                    RegCount = RegCount - 1
                    ' RegCount above zero means some keys survived while the counter key was
                    ' missing.
                    If RegCount > 0 Then
                        RegKeyDay.SetValue("DriverType", 1523954822)
                    Else : RegKeyDay.SetValue("DriverType", RegDay)
                    End If
            End Select
            Resume Next

            ' Checks the stored count before today's increment, so an already expired count ends
            ' the process without rewriting anything.
            If chkDay > 9 Then
                MsgBox("Trial period expired!! Please buy ZenveRen", _
                    16, "ZenveRen Trial")
                End
            End If

            x = 0
            ' A different date adds the absolute number of days between runs; the next line
            ' negates a negative difference. On the same date, a current time earlier than the
            ' stored time adds 1. These strings compare correctly because HH:mm:ss is fixed-width,
            ' so 09:00:00 sorts before 14:30:00.
            If System.DateTime.Now.ToString("d") <> chkDate.ToString("d") Then
                x = DateDiff(DateInterval.Day, chkDate, System.DateTime.Now)
                If x < 0 Then x = x - x - x
            Else
                If System.DateTime.Now.ToString("HH:mm:ss") < chkTime.ToString("HH:mm:ss") Then _
                x = 1
            End If
            chkDay = chkDay + x

            ' Every value is rewritten with the current time and offsets, so the next start
            ' measures from this run. Each key is opened with True for write access.
            RegKeyDD = Registry.LocalMachine.OpenSubKey(RegEntryDD, True)
            RegKeyDD.SetValue("Max", DatePart(DateInterval.Day, System.DateTime.Now) + 7512369847)
            RegKeyDD.Close()

            RegKeyMM = Registry.ClassesRoot.OpenSubKey(RegEntryMM, True)
            RegKeyMM.SetValue("Address", DatePart(DateInterval.Month, System.DateTime.Now) + 9135648645)
            RegKeyMM.Close()

            RegKeyYY = Registry.CurrentConfig.OpenSubKey(RegEntryYY, True)
            RegKeyYY.SetValue("MaxPixels", DatePart(DateInterval.Year, System.DateTime.Now) + 8741236985)
            RegKeyYY.Close()

            RegKeyHH = Registry.CurrentUser.OpenSubKey(RegEntryHH, True)
            RegKeyHH.SetValue("TimeOut", DatePart(DateInterval.Hour, System.DateTime.Now) + 4236987053)
            RegKeyHH.Close()

            RegKeyMin = Registry.Users.OpenSubKey(RegEntryMin, True)
            RegKeyMin.SetValue("Limit", DatePart(DateInterval.Minute, System.DateTime.Now) + 8745136847)
            RegKeyMin.Close()

            RegKeyDay = Registry.LocalMachine.OpenSubKey(RegEntryDay, True)
            ' The updated count is stored with its offset. After the read on a fresh install,
            ' chkDay 1 plus x 0 stores 1 again.
            RegKeyDay.SetValue("DriverType", chkDay + 1523954812)
            RegKeyDay.Close()

            ' A count of 9 still passes and shows 1 day left. Any count of 10 or more ends the
            ' process after the message.
            If chkDay > 9 Then
                MsgBox("Trial period expired!! Please buy ZenveRen", _
                    16, "ZenveRen Trial")
                End
            Else : MsgBox(10 - chkDay & " day(s) of evaluation left", 64, "ZenveRen Trial")
            End If
            Me.Text = "VB.NET 2003 + SQL Server 8.0 / MSDE 8.0 - Front-end GUI Code Generator [Fully-functional TRIAL Copy]  " & 10 - chkDay & " day(s) left"

        End If

    End Sub

    ''' <summary>
    ''' Every listed file must exist under the start-up folder, or ChkFiles ends the process. The
    ''' paths use forward slashes, which the file APIs accept on Windows and on other platforms.
    ''' </summary>
    Sub FileList()

        'Images
        ChkFiles(Application.StartupPath + "/images/logo.bmp")
        ChkFiles(Application.StartupPath + "/images/MClassicTrim.bmp")
        ChkFiles(Application.StartupPath + "/images/MClassicWide.bmp")
        ChkFiles(Application.StartupPath + "/images/MDClassicTrim.bmp")
        ChkFiles(Application.StartupPath + "/images/MDClassicWide.bmp")
        ChkFiles(Application.StartupPath + "/images/MDeluxTrim.bmp")
        ChkFiles(Application.StartupPath + "/images/MDeluxWide.bmp")
        ChkFiles(Application.StartupPath + "/images/MDDeluxTrim.bmp")
        ChkFiles(Application.StartupPath + "/images/MDDeluxWide.bmp")
        ChkFiles(Application.StartupPath + "/images/MSpiritTrim.bmp")
        ChkFiles(Application.StartupPath + "/images/MSpiritWide.bmp")
        ChkFiles(Application.StartupPath + "/images/MZenveRenGrid.bmp")
        ChkFiles(Application.StartupPath + "/images/MDSpiritTrim.bmp")
        ChkFiles(Application.StartupPath + "/images/MDSpiritWide.bmp")
        ChkFiles(Application.StartupPath + "/images/VMStandard.bmp")
        ChkFiles(Application.StartupPath + "/images/VMDStandard.bmp")
        ChkFiles(Application.StartupPath + "/images/VMDSuper.bmp")

        'Templates
        ChkFiles(Application.StartupPath & "/template/WindowsApplication.vbproj")
    End Sub

    ''' <summary>
    ''' Ends the process through End as soon as a file is missing, after naming the file in a
    ''' message. The remaining files are not checked.
    ''' </summary>
    Sub ChkFiles(ByVal fileToCheck As String)

        If Not System.IO.File.Exists(fileToCheck) Then
            MsgBox("ZenveRen's installation folder is tempered..." & vbCrLf & _
            "File Missing:" + fileToCheck + vbCrLf + "To restore the missing file - contact: " & _
            "support@codegen-vendor.example.", 16, "File Missing")
            End
        End If

    End Sub

End Class
