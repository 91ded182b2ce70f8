Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Plays the user at the screen. Each test body runs in a process of its own, started from this
''' folder as the program is (its install check looks beside the exe, and its End stops the
''' process): message boxes are closed and their texts kept, and the dialogs the program opens are
''' answered with the actions queued for their form type.
''' </summary>
Public Class Screen
    Public Shared ReadOnly Messages As New List(Of String)
    Public Shared ReadOnly Answers As New Dictionary(Of Type, Action(Of Form))
    Private Shared Inside As Boolean

    ''' <summary>Runs "Class.Method" of this assembly; exit code 0 when it passed.</summary>
    Public Shared Function Main(ByVal args As String()) As Integer
        Inside = True
        Dim ticker As New Timer With {.Interval = 50}
        AddHandler ticker.Tick, AddressOf Tick
        ticker.Start()
        Dim parts = args(0).Split("."c)
        Dim test = GetType(Screen).Assembly.GetType("lorbetor.Tests." & parts(0))
        Try
            test.GetMethod(parts(1)).Invoke(Activator.CreateInstance(test), Nothing)
            Return 0
        Catch ex As TargetInvocationException
            Console.WriteLine(ex.InnerException.ToString())
            Return 1
        Finally
            ' Closed dialogs stay owned by their forms; disposed here, not by the finalizer at
            ' exit, where Mono's Form.Dispose lays out the owner with its fonts already finalized.
            For Each f As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
                For Each owned In f.OwnedForms
                    owned.Dispose()
                Next
                f.Dispose()
            Next
        End Try
    End Function

    ''' <summary>In the test runner: runs the calling test in its own process and returns True,
    ''' so the caller stops; there: returns False, so the test body runs.</summary>
    Public Shared Function Outside(ByVal test As String, Optional ByVal env As Dictionary(Of String, String) = Nothing, Optional ByVal folder As String = Nothing) As Boolean
        If Inside Then Return False
        Dim here = AppDomain.CurrentDomain.BaseDirectory
        Dim info As New ProcessStartInfo("mono", "lorbetor.Tests.exe " & test) With {
            .WorkingDirectory = If(folder, here), .UseShellExecute = False,
            .RedirectStandardOutput = True, .RedirectStandardError = True}
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        If env IsNot Nothing Then
            For Each pair In env
                info.EnvironmentVariables(pair.Key) = pair.Value
            Next
        End If
        Using p = Process.Start(info)
            Dim output = p.StandardOutput.ReadToEndAsync()
            Dim errors = p.StandardError.ReadToEndAsync()
            If Not p.WaitForExit(120000) Then
                p.Kill()
                p.WaitForExit()
            End If
            LastOutput = output.Result & errors.Result
            LastExitCode = p.ExitCode
        End Using
        Return True
    End Function

    Public Shared LastOutput As String
    Public Shared LastExitCode As Integer

    ''' <summary>Runs the test in its own process and fails with that process's output unless it passed.</summary>
    Public Shared Function Apart(ByVal test As String, Optional ByVal env As Dictionary(Of String, String) = Nothing) As Boolean
        If Not Outside(test, env) Then Return False
        Assert.True(LastExitCode = 0, LastOutput)
        Return True
    End Function

    Private Shared Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
            If f.GetType().Name = "MessageBoxForm" Then
                Dim text = CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                Messages.Add(text)
                Console.WriteLine("message: " & text)
                f.Close()
            ElseIf f.Modal AndAlso Answers.ContainsKey(f.GetType()) Then
                Answers(f.GetType())(f)
            End If
        Next
    End Sub

    ''' <summary>Opens the home form as the program's Main does, through its Load and the trial check.</summary>
    Public Shared Function Home() As lorbetor.frmHome
        Dim f As New lorbetor.frmHome()
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' Server localhost, database Sample, tables listed: the steps later jobs start from; with a
    ''' login, SQL Server authentication with it as user and password.
    ''' </summary>
    Public Shared Function Connected(Optional ByVal login As String = "") As lorbetor.frmHome
        Dim f = Home()
        If login <> "" Then
            f.rbSQLServer.Checked = True
            f.txtUser.Text = login
            f.txtPasswd.Text = login
        End If
        f.txtServer.Text = "localhost"
        f.btnServerLogin.PerformClick()
        f.cmbDatabase.SelectedItem = "Sample"
        f.btnDatabase.PerformClick()
        Return f
    End Function

    ''' <summary>
    ''' Generates code as a user does: mode, tables (all their fields), layout and a fresh output
    ''' folder; a foreign key's display column is CategoryName, and Code an extra one. Returns the
    ''' output folder.
    ''' </summary>
    Public Shared Function Generate(ByVal view As Boolean, ByVal master As String, ByVal detail As String, ByVal layout As String, Optional ByVal procedure As Boolean = False, Optional ByVal login As String = "") As String
        Dim folder = Output(master & detail & layout.Replace(" ", ""))
        If IO.Directory.Exists(folder) Then IO.Directory.Delete(folder, True)
        IO.Directory.CreateDirectory(folder)
        Dim f = Connected(login)
        f.rbView.Checked = view
        If detail = "" Then f.rbMaster.Checked = True Else f.rbDetail.Checked = True
        f.rbStoredProc.Checked = procedure
        f.rbStatement.Checked = Not procedure
        f.cmbMaster.SelectedItem = master
        f.btnSelectAllM.PerformClick()
        If detail <> "" Then
            f.cmbDetail.SelectedItem = detail
            f.btnSelectAllD.PerformClick()
        End If
        f.cmbLayout.SelectedItem = layout
        f.txtPath.Text = folder
        AnswerDisplayColumns()
        f.btnGenerate.PerformClick()
        Return folder
    End Function

    ''' <summary>The foreign-key dialogs: display column CategoryName, and Code an extra one.</summary>
    Public Shared Sub AnswerDisplayColumns()
        Answers(GetType(lorbetor.frmDisplayColumn)) = Sub(d)
                                                          Dim dialog = CType(d, lorbetor.frmDisplayColumn)
                                                          dialog.cmbDisplayColumn.SelectedItem = "CategoryName"
                                                          dialog.clbDisplayColumn.SetItemChecked(dialog.clbDisplayColumn.Items.IndexOf("Code"), True)
                                                          dialog.btnOK.PerformClick()
                                                      End Sub
        Answers(GetType(lorbetor.frmDisplayColumnMD)) = Sub(d)
                                                            Dim dialog = CType(d, lorbetor.frmDisplayColumnMD)
                                                            dialog.cmbDisplayColumn.SelectedItem = "CategoryName"
                                                            dialog.btnOK.PerformClick()
                                                        End Sub
    End Sub

    ''' <summary>
    ''' The output folder for a generation named name, four folders below a root that holds the
    ''' ADODB stand-in where the generated project's reference points
    ''' (..\..\..\..\Program Files\Microsoft.NET\Primary Interop Assemblies\adodb.dll).
    ''' </summary>
    Public Shared Function Output(ByVal name As String) As String
        Return IO.Path.Combine(IO.Path.GetTempPath(), "zenveren-gen", name, "x", "y")
    End Function

    ''' <summary>Builds a generated project the way its .sln would; returns its exe.</summary>
    Public Shared Function Build(ByVal project As String) As String
        Dim assemblies = IO.Path.Combine(IO.Path.GetTempPath(), "zenveren-gen", "Program Files", "Microsoft.NET", "Primary Interop Assemblies")
        IO.Directory.CreateDirectory(assemblies)
        For Each dll In IO.Directory.GetFiles(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs/ADODB/bin/Debug/net48"), "*.dll")
            Dim name = IO.Path.GetFileName(dll)
            IO.File.Copy(dll, IO.Path.Combine(assemblies, If(name = "ADODB.dll", "adodb.dll", name)), True)
        Next
        Dim info As New ProcessStartInfo("dotnet", "build MyProject.vbproj") With {.WorkingDirectory = project, .UseShellExecute = False, .RedirectStandardOutput = True}
        Using p = Process.Start(info)
            Dim log = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Assert.True(p.ExitCode = 0, log)
        End Using
        Return IO.Path.Combine(project, "bin", "Debug", "net48", "MyProject.exe")
    End Function

    ''' <summary>In a test's own process: opens form of the generated exe named by GENERATED.</summary>
    Public Shared Function Generated(ByVal form As String) As Form
        Dim screen = CType(Activator.CreateInstance(Reflection.Assembly.LoadFrom(Environment.GetEnvironmentVariable("GENERATED")).GetType("MyProject." & form)), Form)
        screen.Show()
        Application.DoEvents()
        Return screen
    End Function

    ''' <summary>A member (control or field) of a generated form.</summary>
    Public Shared Function Member(ByVal form As Object, ByVal name As String) As Object
        Dim flags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance
        Dim p = form.GetType().GetProperty(name, flags)
        If p IsNot Nothing Then Return p.GetValue(form)
        Return form.GetType().GetField(name, flags).GetValue(form)
    End Function

    ''' <summary>Runs test in its own process with the generated exe; fails with its output unless it passed.</summary>
    Public Shared Sub RunGenerated(ByVal test As String, ByVal exe As String)
        Apart(test, New Dictionary(Of String, String) From {{"GENERATED", exe}})
    End Sub
End Class
