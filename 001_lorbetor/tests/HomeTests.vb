Imports System.IO
Imports System.Reflection

''' <summary>The jobs of the code generator's home form before Generate, each in a process of its own.</summary>
Public Class HomeTests

    Private Shared Function Names(ByVal items As IEnumerable) As List(Of String)
        Return items.Cast(Of Object)().Select(Function(o) CStr(o)).ToList()
    End Function

    <Fact> Public Sub StartShowsTrialAndRestoresSettings()
        If Screen.Apart("HomeTests.StartShowsTrialAndRestoresSettings") Then Return
        SaveSetting("ZenveRen", "Settings", "Server", "localhost")
        SaveSetting("ZenveRen", "Settings", "Database", "Sample")
        Dim f = Screen.Home()
        Assert.Contains(Screen.Messages, Function(m) m.EndsWith("day(s) of evaluation left"))
        Assert.Contains("[Fully-functional TRIAL Copy]", f.Text)
        Assert.True(f.Visible)
        Assert.Equal("localhost", f.txtServer.Text)
        Assert.Contains("Sample", Names(f.cmbDatabase.Items))
        Assert.Equal("Sample", f.cmbDatabase.SelectedItem)
        ' A saved database the server no longer lists is not restored.
        SaveSetting("ZenveRen", "Settings", "Database", "Dropped")
        Dim again = Screen.Home()
        Assert.True(again.Visible)
        Assert.Equal(-1, again.cmbDatabase.SelectedIndex)
        SaveSetting("ZenveRen", "Settings", "Database", "Sample")
    End Sub

    <Fact> Public Sub ServerStepListsDatabases()
        If Screen.Apart("HomeTests.ServerStepListsDatabases") Then Return
        Dim f = Screen.Home()
        f.txtServer.Text = "localhost"
        f.btnServerLogin.PerformClick()
        Assert.Contains("master", Names(f.cmbDatabase.Items))
        Assert.Contains("Sample", Names(f.cmbDatabase.Items))
        Assert.Equal("localhost", GetSetting("ZenveRen", "Settings", "Server"))
        ' A server that can't be reached shows the provider's error and lists nothing.
        f.txtServer.Text = "no-such-server.invalid"
        f.btnServerLogin.PerformClick()
        Assert.Empty(f.cmbDatabase.Items)
        Assert.NotEmpty(Screen.Messages.Skip(1))
        SaveSetting("ZenveRen", "Settings", "Server", "localhost")
    End Sub

    <Fact> Public Sub AuthenticationChoiceTogglesUserBoxes()
        If Screen.Apart("HomeTests.AuthenticationChoiceTogglesUserBoxes") Then Return
        Dim f = Screen.Home()
        f.rbSQLServer.Checked = True
        Assert.True(f.txtUser.Enabled And f.txtPasswd.Enabled And f.txtLogin.Enabled And f.txtLoginPwd.Enabled)
        Assert.Equal(">>", f.btnServerLogin.Text)
        f.rbWindows.Checked = True
        Assert.False(f.txtUser.Enabled Or f.txtPasswd.Enabled Or f.txtLogin.Enabled Or f.txtLoginPwd.Enabled)
        Assert.Equal("Connect Server >>", f.btnServerLogin.Text)
    End Sub

    <Fact> Public Sub SqlServerLoginIsUsed()
        If Screen.Apart("HomeTests.SqlServerLoginIsUsed") Then Return
        Dim f = Screen.Home()
        f.rbSQLServer.Checked = True
        f.txtServer.Text = "localhost"
        f.txtUser.Text = "zenveren"
        f.txtPasswd.Text = "wrong"
        f.btnServerLogin.PerformClick()
        Assert.Empty(f.cmbDatabase.Items)
        Assert.Contains(Screen.Messages, Function(m) m.Contains("zenveren"))
        f.txtPasswd.Text = "zenveren"
        f.btnServerLogin.PerformClick()
        f.cmbDatabase.SelectedItem = "Sample"
        f.btnDatabase.PerformClick()
        Assert.Contains("Customer", Names(f.cmbMaster.Items))
        ' A database that can't be opened shows the error and lists no tables.
        f.txtPasswd.Text = "wrong"
        Screen.Messages.Clear()
        f.btnDatabase.PerformClick()
        Assert.Empty(f.cmbMaster.Items)
        Assert.Single(Screen.Messages)
        SaveSetting("ZenveRen", "Settings", "SQLAuth", "False")
        SaveSetting("ZenveRen", "Settings", "WinAuth", "True")
        SaveSetting("ZenveRen", "Settings", "User", "")
    End Sub

    <Fact> Public Sub DatabaseStepListsTablesAndViews()
        If Screen.Apart("HomeTests.DatabaseStepListsTablesAndViews") Then Return
        Dim f = Screen.Connected()
        Assert.Equal({"Category", "Customer", "OrderNote", "Orders", "Region", "Tariff"}, Names(f.cmbMaster.Items))
        f.rbView.Checked = True
        Assert.Equal({"Category", "Customer", "CustomerList", "OrderNote", "Orders", "Region", "Tariff"}, Names(f.cmbMaster.Items))
    End Sub

    <Fact> Public Sub MasterTableListsFieldsWithTypesAndKeys()
        If Screen.Apart("HomeTests.MasterTableListsFieldsWithTypesAndKeys") Then Return
        Dim f = Screen.Connected()
        f.cmbMaster.SelectedItem = "Customer"
        Assert.Equal({"CustomerID", "Name", "City", "Since", "Credit", "CategoryID"}, Names(f.chkMaster.Items))
        Assert.Equal({"CustomerID"}, Names(f.chkMaster.CheckedItems))
        Assert.Equal(1, lorbetor.AutoKey)
        Assert.Equal("varchar", lorbetor.arrTable(1, 1))
        Assert.Equal("10", lorbetor.arrTable(2, 3))
        Assert.Equal(1, lorbetor.arrTable(5, 0))
        Assert.Equal({"Yes", "Category", "CategoryID"}, {lorbetor.arrTable(6, 5), lorbetor.arrTable(7, 5), lorbetor.arrTable(8, 5)})
        Assert.Equal("No", lorbetor.arrTable(6, 1))
        f.btnSelectAllM.PerformClick()
        Assert.Equal(6, f.chkMaster.CheckedItems.Count)
        f.btnClearAllM.PerformClick()
        Assert.Empty(f.chkMaster.CheckedItems)
    End Sub

    <Fact> Public Sub DetailModeListsRelatedTablesAndFields()
        If Screen.Apart("HomeTests.DetailModeListsRelatedTablesAndFields") Then Return
        Dim f = Screen.Connected()
        f.rbDetail.Checked = True
        f.cmbMaster.SelectedItem = "Customer"
        Assert.Equal({"OrderNote", "Orders"}, Names(f.cmbDetail.Items))
        Assert.True(f.cmbDetail.Enabled)
        f.cmbDetail.SelectedItem = "Orders"
        Assert.Equal({"OrderID", "CustomerID", "Order Date", "Amount", "CategoryID", "Note"}, Names(f.chkDetail.Items))
        Assert.Equal({"OrderID", "CustomerID"}, Names(f.chkDetail.CheckedItems))
        Assert.Equal("Order_Date", lorbetor.arrDetail(10, 2))
        Assert.Equal({"Yes", "Category"}, {lorbetor.arrDetail(6, 4), lorbetor.arrDetail(7, 4)})
        f.btnSelectAllD.PerformClick()
        Assert.Equal(6, f.chkDetail.CheckedItems.Count)
        f.btnClearAllD.PerformClick()
        Assert.Empty(f.chkDetail.CheckedItems)
        ' A master whose key has two columns can't have master-detail code.
        f.cmbMaster.SelectedItem = "Tariff"
        Assert.Contains(Screen.Messages, Function(m) m.Contains("multiple primary-key fields"))
        Assert.False(f.btnGenerate.Enabled)
    End Sub

    <Fact> Public Sub LayoutListPreviewAndGenerateEnabled()
        If Screen.Apart("HomeTests.LayoutListPreviewAndGenerateEnabled") Then Return
        Dim f = Screen.Connected()
        Assert.Equal({"", "Classic - Trim", "Classic - Wide", "Delux - Trim", "Delux - Wide", "Spirit - Trim", "Spirit - Wide", "ZenveRen Grid"}, Names(f.cmbLayout.Items))
        f.cmbMaster.SelectedItem = "Customer"
        f.cmbLayout.SelectedItem = "Classic - Wide"
        Assert.NotNull(f.Picture.Image)
        Assert.True(f.btnGenerate.Enabled)
        ' The grid layout refuses a table whose key has two columns.
        f.cmbMaster.SelectedItem = "Tariff"
        f.cmbLayout.SelectedItem = "ZenveRen Grid"
        Assert.Contains(Screen.Messages, Function(m) m.StartsWith("'ZenveRen Grid' template do not support"))
        Assert.False(f.btnGenerate.Enabled)
        f.rbView.Checked = True
        f.rbDetail.Checked = True
        Assert.Equal({"", "Standard", "Super"}, Names(f.cmbLayout.Items))
    End Sub

    <Fact> Public Sub BrowsePutsChosenFolderInPathBox()
        If Screen.Apart("HomeTests.BrowsePutsChosenFolderInPathBox") Then Return
        Dim folder = Path.Combine(Path.GetTempPath(), "zenveren-browse")
        Directory.CreateDirectory(Path.Combine(folder, "inner"))
        Dim f = Screen.Home()
        Screen.Answers(GetType(lorbetor.frmDirectory)) = Sub(d)
                                                             Dim dialog = CType(d, lorbetor.frmDirectory)
                                                             dialog.txtFolder.Text = folder
                                                             dialog.btnOK.PerformClick()
                                                         End Sub
        f.btnDirectory.PerformClick()
        Assert.Equal(folder, f.txtPath.Text)
        ' Cancel keeps the folder chosen before.
        Screen.Answers(GetType(lorbetor.frmDirectory)) = Sub(d) CType(d, lorbetor.frmDirectory).btnCancel.PerformClick()
        f.btnDirectory.PerformClick()
        Assert.Equal(folder, lorbetor.txtDirPath)
        Assert.Equal(folder, f.txtPath.Text)
    End Sub

    <Fact> Public Sub MissingInstallFileStopsTheStart()
        Dim folder = Path.Combine(Path.GetTempPath(), "zenveren-missing")
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Process.Start("cp", "-r " & AppDomain.CurrentDomain.BaseDirectory & " " & folder).WaitForExit()
        IO.File.Delete(Path.Combine(folder, "images", "MDeluxWide.bmp"))
        Assert.True(Screen.Outside("HomeTests.HomeNeverShows", folder:=folder))
        Assert.Contains("File Missing:", Screen.LastOutput)
        Assert.Contains("MDeluxWide.bmp", Screen.LastOutput)
        Assert.DoesNotContain("home form shown", Screen.LastOutput)
    End Sub

    Public Sub HomeNeverShows()
        Screen.Home()
        Console.WriteLine("home form shown")
    End Sub

    <Fact> Public Sub ExpiredTrialStopsTheStart()
        If Screen.Outside("HomeTests.ExpiredTrialStopsTheStart", New Dictionary(Of String, String) From {{"MONO_REGISTRY_PATH", Path.Combine(Path.GetTempPath(), "zenveren-registry-" & Guid.NewGuid().ToString())}}) Then
            Assert.Contains("Trial period expired!!", Screen.LastOutput)
            Assert.DoesNotContain("home form shown", Screen.LastOutput)
            Return
        End If
        ' A machine on its tenth day of the trial.
        Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\ODBC\ODBC.INI\Connect").SetValue("DriverType", 1523954812L + 10L)
        HomeNeverShows()
    End Sub

    <Fact> Public Sub ExitSavesSettings()
        If Screen.Outside("HomeTests.ExitSavesSettings") Then
            Assert.Equal("True", GetSetting("ZenveRen", "Settings", "Procedure"))
            Assert.Equal("True", GetSetting("ZenveRen", "Settings", "SQLAuth"))
            SaveSetting("ZenveRen", "Settings", "Procedure", "False")
            SaveSetting("ZenveRen", "Settings", "Statement", "True")
            SaveSetting("ZenveRen", "Settings", "SQLAuth", "False")
            SaveSetting("ZenveRen", "Settings", "WinAuth", "True")
            ' A dialog or message box left undisposed ends the process in a fatal exception after End.
            Assert.True(Screen.LastExitCode = 0, Screen.LastOutput)
            Return
        End If
        ' Run as Main runs it, so the trial's message box is owned by the home form.
        Dim f As New lorbetor.frmHome()
        AddHandler f.Shown, Sub()
                                Screen.Answers(GetType(lorbetor.frmDirectory)) = Sub(d) CType(d, lorbetor.frmDirectory).btnCancel.PerformClick()
                                f.btnDirectory.PerformClick()
                                f.rbStoredProc.Checked = True
                                f.rbSQLServer.Checked = True
                                f.btnExit.PerformClick()
                            End Sub
        Application.Run(f)
    End Sub

    <Fact> Public Sub HelpTipsAndWebsiteLink()
        If Screen.Apart("HomeTests.HelpTipsAndWebsiteLink") Then Return
        Dim f = Screen.Home()
        Dim hover = GetType(Control).GetMethod("OnMouseHover", BindingFlags.NonPublic Or BindingFlags.Instance)
        hover.Invoke(f.SQLHelp, {EventArgs.Empty})
        Assert.Contains("STATEMENT: SQL code within VB.NET code", f.ToolTip.GetToolTip(f.SQLHelp))
        ' One click opens the website once: one handler on the link.
        Assert.Equal("www.codegen-tools.example", f.LinkLabel1.Links(0).LinkData)
        Dim key = GetType(LinkLabel).GetField("LinkClickedEvent", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Dim events = CType(GetType(System.ComponentModel.Component).GetProperty("Events", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f.LinkLabel1), System.ComponentModel.EventHandlerList)
        Assert.Single(events(key).GetInvocationList())
    End Sub
End Class
