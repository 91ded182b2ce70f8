Imports System.Data
Imports System.IO

''' <summary>
''' Generate, each in a process of its own, on the sample database: the files each layout writes,
''' the project the Visual Studio stand-in writes, and generated screens built and run.
''' </summary>
Public Class GenerateTests

    Private Shared Function Files(ByVal folder As String) As String()
        Return Directory.GetFiles(folder).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f, StringComparer.Ordinal).ToArray()
    End Function

    Private Shared Function Box(ByVal form As Object, ByVal name As String) As Control
        Return CType(Screen.Member(form, name), Control)
    End Function

    Private Shared Function Rows(ByVal form As Object, ByVal name As String) As DataTable
        Return CType(Screen.Member(form, name), DataTable)
    End Function

    ''' <summary>Shows the row with that key, as the search does.</summary>
    Private Shared Sub Find(ByVal form As Object, ByVal key As String)
        form.GetType().GetMethod("FindRow", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form, {key})
    End Sub

    Private Shared Sub Click(ByVal form As Object, ByVal name As String)
        CType(Screen.Member(form, name), Button).PerformClick()
    End Sub

    <Fact> Public Sub ClassicMasterEntryScreen()
        If Screen.Apart("GenerateTests.ClassicMasterEntryScreen") Then
            Screen.RunGenerated("GenerateTests.ClassicScreenFindsAddsSavesDeletes", Screen.Build(Path.Combine(Screen.Output("CustomerClassic-Wide"), "Customer")))
            Return
        End If
        ' SQL Server authentication: the screen connects (and saves) with the login alone, no SSPI.
        Dim output = Path.Combine(Screen.Generate(False, "Customer", "", "Classic - Wide", login:="zenveren"), "Customer")
        SaveSetting("ZenveRen", "Settings", "SQLAuth", "False")
        SaveSetting("ZenveRen", "Settings", "WinAuth", "True")
        SaveSetting("ZenveRen", "Settings", "User", "")
        Assert.Contains(Screen.Messages, Function(m) m.StartsWith("VB.Net 2003 + SQL Code successfully generated"))
        Dim data = File.ReadAllText(Path.Combine(output, "modCustomer.vb"))
        Assert.Contains("cn.Properties(""User ID"").Value = ""zenveren""", data)
        Assert.DoesNotContain("SSPI", data)
        Assert.Equal({"MyProject.sln", "MyProject.vbproj", "frmCustomer.resx", "frmCustomer.vb", "frmSearchCustomer.resx", "frmSearchCustomer.vb", "modCustomer.vb"}, Files(output))
        Dim project = File.ReadAllText(Path.Combine(output, "MyProject.vbproj"))
        Assert.Contains("<StartupObject>MyProject.frmCustomer</StartupObject>", project)
        Assert.Contains("<Compile Include=""frmSearchCustomer.vb"" />", project)
        Assert.Contains("<HintPath>..\..\..\..\Program Files\Microsoft.NET\Primary Interop Assemblies\adodb.dll</HintPath>", project)
        Assert.Contains("""MyProject.vbproj""", File.ReadAllText(Path.Combine(output, "MyProject.sln")))
        ' The display column and the extra one chosen in frmDisplayColumn show in the search form.
        Assert.Contains("[Category].[CategoryName], [Category].[Code] From [Customer], [Category] WHERE", File.ReadAllText(Path.Combine(output, "frmSearchCustomer.vb")))
        ' Wide: every box as wide as the others.
        Assert.Contains("txtCity.SetBounds(150, 62, 250, 20)", File.ReadAllText(Path.Combine(output, "frmCustomer.vb")))
        Assert.False(lorbetor.StoredProc)
    End Sub

    Public Sub ClassicScreenFindsAddsSavesDeletes()
        Dim f = Screen.Generated("frmCustomer")
        Assert.Equal(2, Rows(f, "Rows").Rows.Count)
        Find(f, "1")
        Assert.Equal("Ada Stores", Box(f, "txtName").Text)
        Assert.Equal("Retail", Box(f, "cmbCategoryID").Text)
        Dim search = f.GetType().Assembly.GetType("MyProject.frmSearchCustomer")
        Dim found As DataTable = Nothing
        Screen.Answers(search) = Sub(d)
                                     found = Rows(d, "Rows")
                                     CType(Screen.Member(d, "grdSearch"), DataGrid).CurrentRowIndex = found.Rows.IndexOf(found.Select("Code = 'WHO'")(0))
                                     Click(d, "btnOK")
                                 End Sub
        Click(f, "btnSearch")
        Assert.Equal("Bolt Trading", Box(f, "txtName").Text)
        Assert.Equal({"Retail", "Wholesale"}, Names(found, "CategoryName"))
        Click(f, "btnNew")
        Box(f, "txtName").Text = "Cyd Ltd"
        Box(f, "txtSince").Text = "2024-02-29 10:30:00"
        Box(f, "txtCategoryID").Text = "2"
        Click(f, "btnSave")
        Assert.Equal(3, Rows(f, "Rows").Rows.Count)
        Assert.Equal("Cyd Ltd", Box(f, "txtName").Text)
        Assert.Equal("2024-02-29 10:30:00", Box(f, "txtSince").Text)
        Assert.NotEqual("", Box(f, "txtCustomerID").Text)
        Box(f, "txtCity").Text = "Ripon"
        Click(f, "btnSave")
        Assert.Equal("Ripon", Box(f, "txtCity").Text)
        Click(f, "btnDelete")
        Assert.Equal(2, Rows(f, "Rows").Rows.Count)
    End Sub

    <Fact> Public Sub MasterLayoutsWriteTheFilesTheCallerAdds()
        If Screen.Apart("GenerateTests.MasterLayoutsWriteTheFilesTheCallerAdds") Then Return
        Dim delux = Path.Combine(Screen.Generate(False, "Customer", "", "Delux - Trim"), "Customer")
        Assert.Equal({"MyProject.sln", "MyProject.vbproj", "frmCustomer.resx", "frmCustomer.vb", "modCustomer.vb"}, Files(delux))
        Dim code = File.ReadAllText(Path.Combine(delux, "frmCustomer.vb"))
        Assert.Contains("FindRow(txtFind.Text)", code)
        ' Windows authentication keeps the SSPI line.
        Assert.Contains("cn.Properties(""Integrated Security"").Value = ""SSPI""", File.ReadAllText(Path.Combine(delux, "modCustomer.vb")))
        ' Trim: a box as wide as its field.
        Assert.Contains("txtCity.SetBounds(150, 62, 215, 20)", code)
        Dim spirit = Path.Combine(Screen.Generate(False, "Customer", "", "Spirit - Wide"), "Customer")
        Assert.Equal({"MyProject.sln", "MyProject.vbproj", "frmCustomer.resx", "frmCustomer.vb", "frmSearchCustomer.resx", "frmSearchCustomer.vb", "modCustomer.vb"}, Files(spirit))
        Assert.Contains("Me.BackColor = Color.Lavender", File.ReadAllText(Path.Combine(spirit, "frmCustomer.vb")))
    End Sub

    <Fact> Public Sub GridEntryScreen()
        If Screen.Apart("GenerateTests.GridEntryScreen") Then
            Screen.RunGenerated("GenerateTests.GridScreenSavesByFlags", Screen.Build(Path.Combine(Screen.Output("CategoryZenveRenGrid"), "Category")))
            Return
        End If
        Dim output = Path.Combine(Screen.Generate(False, "Category", "", "ZenveRen Grid"), "Category")
        Assert.Equal({"MyProject.sln", "MyProject.vbproj", "frmCategory.resx", "frmCategory.vb", "modCategory.vb"}, Files(output))
    End Sub

    Public Sub GridScreenSavesByFlags()
        Dim f = Screen.Generated("frmCategory")
        Dim table = Rows(f, "Rows")
        Assert.Equal(2, table.Rows.Count)
        Dim row = table.NewRow()
        row("CategoryID") = "3"
        row("CategoryName") = "Export"
        table.Rows.Add(row)
        table.Select("CategoryID = '1'")(0)("CategoryName") = "Shops"
        Click(f, "btnSave")
        table = Rows(f, "Rows")
        Assert.Equal({"Export", "Shops", "Wholesale"}, Names(Rows(f, "Rows"), "CategoryName"))
        Dim added = Rows(f, "Rows").Select("CategoryID = '3'")(0)
        added("delYN") = True
        Rows(f, "Rows").Select("CategoryID = '1'")(0)("CategoryName") = "Retail"
        Click(f, "btnSave")
        Assert.Equal({"Retail", "Wholesale"}, Names(Rows(f, "Rows"), "CategoryName"))
    End Sub

    <Fact> Public Sub EmptyGridsTakeAFirstTypedRow()
        If Screen.Apart("GenerateTests.EmptyGridsTakeAFirstTypedRow") Then
            Screen.RunGenerated("GenerateTests.GridScreenTakesAFirstTypedRow", Screen.Build(Path.Combine(Screen.Output("RegionZenveRenGrid"), "Region")))
            Screen.RunGenerated("GenerateTests.NewMasterTakesAFirstTypedDetailRow", Screen.Build(Path.Combine(Screen.Output("CustomerOrdersDelux-Wide"), "CustomerOrders")))
            Return
        End If
        Screen.Generate(False, "Region", "", "ZenveRen Grid")
        Screen.Generate(False, "Customer", "Orders", "Delux - Wide")
    End Sub

    ''' <summary>Clicks the cell of the grid's first row in that column and types text, as a user does.</summary>
    Private Shared Sub Type(ByVal grid As DataGrid, ByVal column As Integer, ByVal text As String)
        grid.Focus()
        grid.CurrentCell = New DataGridCell(0, column)
        Application.DoEvents()
        SendKeys.SendWait(text)
        Application.DoEvents()
    End Sub

    ''' <summary>Clicks Save, leaving the grid as a click on it does.</summary>
    Private Shared Sub Save(ByVal form As Object)
        CType(Screen.Member(form, "btnSave"), Button).Focus()
        Application.DoEvents()
        Click(form, "btnSave")
    End Sub

    Public Sub GridScreenTakesAFirstTypedRow()
        Dim f = Screen.Generated("frmRegion")
        Dim grid = CType(Screen.Member(f, "grdRows"), DataGrid)
        Type(grid, 1, "North")
        Type(grid, 0, "7")
        Type(grid, 1, "")
        Save(f)
        Assert.Equal({"7"}, Names(Rows(f, "Rows"), "RegionID"))
        Assert.Equal({"North"}, Names(Rows(f, "Rows"), "RegionName"))
        Rows(f, "Rows").Rows(0)("delYN") = True
        Click(f, "btnSave")
    End Sub

    Public Sub NewMasterTakesAFirstTypedDetailRow()
        Dim f = Screen.Generated("frmCustomerOrders")
        Click(f, "btnNew")
        Box(f, "txtName").Text = "Cyd Ltd"
        Dim grid = CType(Screen.Member(f, "grdDetail"), DataGrid)
        Type(grid, 3, "9.50")
        Type(grid, 5, "typed")
        Save(f)
        Assert.Equal("Cyd Ltd", Box(f, "txtName").Text)
        Dim details = Rows(f, "Details")
        Assert.Equal({"9.50"}, Names(details, "Amount"))
        Assert.Equal({Box(f, "txtCustomerID").Text}, Names(details, "CustomerID"))
        Click(f, "btnDelete")
        Assert.Equal(2, Rows(f, "Rows").Rows.Count)
    End Sub

    <Fact> Public Sub MasterDetailEntryScreen()
        If Screen.Apart("GenerateTests.MasterDetailEntryScreen") Then
            Screen.RunGenerated("GenerateTests.MasterDetailScreenSavesDetailRows", Screen.Build(Path.Combine(Screen.Output("CustomerOrdersSpirit-Trim"), "CustomerOrders")))
            Return
        End If
        Dim output = Path.Combine(Screen.Generate(False, "Customer", "Orders", "Spirit - Trim"), "CustomerOrders")
        Assert.Equal({"DataGridComboBox.vb", "DataGridDatePicker.vb", "MyProject.sln", "MyProject.vbproj", "frmCustomerOrders.resx", "frmCustomerOrders.vb", "frmSearchCustomer.resx", "frmSearchCustomer.vb", "modCustomerOrders.vb"}, Files(output))
        Dim project = File.ReadAllText(Path.Combine(output, "MyProject.vbproj"))
        Assert.Contains("<StartupObject>MyProject.frmCustomerOrders</StartupObject>", project)
        Assert.Contains("<Compile Include=""DataGridDatePicker.vb"" />", project)
        ' The detail's foreign key shows the display column chosen in frmDisplayColumnMD.
        Assert.Contains("New ZenveRen.DataGridComboBoxColumn(RunSql(""SELECT [CategoryID], [CategoryName] FROM [Category]""", File.ReadAllText(Path.Combine(output, "frmCustomerOrders.vb")))
        Assert.Equal("CustomerID", lorbetor.matchSeekField)
        ' Delux writes no search form; Classic does.
        Assert.Equal(7, Files(Path.Combine(Screen.Generate(False, "Customer", "Orders", "Delux - Wide"), "CustomerOrders")).Length)
        Assert.Contains("frmSearchCustomer.vb", Files(Path.Combine(Screen.Generate(False, "Customer", "Orders", "Classic - Trim"), "CustomerOrders")))
    End Sub

    Public Sub MasterDetailScreenSavesDetailRows()
        Dim f = Screen.Generated("frmCustomerOrders")
        Find(f, "1")
        Assert.Equal("Ada Stores", Box(f, "txtName").Text)
        ' Spirit: each label clear of the boxes; Trim: a date box as wide as the date it shows.
        For Each label In f.Controls.OfType(Of Label)()
            Assert.DoesNotContain(f.Controls.Cast(Of Control)(), Function(c) Not TypeOf c Is Label AndAlso c.Bounds.IntersectsWith(label.Bounds))
        Next
        Dim since = Box(f, "txtSince")
        Assert.True(TextRenderer.MeasureText(since.Text, since.Font).Width < since.ClientSize.Width, since.Text)
        Dim details = Rows(f, "Details")
        Assert.Equal({"120.00", "75.25"}, Names(details, "Amount"))
        Dim row = details.NewRow()
        row("Order Date") = "2024-06-01 00:00:00"
        row("Amount") = "9.50"
        details.Rows.Add(row)
        details.Rows(0)("Note") = "changed"
        Click(f, "btnSave")
        details = Rows(f, "Details")
        Assert.Equal({"120.00", "75.25", "9.50"}, Names(details, "Amount"))
        Assert.Contains("changed", Names(details, "Note"))
        details.Select("Amount = '9.50'")(0)("delYN") = True
        Click(f, "btnSave")
        Assert.Equal({"120.00", "75.25"}, Names(Rows(f, "Details"), "Amount"))
        Find(f, "2")
        Assert.Equal({"3000.00"}, Names(Rows(f, "Details"), "Amount"))
        ' The date column: after a committed edit, an empty date that is only entered stays empty.
        details = Rows(f, "Details")
        details.Rows.Add(details.NewRow())
        Dim grid = CType(Screen.Member(f, "grdDetail"), DataGrid)
        Dim column = grid.TableStyles(0).GridColumnStyles("Order Date")
        Dim source = CType(grid.BindingContext(grid.DataSource, grid.DataMember), CurrencyManager)
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim edit = column.GetType().GetMethod("Edit", flags, Nothing, {GetType(CurrencyManager), GetType(Integer), GetType(Drawing.Rectangle), GetType(Boolean), GetType(String), GetType(Boolean)}, Nothing)
        For Each index In {0, details.Rows.Count - 1}
            edit.Invoke(column, {source, index, New Drawing.Rectangle(0, 0, 145, 20), False, Nothing, True})
            column.GetType().GetMethod("Commit", flags).Invoke(column, {source, index})
        Next
        Assert.True(IsDBNull(details.Rows(details.Rows.Count - 1)("Order Date")))
    End Sub

    <Fact> Public Sub ViewScreens()
        If Screen.Apart("GenerateTests.ViewScreens") Then
            Screen.RunGenerated("GenerateTests.StandardViewShowsDetailRows", Screen.Build(Path.Combine(Screen.Output("CustomerOrdersStandard"), "CustomerOrders")))
            Screen.RunGenerated("GenerateTests.SuperViewNestsDetailRows", Screen.Build(Path.Combine(Screen.Output("CustomerOrdersSuper"), "CustomerOrders")))
            Return
        End If
        Dim master = Path.Combine(Screen.Generate(True, "CustomerList", "", "Standard"), "CustomerList")
        Assert.Equal({"MyProject.sln", "MyProject.vbproj", "frmVwCustomerList.resx", "frmVwCustomerList.vb"}, Files(master))
        Assert.Contains("<StartupObject>MyProject.frmVwCustomerList</StartupObject>", File.ReadAllText(Path.Combine(master, "MyProject.vbproj")))
        For Each kind In {"Standard", "Super"}
            Dim output = Path.Combine(Screen.Generate(True, "Customer", "Orders", kind), "CustomerOrders")
            Assert.Equal({"MyProject.sln", "MyProject.vbproj", "frmVwCustomerOrders.resx", "frmVwCustomerOrders.vb"}, Files(output))
        Next
    End Sub

    Public Sub StandardViewShowsDetailRows()
        Dim f = Screen.Generated("frmVwCustomerOrders")
        Dim master = Rows(f, "Rows")
        Assert.Equal({"Ada Stores", "Bolt Trading"}, Names(master, "Name"))
        CType(Screen.Member(f, "grdMaster"), DataGrid).CurrentRowIndex = master.Rows.IndexOf(master.Select("Name = 'Ada Stores'")(0))
        Dim details = CType(CType(Screen.Member(f, "grdDetail"), DataGrid).DataSource, DataTable)
        Assert.Equal({"120.00", "75.25"}, Names(details, "Amount"))
        Assert.Equal({"Retail", "Retail"}, Names(details, "CategoryName"))
    End Sub

    Public Sub SuperViewNestsDetailRows()
        Dim f = Screen.Generated("frmVwCustomerOrders")
        Dim master = Rows(f, "Rows")
        Assert.Equal(2, master.Rows.Count)
        Assert.Equal(2, master.Select("Name = 'Ada Stores'")(0).GetChildRows("Orders").Length)
        Assert.Equal(1, master.Select("Name = 'Bolt Trading'")(0).GetChildRows("Orders").Length)
    End Sub

    <Fact> Public Sub StoredProcedureScreensCallProcedures()
        If Screen.Apart("GenerateTests.StoredProcedureScreensCallProcedures") Then Return
        Dim output = Path.Combine(Screen.Generate(False, "Customer", "Orders", "Classic - Wide", procedure:=True), "CustomerOrders")
        Assert.True(lorbetor.StoredProc)
        Dim code = File.ReadAllText(Path.Combine(output, "frmCustomerOrders.vb"))
        Assert.Contains("RunSql(""usp_Customer_Insert"", True, New String() {}, txtName.Text, txtCity.Text, txtSince.Text, txtCredit.Text, txtCategoryID.Text)", code)
        Assert.Contains("RunSql(""usp_Customer_Update"", True, New String() {}, txtCustomerID.Text, txtName.Text", code)
        Assert.Contains("RunSql(""usp_Orders_Delete"", True, New String() {}, row(""OrderID"", DataRowVersion.Original))", code)
        Assert.DoesNotContain("INSERT INTO", code)
        Dim script = File.ReadAllText(Path.Combine(output, "uspCustomer.sql"))
        Assert.Contains("CREATE PROCEDURE [dbo].[usp_Customer_Insert] @Name varchar(50), @City varchar(30), @Since datetime, @Credit decimal(38, 10), @CategoryID int", script)
        Assert.Contains("UPDATE [Customer] SET [Name] = @Name, [City] = @City, [Since] = @Since, [Credit] = @Credit, [CategoryID] = @CategoryID WHERE [CustomerID] = @CustomerID", script)
        Assert.Contains("DELETE FROM [Orders] WHERE [OrderID] = @OrderID", File.ReadAllText(Path.Combine(output, "uspOrders.sql")))
    End Sub

    <Fact> Public Sub GenerateRefusesMissingPathAndExistingFolder()
        If Screen.Apart("GenerateTests.GenerateRefusesMissingPathAndExistingFolder") Then Return
        Dim folder = Screen.Generate(False, "Category", "", "Classic - Wide")
        Dim f = Screen.Home()
        Screen.Messages.Clear()
        f.txtPath.Text = Path.Combine(folder, "no-such-folder")
        f.btnGenerate.Enabled = True
        f.btnGenerate.PerformClick()
        Assert.Equal({"Path does not exists"}, Screen.Messages)
        Screen.Messages.Clear()
        Screen.Generate(False, "Category", "", "Classic - Wide")
        Dim again = Screen.Connected()
        again.rbMaster.Checked = True
        again.cmbMaster.SelectedItem = "Category"
        again.cmbLayout.SelectedItem = "Classic - Wide"
        again.txtPath.Text = folder
        Screen.Messages.Clear()
        Directory.CreateDirectory(Path.Combine(folder, "Category"))
        again.btnGenerate.PerformClick()
        Assert.Contains(Screen.Messages, Function(m) m.StartsWith("This Folder already contains a folder named 'Category'."))
    End Sub

    <Fact> Public Sub GenerateWithOnlyTheKeyOrNoDetailTable()
        If Screen.Apart("GenerateTests.GenerateWithOnlyTheKeyOrNoDetailTable") Then Return
        Dim folder = Screen.Output("KeyOnly")
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Directory.CreateDirectory(folder)
        Dim f = Screen.Connected()
        Screen.AnswerDisplayColumns()
        f.txtPath.Text = folder
        ' Master-detail with no detail table chosen: there is nothing to generate.
        f.rbDetail.Checked = True
        f.cmbMaster.SelectedItem = "Customer"
        f.cmbLayout.SelectedItem = "Classic - Wide"
        f.btnGenerate.PerformClick()
        Assert.Empty(Directory.GetDirectories(folder))
        ' Only the identity key checked: the screen is written.
        f.rbMaster.Checked = True
        f.cmbMaster.SelectedItem = "Category"
        f.cmbMaster.SelectedItem = "Customer"
        Assert.Equal({"CustomerID"}, f.chkMaster.CheckedItems.Cast(Of String)())
        f.cmbLayout.SelectedItem = "Classic - Wide"
        f.btnGenerate.PerformClick()
        Assert.Contains(Screen.Messages, Function(m) m.StartsWith("VB.Net 2003 + SQL Code successfully generated"))
        Assert.True(File.Exists(Path.Combine(folder, "Customer", "frmCustomer.vb")))
    End Sub

    <Fact> Public Sub DetailWithoutKeyIsKeyedOnItsFirstCheckedColumn()
        If Screen.Apart("GenerateTests.DetailWithoutKeyIsKeyedOnItsFirstCheckedColumn") Then Return
        Dim f = Screen.Connected()
        f.rbDetail.Checked = True
        f.cmbMaster.SelectedItem = "Customer"
        f.btnSelectAllM.PerformClick()
        f.cmbDetail.SelectedItem = "OrderNote"
        Assert.Equal({"CustomerID"}, f.chkDetail.CheckedItems.Cast(Of String)())
        f.cmbLayout.SelectedItem = "Classic - Wide"
        Screen.AnswerDisplayColumns()
        f.txtPath.Text = Screen.Output("CustomerOrderNote")
        If Directory.Exists(f.txtPath.Text) Then Directory.Delete(f.txtPath.Text, True)
        Directory.CreateDirectory(f.txtPath.Text)
        f.btnGenerate.PerformClick()
        Assert.Contains("DELETE FROM [OrderNote] WHERE "" & ""[CustomerID] = ?"", False, New String() {}, row(""CustomerID"", DataRowVersion.Original))", File.ReadAllText(Path.Combine(f.txtPath.Text, "CustomerOrderNote", "frmCustomerOrderNote.vb")))
    End Sub

    Private Shared Function Names(ByVal table As DataTable, ByVal column As String) As String()
        Return table.Rows.Cast(Of DataRow)().Select(Function(r) r(column).ToString()).OrderBy(Function(n) n, StringComparer.Ordinal).ToArray()
    End Function
End Class
