' Runs the generation step of a setup control. SaveSettingsClick validates the output folder and
' four text fields and copies them into AppState. When Button1's caption matches a string table
' entry, it switches the tabs to the results page and calls BuildSummary. BuildSummary builds
' AppSettings.OutputSuffix from the database type, project type and two check boxes, and derives
' an output folder from it. It then lets ConfirmOutputFolder decide about an existing folder
' before copying the template, running SQL scripts and saving project files, logging each step to
' RichTextBox3. LoadTree fills TreeView2 from AppSettings.Entries on load, and settings are
' persisted with SaveSetting only after BuildSummary returns.
Imports System.IO

Partial Public NotInheritable Class DatabaseSetupControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Button handler for the whole generate flow. It uses nested branches so that only one outcome
    ''' happens per click: a trial notice, a validation message, or the full save-and-generate path.
    ''' </summary>
    Private Sub SaveSettingsClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' In trial mode, a Label7 text that contains this string table entry stops everything
        ' here. Only an information box is shown, and no field is touched or saved.
        If AppSettings.IsTrialMode And InStr(GetLabel7().Text, StringTable.GetString(311894890)) > 0 Then
            MsgBox(StringTable.GetString(311894902) & GetLabel7().Text.Trim & StringTable.GetString(311894805), MsgBoxStyle.Information, StringTable.GetString(311894722))
        Else
            ' TextBox2 holds the output folder. It must be non-empty and accepted by
            ' _formatter.IsValidPath, otherwise focus returns to it and nothing else runs.
            If GetTextBox2().Text.Trim = String.Empty Then
                MsgBox(StringTable.GetString(311894745))
                GetTextBox2().Focus()
            ElseIf GetTextBox2().Text.Trim <> String.Empty And Not _formatter.IsValidPath(GetTextBox2().Text.Trim) Then
                MsgBox(StringTable.GetString(311894766))
                GetTextBox2().Focus()

            Else
                ' The trimmed text is passed in, so surrounding whitespace is dropped along with
                ' whatever StripInvalidChars removes. The same is done for TextBox5, TextBox4 and
                ' TextBox3.
                If GetTextBox1().Text.Trim <> String.Empty Then
                    GetTextBox1().Text = _formatter.StripInvalidChars(CType(GetTextBox1().Text.Trim, String))
                End If

                If GetTextBox5().Text.Trim <> String.Empty Then
                    GetTextBox5().Text = _formatter.StripInvalidChars(CType(GetTextBox5().Text.Trim, String))
                End If

                If GetTextBox4().Text.Trim <> String.Empty Then
                    GetTextBox4().Text = _formatter.StripInvalidChars(CType(GetTextBox4().Text.Trim, String))
                End If

                If GetTextBox3().Text.Trim <> String.Empty Then
                    GetTextBox3().Text = _formatter.StripInvalidChars(CType(GetTextBox3().Text.Trim, String))
                End If

                ' Defaults are applied after stripping, so a field that stripping left empty still
                ' gets its string table default.
                If GetTextBox1().Text.Trim = String.Empty Then
                    GetTextBox1().Text = StringTable.GetString(311894658)
                End If
                If GetTextBox5().Text.Trim = String.Empty Then
                    GetTextBox5().Text = StringTable.GetString(311894674)
                End If
                If GetTextBox4().Text.Trim = String.Empty Then
                    GetTextBox4().Text = StringTable.GetString(311894691)
                End If
                If GetTextBox3().Text.Trim = String.Empty Then
                    GetTextBox3().Text = StringTable.GetString(311894700)
                End If


                ' AppState receives the trimmed values only after sanitising and defaulting, so it
                ' sees the same text that is later saved.
                AppState.FieldValue1 = GetTextBox1().Text.Trim
                AppState.FieldValue2 = GetTextBox5().Text.Trim
                AppState.FieldValue3 = GetTextBox4().Text.Trim
                AppState.FieldValue4 = GetTextBox3().Text.Trim


                ' The rest runs only while Button1 shows this caption. ConfirmOutputFolder changes
                ' that caption when the user declines to overwrite an existing folder.
                If GetButton1().Text = StringTable.GetString(311895042) Then
                    ' TabPage4 is added before the other pages are removed, so the tab control
                    ' always has a page to show. It ends up holding only TabPage4, which is then
                    ' selected.
                    GetTabControl1().TabPages.Add(GetTabPage4())
                    GetTabControl1().TabPages.Remove(GetTabPage1())
                    GetDataGridView1().Columns.Item(StringTable.GetString(311894593)).Frozen = False
                    GetTabControl1().TabPages.Remove(GetTabPage3())
                    GetTabControl1().TabPages.Remove(GetTabPage2())
                    GetTabControl1().SelectedTab = GetTabPage4()
                    GetButton2().Visible = False
                    GetButton1().Visible = False
                    GetButton3().Visible = False
                    ' Centres Button3 horizontally, 5 pixels from the top. For example, a width of
                    ' 600 and a button width of 100 give x = 300 - 50 = 250.
                    GetButton3().Location = New System.Drawing.Point(Me.Width / 2 - GetButton3().Width / 2, 5)

                    ' BuildSummary runs before any SaveSetting call, so if it throws, none of the
                    ' settings below are written.
                    BuildSummary()

                    ' SaveSetting stores each value in the per-user registry area under AppName
                    ' and SectionName. Check boxes and radio buttons are saved as their Boolean
                    ' text, "True" or "False".
                    SaveSetting(AppSettings.AppName, AppSettings.SectionName, StringTable.GetString(311894605), GetTextBox2().Text)

                    SaveSetting(AppSettings.AppName, AppSettings.SectionName, StringTable.GetString(311894614), GetTextBox1().Text)
                    SaveSetting(AppSettings.AppName, AppSettings.SectionName, StringTable.GetString(311894674), GetTextBox5().Text)
                    SaveSetting(AppSettings.AppName, AppSettings.SectionName, StringTable.GetString(311894691), GetTextBox4().Text)
                    SaveSetting(AppSettings.AppName, AppSettings.SectionName, StringTable.GetString(311894700), GetTextBox3().Text)
                    SaveSetting(AppSettings.AppName, AppSettings.SectionName, StringTable.GetString(311894632), GetCheckBox5().Checked.ToString)
                    SaveSetting(AppSettings.AppName, AppSettings.SectionName, StringTable.GetString(311894642), GetCheckBox1().Checked.ToString)
                    SaveSetting(AppSettings.AppName, AppSettings.SectionName, StringTable.GetString(311894535), GetCheckBox3().Checked.ToString)
                    SaveSetting(AppSettings.AppName, AppSettings.SectionName, StringTable.GetString(311894552), GetCheckBox4().Checked.ToString)
                    SaveSetting(AppSettings.AppName, AppSettings.SectionName, StringTable.GetString(311894571), GetRadioButton1().Checked.ToString)
                    SaveSetting(AppSettings.AppName, AppSettings.SectionName, StringTable.GetString(311894582), GetRadioButton3().Checked.ToString)
                    SaveSetting(AppSettings.AppName, AppSettings.SectionName, StringTable.GetString(311901637), GetRadioButton2().Checked.ToString)
                    SaveSetting(AppSettings.AppName, AppSettings.SectionName, StringTable.GetString(311901648), GetRadioButton4().Checked.ToString)
                    SaveSetting(AppSettings.AppName, AppSettings.SectionName, StringTable.GetString(311901663), GetCheckBox2().Checked.ToString)
                    SaveSetting(AppSettings.AppName, AppSettings.SectionName, StringTable.GetString(311901685), GetCheckBox6().Checked.ToString)
                    If AppSettings.IsTrialMode = True Then
                        ' Count is called with TrialLimit, then again with 0. Only if that second
                        ' call returns True are TRE and Application.Exit run, ending the program
                        ' after the settings above were already saved.
                        AppHost.GetForms().GetTrialForm().Count(AppSettings.TrialLimit)

                        If AppHost.GetForms().GetTrialForm().Count(0) = True Then
                            AppHost.GetForms().GetTrialForm().TRE()
                            Application.Exit()
                        End If

                    End If

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the output suffix, then either stops (when the user keeps an existing folder) or
    ''' copies the template, runs scripts, saves project files and records the output folder.
    ''' </summary>
    Private Sub BuildSummary()

        ' Shrinks Entries by one, dropping its last element while keeping the rest. For example, a
        ' length of 5 becomes 4 (indexes 0 to 3). Each call removes one more element.
        ReDim Preserve AppSettings.Entries(AppSettings.Entries.Length - 2)

        CenterPanel()

        GetRichTextBox3().Clear()

        CodeResolver.WriteLog(GetRichTextBox3(), StringTable.GetString(311901571))

        ' OutputSuffix is appended to, not reset, so pieces add onto whatever value it already
        ' held. The first piece added is the same entry that is later used to join TextBox2 and
        ' the suffix.
        AppSettings.OutputSuffix = AppSettings.OutputSuffix + StringTable.GetString(311897200)

        If AppSettings.DatabaseType = StringTable.GetString(311901592) Then
            AppSettings.OutputSuffix = AppSettings.OutputSuffix + StringTable.GetString(311901603)
        End If

        If AppSettings.DatabaseType = StringTable.GetString(311901615) Then
            AppSettings.OutputSuffix = AppSettings.OutputSuffix + StringTable.GetString(311901622)
        End If

        If AppSettings.DatabaseType = StringTable.GetString(311901509) Then
            AppSettings.OutputSuffix = AppSettings.OutputSuffix + StringTable.GetString(311901516)
        End If

        If AppSettings.ProjectType = StringTable.GetString(311901531) Then

            AppSettings.OutputSuffix = AppSettings.OutputSuffix + StringTable.GetString(311901538)
        End If

        If AppSettings.ProjectType = StringTable.GetString(311901548) Then

            AppSettings.OutputSuffix = AppSettings.OutputSuffix + StringTable.GetString(311901559)
        End If

        ' Each of these two check boxes contributes only when it is both checked and enabled. A
        ' checked but disabled box adds nothing.
        If GetCheckBox2().Checked = True And GetCheckBox2().Enabled = True Then
            AppSettings.OutputSuffix = AppSettings.OutputSuffix + StringTable.GetString(311901441)
        End If

        If GetCheckBox5().Checked = True And GetCheckBox5().Enabled = True Then
            AppSettings.OutputSuffix = AppSettings.OutputSuffix + StringTable.GetString(311901451)
        End If


        ' Trimming here removes surrounding whitespace left by the appended pieces before the
        ' folder name is derived.
        AppSettings.OutputSuffix = AppSettings.OutputSuffix.Trim
        CodeResolver.WriteLog(GetRichTextBox3(), StringTable.GetString(311901460), Color.Green)
        ' The folder path is TextBox2, then the joining entry, then the suffix with one entry
        ' removed and then another replaced. It is rebuilt the same way for the log, the existence
        ' check, the template copy, the script folder and OutputFolder. A change to it must be
        ' made in all of these places, or they will point at different folders.
        CodeResolver.WriteLog(GetRichTextBox3(), StringTable.GetString(311901474) & GetTextBox2().Text & StringTable.GetString(311897200) & Replace(Replace(AppSettings.OutputSuffix, StringTable.GetString(311901494), String.Empty), StringTable.GetString(311897200), StringTable.GetString(311901397)) & StringTable.GetString(311901407))

        ' When ConfirmOutputFolder returns False, nothing is copied or run and OutputFolder keeps
        ' its old value.
        If ConfirmOutputFolder(GetTextBox2().Text + StringTable.GetString(311897200) + Replace(Replace(AppSettings.OutputSuffix, StringTable.GetString(311901494), String.Empty), StringTable.GetString(311897200), StringTable.GetString(311901397))) = True Then

            CodeResolver.WriteLog(GetRichTextBox3(), StringTable.GetString(311901460), Color.Green)
            ' The template source is TemplatePath plus the suffix with only the removal applied.
            ' The destination also has the replacement applied.
            CodeResolver.CopyTemplate(GetRichTextBox3(), AppSettings.TemplatePath & Replace(AppSettings.OutputSuffix, StringTable.GetString(311901494), String.Empty), GetTextBox2().Text & StringTable.GetString(311897200) & Replace(Replace(AppSettings.OutputSuffix, StringTable.GetString(311901494), String.Empty), StringTable.GetString(311897200), StringTable.GetString(311901397)), Replace(AppSettings.OutputSuffix, StringTable.GetString(311901494), String.Empty))

            ' The script folder is the output folder plus a further entry. RunSqlScripts appends
            ' file names directly, so this argument has to end where a file name can follow.
            RunSqlScripts(GetTextBox2().Text + StringTable.GetString(311897200) + Replace(Replace(AppSettings.OutputSuffix, StringTable.GetString(311901494), String.Empty), StringTable.GetString(311897200), StringTable.GetString(311901397)) + StringTable.GetString(311901416))

            SaveProjectFiles()
            AppSettings.OutputFolder = GetTextBox2().Text + StringTable.GetString(311897200) + Replace(Replace(AppSettings.OutputSuffix, StringTable.GetString(311901494), String.Empty), StringTable.GetString(311897200), StringTable.GetString(311901397))
            GetTabControl1().SelectedTab.Text = StringTable.GetString(311901428)

            If GetCheckBox6().Checked = True Then
                OpenExternalTool()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Runs only for the database type matched by the same entry as the third DatabaseType branch
    ''' of BuildSummary, and only when CheckBox4 is checked. Every file in the folder is processed,
    ''' with no filter on name or extension.
    ''' </summary>
    Private Sub RunSqlScripts(ByVal path As String)
        If AppSettings.DatabaseType = StringTable.GetString(311901509) And GetCheckBox4().Checked Then

            Dim di As New IO.DirectoryInfo(path)
            Dim aryFi As IO.FileInfo() = di.GetFiles()
            Dim fi As IO.FileInfo

            For Each fi In aryFi
                CodeResolver.WriteLog(GetRichTextBox3(), StringTable.GetString(311901323) & fi.Name & StringTable.GetString(311901407))

                ' The path is built by plain concatenation, so the folder argument must already
                ' end with a separator.
                Dim acoF As String = IO.File.ReadAllText(path + fi.Name)

                ' A new connection is opened for each file, and all statements of that file run on
                ' it.
                Dim ENNECCTIONSTR As New System.Data.SqlClient.SqlConnection(AppState.ConnectionString)
                Try

                    ' The file text is split into statements on a pattern from the string table,
                    ' matched case-insensitively with ^ and $ applying per line. Blank pieces are
                    ' skipped below.
                    Dim SArray As String() = System.Text.RegularExpressions.Regex.Split(acoF, StringTable.GetString(311901346), (System.Text.RegularExpressions.RegexOptions.IgnoreCase Or System.Text.RegularExpressions.RegexOptions.Multiline))


                    ENNECCTIONSTR.Open()

                    For Each SINGLELINE As String In SArray

                        If SINGLELINE.Trim <> String.Empty Then
                            Dim adf = New System.Data.SqlClient.SqlCommand(SINGLELINE, ENNECCTIONSTR)
                            ' Statements run one by one with no transaction. When one fails, the
                            ' earlier statements in the same file stay applied and the later ones
                            ' are not run.
                            adf.ExecuteNonQuery()
                        End If

                    Next

                    ENNECCTIONSTR.Close()

                Catch ex As SqlClient.SqlException
                    ' A failing statement is logged in red in place of the green success entry.
                    ENNECCTIONSTR.Close()
                    CodeResolver.WriteLog(GetRichTextBox3(), ex.Message, Color.Red)
                    ' Skips to the next file, so a file that failed gets no green success entry.
                    ' Only SqlException is caught here; any other exception leaves the method.
                    Continue For
                End Try

                CodeResolver.WriteLog(GetRichTextBox3(), StringTable.GetString(311901460), Color.Green)
            Next

        End If

    End Sub

    ''' <summary>
    ''' Returns True when the folder is absent, with no prompt. If it exists, a Yes answer deletes
    ''' the whole folder and returns True. A No answer logs in red, changes Button1's caption and
    ''' returns False.
    ''' </summary>
    Private Function ConfirmOutputFolder(ByVal path As String) As Boolean
        If IO.Directory.Exists(path) = True Then
            Dim fggh = MsgBox(StringTable.GetString(311901365), MsgBoxStyle.YesNo, StringTable.GetString(311901282))
            If fggh = MsgBoxResult.Yes Then
                CodeResolver.DeleteDirectory(path)
            Else
                CodeResolver.WriteLog(GetRichTextBox3(), StringTable.GetString(311901186), Color.Red)
                GetButton1().Text = StringTable.GetString(311894940)

                Return False
            End If
        End If

        Return True
    End Function

    Private Sub WriteLinesToFile(ByVal fileName As String)
        ' Always uses file number 1, so no other file may be open under that number.
        ' OpenMode.Output creates the file or overwrites an existing one.
        FileOpen(1, GetTextBox2().Text.Trim & StringTable.GetString(311897208) & AppState.ProjectName + fileName, OpenMode.Output)
        ' Writes row 0 of OutputLines for columns 0 through GetUpperBound(1) - 1. For example, an
        ' upper bound of 5 writes columns 0 to 4.
        For itxt3 = 0 To AppSettings.OutputLines.GetUpperBound(1) - 1
            PrintLine(1, AppSettings.OutputLines(0, itxt3))
        Next

        FileClose(1)
    End Sub

    Private Sub BrowseFolderClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The dialog result is not checked, so TextBox2 gets the dialog's SelectedPath whether the
        ' user confirmed or cancelled.
        GetFolderDialog().ShowDialog()
        GetTextBox2().Text = GetFolderDialog().SelectedPath
    End Sub

    ''' <summary>
    ''' Walks the tree depth-first in pre-order, also descending into unchecked nodes. For example,
    ''' an unchecked A with a checked child A1 and a checked sibling B gives [A1, B].
    ''' </summary>
    Private Function GetCheckedNodes(ByVal nodes As TreeNodeCollection) As ArrayList
        Dim result As New ArrayList
        For Each node As TreeNode In nodes
            If node.Checked Then result.Add(node)
            result.AddRange(GetCheckedNodes(node.Nodes))
        Next
        Return result
    End Function

    ''' <summary>
    ''' Same pre-order walk without the Checked filter, so each node appears once, before its
    ''' descendants.
    ''' </summary>
    Private Function GetAllNodes(ByVal nodes As TreeNodeCollection) As ArrayList
        Dim Output As New ArrayList
        For Each node As TreeNode In nodes
            Output.Add(node)
            Output.AddRange(GetAllNodes(node.Nodes))
        Next
        Return Output
    End Function

    Public Sub LoadTree() Handles MyBase.Load
        Try
            ' The AfterCheck handler is detached while nodes are checked from code, so
            ' PropagateNodeCheck does not react to this setup. It is attached again at the end of
            ' the try block.
            RemoveHandler GetTreeView2().AfterCheck, AddressOf PropagateNodeCheck
            GetTreeView2().Nodes.Clear()
            GetTreeView2().Nodes.Add(StringTable.GetString(311901238) & AppState.ProjectName)

            Dim groupIndex As Integer = 0

            Dim groupCount As Integer = 0

            For node_pos = 0 To AppSettings.Entries.Length - 1

                ' A group node is added only when a matching entry's GroupName differs from the
                ' next entry's. The last entry never adds one, and a group that reappears after
                ' another group gets a second node.
                If AppSettings.Entries(node_pos).Kind = StringTable.GetString(311897489) Then
                    If node_pos < AppSettings.Entries.Length - 1 Then
                        If AppSettings.Entries(node_pos).GroupName <> AppSettings.Entries(node_pos + 1).GroupName Then
                            GetTreeView2().Nodes.Item(0).Nodes.Add(AppSettings.Entries(node_pos).GroupName)
                        End If

                    End If

                End If

            Next

            groupCount = GetTreeView2().Nodes.Item(0).Nodes.Count

            For groupIndex = 0 To GetTreeView2().Nodes.Item(0).Nodes.Count - 1
                For node_pos = 0 To AppSettings.Entries.Length - 1

                    If AppSettings.Entries(node_pos).Kind = StringTable.GetString(311897489) Then

                        ' Items are attached by comparing group text, so every group node with the
                        ' same text receives all of that group's matching entries.
                        If GetTreeView2().Nodes.Item(0).Nodes.Item(groupIndex).Text = AppSettings.Entries(node_pos).GroupName Then
                            GetTreeView2().Nodes.Item(0).Nodes.Item(groupIndex).Nodes.Add(AppSettings.Entries(node_pos).ItemName)
                        End If
                    End If

                Next
            Next

            'Check parent node

            For groupIndex = 0 To GetTreeView2().Nodes.Item(0).Nodes.Count - 1
                For node_pos = 0 To AppSettings.Entries.Length - 1

                    If AppSettings.Entries(node_pos).Kind = StringTable.GetString(311897489) Then

                        If GetTreeView2().Nodes.Item(0).Nodes.Item(groupIndex).Text = AppSettings.Entries(node_pos).GroupName Then

                            For pos = 0 To GetTreeView2().Nodes.Item(0).Nodes.Item(groupIndex).Nodes.Count - 1

                                If GetTreeView2().Nodes.Item(0).Nodes.Item(groupIndex).Nodes.Item(pos).Text = AppSettings.Entries(node_pos).ItemName Then

                                    ' A group node is checked whenever any of its matching entries
                                    ' is checked. Item nodes are matched by text, so items with
                                    ' the same name under one group are all checked together.
                                    If AppSettings.Entries(node_pos).IsChecked = True Then
                                        GetTreeView2().Nodes.Item(0).Nodes.Item(groupIndex).Checked = True
                                        GetTreeView2().Nodes.Item(0).Nodes.Item(groupIndex).Nodes.Item(pos).Checked = True
                                    End If
                                End If
                            Next

                        End If

                    End If

                Next
            Next


            'Expand the treeview
            If GetTreeView2().Nodes.Count > 0 Then
                GetTreeView2().Nodes.Item(0).Expand()
            End If
            AddHandler GetTreeView2().AfterCheck, AddressOf PropagateNodeCheck
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
