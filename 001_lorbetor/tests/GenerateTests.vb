Imports System.IO

''' <summary>Generate, each in a process of its own: the files, the project and the messages.</summary>
Public Class GenerateTests

    Private Shared Function Files(ByVal folder As String) As String()
        Return Directory.GetFiles(folder).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f, StringComparer.Ordinal).ToArray()
    End Function

    <Fact> Public Sub ClassicMasterEntryScreen()
        If Screen.Apart("GenerateTests.ClassicMasterEntryScreen") Then Return
        Dim folder = Screen.Generate(False, "Customer", "", "Classic - Wide")
        Dim output = Path.Combine(folder, "Customer")
        Assert.Contains(Screen.Messages, Function(m) m.StartsWith("VB.Net 2003 + SQL Code successfully generated"))
        Assert.Equal({"MyProject.sln", "MyProject.vbproj", "frmCustomer.resx", "frmCustomer.vb", "frmSearchCustomer.resx", "frmSearchCustomer.vb", "modCustomer.vb"}, Files(output))
        Dim project = File.ReadAllText(Path.Combine(output, "MyProject.vbproj"))
        Assert.Contains("<StartupObject>MyProject.frmCustomer</StartupObject>", project)
        Assert.Contains("<Compile Include=""frmSearchCustomer.vb"" />", project)
        Assert.Contains("<Reference Include=""adodb"">", project)
    End Sub
End Class
