' Runs a tabbed setup wizard's checks in one handler, choosing the stage from the selected tab
' page and the `_currentMode` string. From the first page it opens the third page and clicks the
' second button. On the third page in the first mode it checks for column type mismatches, the
' number of field groups and, in relation mode, a reference between exactly two groups, whose ends
' it stores in `AppState`. It then moves `_currentMode` on and calls `ShowNextStep`. In the second
' mode it checks that every selected group has a primary key field, then either reports the groups
' that lack one or adds the second page and swaps the buttons. `_lastMatchedKey` is reused as the
' running group name by each scan over `AppSettings.Fields`.
Partial Public NotInheritable Class DatabaseSetupControl
    Inherits UserControl

    ''' <summary>
    ''' Picks one of three branches: first page selected, third page in the first mode, or third
    ''' page in the second mode. Any other combination only toggles the cursor and the update lock.
    ''' </summary>
    Private Sub ValidateAndRefresh(ByVal sender As Object, ByVal e As EventArgs)
        ' Paired with the call passing zero at the end of the method, next to the cursor reset.
        CodeResolver.LockWindowUpdate(Me.Handle.ToInt32)
        Me.Cursor = Cursors.WaitCursor
        If GetTabControl1().SelectedTab Is GetTabPage1() Then
            GetSplitContainer5().Panel2Collapsed = True
            ' The second branch runs only while `_currentMode` holds this same string, so leaving
            ' the first page always restarts validation from the first mode.
            _currentMode = StringTable.GetString(311900304)
            ResetValidation()
            ' Exceptions here are discarded. If no node is selected, `SelectedNode` is Nothing and
            ' reading `.Text` throws, so the page stays as it is and the button is not clicked.
            Try
                If Not GetTreeView1().SelectedNode.Text Is System.DBNull.Value Then
                    ' The third page is added at most once per call, at the first selected field.
                    ' With no field selected, it is not added, but the button click below still
                    ' runs.
                    For index As Integer = 0 To (AppSettings.Fields.Length - 1)
                        If AppSettings.Fields(index).Selected = True Then
                            GetTabControl1().TabPages.Add(GetTabPage3())
                            GetDataGridView1().Columns(StringTable.GetString(311894593)).Frozen = False
                            GetTabControl1().SelectedTab = GetTabPage3()
                            Exit For
                        End If
                    Next
                    ' Raises the second button's Click handler whether or not a field was found
                    ' selected above.
                    GetButton2().PerformClick()
                End If

            Catch ex As Exception
            End Try

        ElseIf GetTabControl1().SelectedTab Is GetTabPage3() And _currentMode = StringTable.GetString(311900304) Then
            ' First-mode checks on the third page. `pageSwitch` records a type mismatch, and
            ' `ouCont` counts distinct groups; both gate the advance to the second mode.
            Try
                GetSplitContainer4().Panel2Collapsed = True
                GetSplitContainer5().Panel2Collapsed = True
                ' Hidden while the checks run and shown again at the end of the second Try block.
                GetTableLayoutPanel2().Visible = False
                Dim varNothing As Integer = 0
                Dim pageSwitch As Boolean = False
                Dim ouCont As Integer = 0
                Dim dupAccount As String = String.Empty
                ' Seeds the log box with a heading; each mismatch found below appends its own line
                ' plus a separator.
                GetRichTextBox5().Text = StringTable.GetString(311900330)
                ' `InStr` gives the 1-based position of the flag text in `ModeFlags`, or 0 when it
                ' is absent, so "> 0" means the flag is present.
                If InStr(AppSettings.ModeFlags, StringTable.GetString(311900254)) > 0 Then
                    For o As Integer = 0 To (AppSettings.Fields.Length - 1)
                        ' A field is checked only if it is selected, enabled, and its `SyncFlag`
                        ' equals the numeric value of the table string. `CDbl` parses that string
                        ' with the current culture.
                        If AppSettings.Fields(o).Selected And AppSettings.Fields(o).SyncFlag = CDbl(StringTable.GetString(311897489)) And AppSettings.Fields(o).IsEnabled Then
                            ' A mismatch is the field's own `ColumnType` differing from the
                            ' `ColumnType` recorded for the column it references.
                            If AppSettings.Fields(o).ColumnType <> AppSettings.Fields(o).RefColumnType Then
                                ' One modal message per mismatching field, so three mismatches
                                ' mean three dialogs before the log is shown.
                                MsgBox(StringTable.GetString(311900272) + AppSettings.Fields(o).ColumnName + StringTable.GetString(311900212) + AppSettings.Fields(o).ColumnType + StringTable.GetString(311900222) + AppSettings.Fields(o).RefColumnName + StringTable.GetString(311900212) + AppSettings.Fields(o).RefColumnType + StringTable.GetString(311901148) + AppSettings.Fields(o).ColumnName + StringTable.GetString(311900212) + AppSettings.Fields(o).ColumnType + StringTable.GetString(311901072) + AppSettings.Fields(o).ColumnName + StringTable.GetString(311900212) + AppSettings.Fields(o).RefColumnType + StringTable.GetString(311901087), MsgBoxStyle.Information)
                                ' Rebuilt for each mismatch, not accumulated; the accumulation
                                ' happens in the log box text below.
                                dupAccount = StringTable.GetString(311901094) + AppSettings.Fields(o).ColumnName + StringTable.GetString(311900212) + AppSettings.Fields(o).ColumnType + StringTable.GetString(311900222) + AppSettings.Fields(o).RefColumnName + StringTable.GetString(311900212) + AppSettings.Fields(o).RefColumnType + StringTable.GetString(311901000) + AppSettings.Fields(o).ColumnName + StringTable.GetString(311900212) + AppSettings.Fields(o).ColumnType + StringTable.GetString(311901072) + AppSettings.Fields(o).ColumnName + StringTable.GetString(311900212) + AppSettings.Fields(o).RefColumnType + StringTable.GetString(311901087)
                                GetRichTextBox5().Text = GetRichTextBox5().Text + dupAccount
                                GetRichTextBox5().Text = GetRichTextBox5().Text + StringTable.GetString(311901050)
                                pageSwitch = True
                                ' Only the first-level children of the first root node are
                                ' searched. Every child whose text equals the field's group name
                                ' is unchecked.
                                For ouCount As Integer = 0 To (GetTreeView2().Nodes(0).Nodes.Count - 1)
                                    If GetTreeView2().Nodes(0).Nodes(ouCount).Text = AppSettings.Fields(o).GroupName Then
                                        GetTreeView2().Nodes(0).Nodes(ouCount).Checked = False
                                    End If
                                Next
                            End If
                        End If
                    Next
                End If
                ' On any mismatch the user goes back to the first page, with the log highlighted
                ' and its panel expanded.
                If pageSwitch = True Then
                    GetTabControl1().SelectedTab = GetTabPage1()
                    GetRichTextBox5().BackColor = Color.LightYellow
                    GetSplitContainer5().Panel2Collapsed = False
                End If
                ' Counts groups only when relations are on, one of four mode flags is present and
                ' the relation-mode flag is absent. With that flag present, `ouCont` stays 0, so
                ' the advance below for relations never fires and the relation block decides
                ' instead.
                If AppSettings.UseRelations And (InStr(AppSettings.ModeFlags, StringTable.GetString(311900949)) > 0 Or InStr(AppSettings.ModeFlags, StringTable.GetString(311900959)) > 0 Or InStr(AppSettings.ModeFlags, StringTable.GetString(311900969)) > 0 Or InStr(AppSettings.ModeFlags, StringTable.GetString(311900979)) > 0) And InStr(AppSettings.ModeFlags, StringTable.GetString(311900989)) = 0 Then
                    _lastMatchedKey = Nothing
                    ' Counts changes of `GroupName` across selected grouped fields and stops once
                    ' it passes one. Groups A, A, B give 2. A, A, A give 1. No selected grouped
                    ' field gives 0, which also fails the check.
                    For ouCountInstance2 As Integer = 0 To (AppSettings.Fields.Length - 1)
                        If AppSettings.Fields(ouCountInstance2).Selected And Not IsNothing(AppSettings.Fields(ouCountInstance2).GroupName) Then
                            If AppSettings.Fields(ouCountInstance2).GroupName <> _lastMatchedKey Then
                                ouCont += 1
                                _lastMatchedKey = AppSettings.Fields(ouCountInstance2).GroupName
                                If ouCont > 1 Then
                                    Exit For
                                End If
                            End If
                        End If
                    Next
                    ' Exactly one group is required here. Zero or more than one sends the user
                    ' back to the first page with a message.
                    If ouCont <> 1 Then
                        GetTabControl1().SelectedTab = GetTabPage1()
                        MsgBox(StringTable.GetString(311900872), MsgBoxStyle.Information, StringTable.GetString(311894722))
                    End If
                End If
                ' Advances only when no mismatch sent the user back. With relations on, it also
                ' requires exactly one counted group.
                If AppSettings.UseRelations And (InStr(AppSettings.ModeFlags, StringTable.GetString(311900949)) > 0 Or InStr(AppSettings.ModeFlags, StringTable.GetString(311900959)) > 0 Or InStr(AppSettings.ModeFlags, StringTable.GetString(311900969)) > 0 Or InStr(AppSettings.ModeFlags, StringTable.GetString(311900979)) > 0) Then
                    If ouCont = 1 And varNothing = 0 And Not pageSwitch Then
                        _currentMode = StringTable.GetString(311900823)
                        ShowNextStep()
                    End If
                ElseIf Not AppSettings.UseRelations And (InStr(AppSettings.ModeFlags, StringTable.GetString(311900949)) > 0 Or InStr(AppSettings.ModeFlags, StringTable.GetString(311900959)) > 0 Or InStr(AppSettings.ModeFlags, StringTable.GetString(311900969)) > 0 Or InStr(AppSettings.ModeFlags, StringTable.GetString(311900979)) > 0) Then
                    ' Without relations, the group count is not checked; any of the four flags
                    ' with no mismatch is enough to advance.
                    If varNothing = 0 And Not pageSwitch Then
                        _currentMode = StringTable.GetString(311900823)
                        ShowNextStep()
                    End If
                End If

            Catch ex As Exception
                ' Unlike the other two Try blocks in this method, this one shows the exception
                ' text instead of discarding it.
                MsgBox(ex.Message)
            End Try
            Try
                Dim relationValid As Boolean = True
                ' Relation mode: the first column of each of the first two selected groups must be
                ' linked by a reference, in either direction.
                If InStr(AppSettings.ModeFlags, StringTable.GetString(311900989)) > 0 Then
                    Dim firstTable As String = Nothing
                    Dim secondTable As String = Nothing
                    Dim firstColumn As String = Nothing
                    Dim secondColumn As String = Nothing
                    Dim forwardFound As Boolean = False
                    Dim reverseFound As Boolean = False
                    Dim groupCount As Integer = 0
                    _lastMatchedKey = Nothing
                    ' Stays False unless the forward or reverse search below confirms the link;
                    ' this feeds both the error message and the later advance guard.
                    relationValid = False
                    ' Records the table and column of the first field in group one and in group
                    ' two. A third change of group name raises `groupCount` to 3, and so does a
                    ' group whose selected fields are not adjacent, as in A, B, A; either way the
                    ' relation check fails.
                    For index As Integer = 0 To (AppSettings.Fields.Length - 1)
                        If AppSettings.Fields(index).Selected And Not IsNothing(AppSettings.Fields(index).GroupName) Then
                            If AppSettings.Fields(index).GroupName <> _lastMatchedKey Then
                                groupCount += 1
                                _lastMatchedKey = AppSettings.Fields(index).GroupName
                                If groupCount = 1 Then
                                    firstTable = AppSettings.Fields(index).TableName
                                    firstColumn = AppSettings.Fields(index).ColumnName
                                ElseIf groupCount = 2 Then
                                    secondTable = AppSettings.Fields(index).TableName
                                    secondColumn = AppSettings.Fields(index).ColumnName
                                End If
                            End If
                        End If
                    Next
                    ' Only with exactly two groups are the stored relation values cleared and
                    ' searched for, so a failed search leaves them empty rather than stale.
                    If groupCount = 2 Then
                        AppState.ForeignTable = Nothing
                        AppState.ForeignColumn = Nothing
                        AppState.PrimaryTable = Nothing
                        AppState.PrimaryColumn = Nothing
                        AppState.SelectedRefTable = Nothing
                        AppState.SelectedRefColumn = Nothing
                        AppState.SelectedTable = Nothing
                        AppState.SelectedColumn = Nothing
                        AppState.SelectedTableCaption = Nothing
                        AppState.SelectedColumnCaption = Nothing
                        AppState.SelectedDescription = Nothing
                        AppState.SelectedColumnType = Nothing
                        AppState.SelectedDefaultValue = Nothing
                        If AppState.ForeignTable = Nothing Then
                            ' Forward search: a selected field that is the first group's column
                            ' and has a referenced table. Its values are copied into `AppState`
                            ' even if it points elsewhere; the loop stops only when it references
                            ' the second group's column.
                            For index As Integer = 0 To (AppSettings.Fields.Length - 1)
                                If AppSettings.Fields(index).Selected Then
                                    If firstTable = AppSettings.Fields(index).TableName And firstColumn = AppSettings.Fields(index).ColumnName Then
                                        If AppSettings.Fields(index).RefTableName <> String.Empty Then
                                            AppState.ForeignTable = AppSettings.Fields(index).RefTableName
                                            AppState.ForeignColumn = AppSettings.Fields(index).RefColumnName
                                            AppState.PrimaryTable = AppSettings.Fields(index).TableName
                                            AppState.PrimaryColumn = AppSettings.Fields(index).ColumnName
                                            AppState.RelationIndex = index
                                            AppState.SelectedRefTable = AppSettings.Fields(index).RefTableName
                                            AppState.SelectedRefColumn = AppSettings.Fields(index).RefColumnName
                                            AppState.SelectedTable = AppSettings.Fields(index).TableName
                                            AppState.SelectedColumn = AppSettings.Fields(index).ColumnName
                                            AppState.SelectedTableCaption = AppSettings.Fields(index).TableCaption
                                            AppState.SelectedColumnCaption = AppSettings.Fields(index).ColumnCaption
                                            AppState.SelectedDescription = AppSettings.Fields(index).Description
                                            AppState.SelectedColumnType = AppSettings.Fields(index).ColumnType
                                            AppState.SelectedDefaultValue = AppSettings.Fields(index).DefaultValue
                                            If firstTable = AppState.PrimaryTable And firstColumn = AppState.PrimaryColumn And secondTable = AppState.ForeignTable And secondColumn = AppState.ForeignColumn Then
                                                forwardFound = True
                                                Exit For
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                        End If
                        ' Reverse search, run only if the forward one failed: the second group's
                        ' column must reference the first group's column.
                        If Not forwardFound Then
                            For index As Integer = 0 To (AppSettings.Fields.Length - 1)
                                If AppSettings.Fields(index).Selected Then
                                    If secondTable = AppSettings.Fields(index).TableName And secondColumn = AppSettings.Fields(index).ColumnName Then
                                        If AppSettings.Fields(index).RefTableName <> String.Empty Then
                                            AppState.ForeignTable = AppSettings.Fields(index).RefTableName
                                            AppState.ForeignColumn = AppSettings.Fields(index).RefColumnName
                                            AppState.PrimaryTable = AppSettings.Fields(index).TableName
                                            AppState.PrimaryColumn = AppSettings.Fields(index).ColumnName
                                            AppState.RelationIndex = index
                                            AppState.SelectedRefTable = AppSettings.Fields(index).RefTableName
                                            AppState.SelectedRefColumn = AppSettings.Fields(index).RefColumnName
                                            AppState.SelectedTable = AppSettings.Fields(index).TableName
                                            AppState.SelectedColumn = AppSettings.Fields(index).ColumnName
                                            AppState.SelectedTableCaption = AppSettings.Fields(index).TableCaption
                                            AppState.SelectedColumnCaption = AppSettings.Fields(index).ColumnCaption
                                            AppState.SelectedDescription = AppSettings.Fields(index).Description
                                            AppState.SelectedColumnType = AppSettings.Fields(index).ColumnType
                                            AppState.SelectedDefaultValue = AppSettings.Fields(index).DefaultValue
                                            If firstTable = AppState.ForeignTable And firstColumn = AppState.ForeignColumn And secondTable = AppState.PrimaryTable And secondColumn = AppState.PrimaryColumn Then
                                                reverseFound = True
                                                Exit For
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    End If
                    ' In both confirmed directions, `Primary*` ends up as the column carrying the
                    ' reference and `Foreign*` as the column it points to. For example, with
                    ' `Orders.CustomerId` referencing `Customers.Id`, Primary is Orders and
                    ' Foreign is Customers.
                    If forwardFound Then
                        If firstTable = AppState.PrimaryTable And firstColumn = AppState.PrimaryColumn And secondTable = AppState.ForeignTable And secondColumn = AppState.ForeignColumn Then
                            relationValid = True
                            AppState.ForeignTable = secondTable
                            AppState.ForeignColumn = secondColumn
                            AppState.PrimaryTable = firstTable
                            AppState.PrimaryColumn = firstColumn
                        End If
                    End If
                    ' A reverse match swaps roles, so the first group becomes the foreign side and
                    ' the second the primary side.
                    If reverseFound Then
                        If firstTable = AppState.ForeignTable And firstColumn = AppState.ForeignColumn And secondTable = AppState.PrimaryTable And secondColumn = AppState.PrimaryColumn Then
                            relationValid = True
                            AppState.ForeignTable = firstTable
                            AppState.ForeignColumn = firstColumn
                            AppState.PrimaryTable = secondTable
                            AppState.PrimaryColumn = secondColumn
                        End If
                    End If
                    ' Covers both the wrong group count and two groups with no reference between
                    ' their first columns.
                    If Not (groupCount = 2) Or Not relationValid Then
                        GetTabControl1().SelectedTab = GetTabPage1()
                        MsgBox(StringTable.GetString(311900853), MsgBoxStyle.Information, StringTable.GetString(311899553))
                    End If
                End If
                ' relationValid starts True, so this flag test keeps the advance to the relation
                ' mode only. A user sent back to page one above, for a type mismatch or an invalid
                ' relation, does not advance.
                If relationValid And GetTabControl1().SelectedTab IsNot GetTabPage1() And InStr(AppSettings.ModeFlags, StringTable.GetString(311900989)) > 0 Then
                    _currentMode = StringTable.GetString(311900823)
                    ShowNextStep()
                End If
                ' Restores the layout panel hidden at the start of the first Try block.
                GetTableLayoutPanel2().Visible = True
            Catch ex As Exception
            End Try
        ElseIf GetTabControl1().SelectedTab Is GetTabPage3() And _currentMode = StringTable.GetString(311900823) Then
            ' Second-mode checks: each run of adjacent fields sharing a group name must contain a
            ' selected primary key field when either of two option flags is set.
            GetSplitContainer4().Panel2Collapsed = True
            Dim missingCount As Integer = 0
            Dim hasKey As Boolean = False
            Dim dupAccount As String = String.Empty
            ' Holds the current group name, which is used in the message and log line for a group
            ' without a key.
            _lastMatchedKey = Nothing
            GetRichTextBox4().Text = StringTable.GetString(311899580)
            For index As Integer = 0 To (AppSettings.Fields.Length - 1)
                If AppSettings.Fields(index).Selected And Not IsNothing(AppSettings.Fields(index).GroupName) Then
                    _lastMatchedKey = AppSettings.Fields(index).GroupName
                    If hasKey Then
                        hasKey = False
                    End If
                    ' Scans forward to the end of the current run of equal `GroupName` values.
                    ' Moving `index` to the run's last element makes the outer loop resume at the
                    ' next group. For A, A(key), B: the first pass covers 0–1 with a key; the next
                    ' pass covers 2 with no key.
                    For groupIndex As Integer = index To (AppSettings.Fields.Length - 1)
                        If AppSettings.Fields(groupIndex).Selected And Not IsNothing(AppSettings.Fields(groupIndex).GroupName) Then
                            If AppSettings.Fields(groupIndex).IsPrimaryKey Then
                                hasKey = True
                            End If
                        End If
                        ' `OrElse` stops before `groupIndex + 1` is read on the last element,
                        ' which would be out of range.
                        If groupIndex = AppSettings.Fields.Length - 1 OrElse AppSettings.Fields(groupIndex).GroupName <> AppSettings.Fields(groupIndex + 1).GroupName Then
                            index = groupIndex
                            Exit For
                        End If
                    Next
                    ' Without either option flag, a group is never reported, and the branch always
                    ' proceeds to the second page.
                    If InStr(AppSettings.OptionFlags, StringTable.GetString(311899411)) > 0 Or InStr(AppSettings.OptionFlags, StringTable.GetString(311899421)) > 0 Then
                        If Not hasKey Then
                            missingCount += 1
                            ' Each group without a key gets one dialog and one log line, and adds
                            ' to `missingCount`.
                            MsgBox(StringTable.GetString(311899451) + _lastMatchedKey + StringTable.GetString(311899275), MsgBoxStyle.Information)
                            dupAccount = StringTable.GetString(311899306) + _lastMatchedKey + StringTable.GetString(311899275)
                            GetRichTextBox4().Text = GetRichTextBox4().Text + dupAccount
                            GetRichTextBox4().Text = GetRichTextBox4().Text + StringTable.GetString(311901050)
                        End If
                    End If
                End If
            Next
            ' Any missing key keeps the user on the third page, with the log highlighted and its
            ' panel expanded.
            If missingCount > 0 Then
                GetTabControl1().SelectedTab = GetTabPage3()
                GetRichTextBox4().BackColor = Color.LightYellow
                GetSplitContainer4().Panel2Collapsed = False
            Else
                ' All groups passed: the second page is added and selected, and only the first
                ' button remains.
                GetTabControl1().TabPages.Add(GetTabPage2())
                GetTabControl1().SelectedTab = GetTabPage2()
                GetButton2().Visible = False
                GetButton3().Visible = False
                GetButton1().Visible = True
                ' Centres the button horizontally at y = 5. A width of 600 and a button of 101
                ' give 300 − 50.5 = 249.5, which `CInt` rounds half to even as 250.
                GetButton1().Location = New Point(CInt(Me.Width / 2 - GetButton1().Width / 2), 5)
            End If
        End If
        ' Restores the cursor and clears the update lock set at entry.
        Me.Cursor = Cursors.Default
        CodeResolver.LockWindowUpdate(0)
    End Sub
End Class
