' Drives a database-setup user control whose grid rows take their combo-box choices from the
' shared AppSettings.ConfLan list, plus a helper that reads a SQL query into a two-dimensional
' object array. The combo rebuilders match each row's cells 19, 20, 12 and 13 against ConfLan
' entries that carry one fixed tag. FillTypeCombo instead picks a fixed item set for cell 27 from
' the value in cell 12. Event handlers copy check box and radio button states into AppSettings and
' rearrange tabs and buttons when a tab is selected. Another handler saves one flag to the
' registry, then may run an external process that blocks until it exits.
' SqlQueryHelper.QueryToTable opens its own connection, fills an ObjectHolder and publishes the
' column count through AppState.
Imports System.Data.SqlClient

Partial Public NotInheritable Class DatabaseSetupControl
    Inherits UserControl

    ''' <summary>
    ''' Refills the option lists of combo cells 21 and 23 in every row whose cell 20 is not blank;
    ''' rows with a blank cell 20 keep their lists. Unlike RebuildRowCombos, it leaves the cells'
    ''' current values alone. Convert.ToString turns a Nothing cell value into an empty string
    ''' instead of throwing.
    ''' </summary>
    Private Sub RebuildAllRowCombos()
        Me.Cursor = Cursors.WaitCursor

        Try

            For i = 0 To GetDataGridView1().Rows.Count - 1

                If Convert.ToString(GetDataGridView1().Rows(i).Cells(20).Value).Trim <> String.Empty Then
                    Dim ComboColuna As DataGridViewComboBoxCell = DirectCast(GetDataGridView1().Rows(i).Cells(21), DataGridViewComboBoxCell)
                    Dim ComboColuna21 As DataGridViewComboBoxCell = DirectCast(GetDataGridView1().Rows(i).Cells(23), DataGridViewComboBoxCell)

                    ' Lists are cleared first so repeated calls do not pile up titles. Within one
                    ' call a title is added once per matching entry, so two entries with the same
                    ' title show it twice.
                    ComboColuna.Items.Clear()
                    ComboColuna21.Items.Clear()


                    For w = 0 To AppSettings.ConfLan.Length - 1

                        ' Only entries carrying this one tag take part; all others are skipped.
                        If AppSettings.ConfLan(w).Tag = StringTable.GetString(311897489) Then


                            ' The row key is cell 19, a fixed separator string and cell 20, each
                            ' trimmed, and it must equal the entry's Info1.
                            If Convert.ToString(GetDataGridView1().Rows(i).Cells(19).Value).Trim + StringTable.GetString(311900296) + Convert.ToString(GetDataGridView1().Rows(i).Cells(20).Value).Trim = AppSettings.ConfLan(w).Info1 Then

                                ' Cell 21 is narrower: the entry must also match cells 12 and 13
                                ' against Info4 and Info5. And evaluates both comparisons even
                                ' when the first one fails.
                                If Convert.ToString(GetDataGridView1().Rows(i).Cells(12).Value).Trim = AppSettings.ConfLan(w).Info4.Trim And Convert.ToString(GetDataGridView1().Rows(i).Cells(13).Value).Trim = AppSettings.ConfLan(w).Info5.ToString.Trim Then
                                    ComboColuna.Items.Add(AppSettings.ConfLan(w).Title.ToString.Trim)
                                End If

                                ' Cell 23 receives every entry that matches the row key, whether
                                ' or not cells 12 and 13 matched.
                                ComboColuna21.Items.Add(AppSettings.ConfLan(w).Title.ToString.Trim)

                            End If

                        End If

                    Next

                    ' If no entry passed the stricter test, cell 23 is emptied too, so a row never
                    ' offers cell 23 choices without cell 21 choices. Example: two entries match
                    ' the key but neither matches cells 12 and 13, which gives 0 and 2 items, and
                    ' cell 23 ends with 0.
                    If ComboColuna.Items.Count = 0 Then ComboColuna21.Items.Clear()

                End If

            Next

        Catch
        End Try
        ' The Catch takes every exception, so this cursor reset runs on every path.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Refills cells 21 and 23 for row rowIndex only and resets their selected values.
    ''' </summary>
    Private Sub RebuildRowCombos(ByVal entryIndex As Integer, ByVal rowIndex As Integer)
        Me.Cursor = Cursors.WaitCursor
        Try

            ' An out-of-range rowIndex throws here inside the Try, and the method returns with
            ' only the cursor changed.
            Dim ComboColuna As DataGridViewComboBoxCell = DirectCast(GetDataGridView1().Rows(rowIndex).Cells(21), DataGridViewComboBoxCell)
            Dim ComboColuna21 As DataGridViewComboBoxCell = DirectCast(GetDataGridView1().Rows(rowIndex).Cells(23), DataGridViewComboBoxCell)

            ComboColuna.Items.Clear()
            ComboColuna21.Items.Clear()

            ' Both selected values are reset to an empty string, so an earlier choice that may be
            ' missing from the refilled lists is discarded.
            GetDataGridView1().Rows(rowIndex).Cells(21).Value = String.Empty
            GetDataGridView1().Rows(rowIndex).Cells(23).Value = String.Empty

            For w = 0 To AppSettings.ConfLan.Length - 1

                If AppSettings.ConfLan(w).Tag = StringTable.GetString(311897489) Then

                    ' Here cell values are read with .Value.ToString. A Nothing in cell 19, 20, 12
                    ' or 13 therefore throws, and the Catch ends the method with the lists cleared
                    ' or partly filled.
                    If GetDataGridView1().Rows(rowIndex).Cells(19).Value.ToString.Trim + StringTable.GetString(311900296) + GetDataGridView1().Rows(rowIndex).Cells(20).Value.ToString.Trim = AppSettings.ConfLan(w).Info1 Then

                        If GetDataGridView1().Rows(rowIndex).Cells(12).Value.ToString.Trim = AppSettings.ConfLan(w).Info4.Trim And GetDataGridView1().Rows(rowIndex).Cells(13).Value.ToString.Trim = AppSettings.ConfLan(w).Info5.ToString.Trim Then
                            ComboColuna.Items.Add(AppSettings.ConfLan(w).Title.ToString.Trim)

                        End If

                        ComboColuna21.Items.Add(AppSettings.ConfLan(w).Title.ToString.Trim)

                    End If

                End If

            Next

            ' Same rule as the all-rows version: no cell 21 choices means no cell 23 choices.
            If ComboColuna.Items.Count = 0 Then ComboColuna21.Items.Clear()

        Catch
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Fills combo cell 27 of each row whose cell 12 is not blank with a fixed set of items. The
    ''' set is chosen by the exact trimmed value of cell 12; a value matching none of the branches
    ''' leaves the list empty.
    ''' </summary>
    Private Sub FillTypeCombo()
        Me.Cursor = Cursors.WaitCursor

        Try

            For i = 0 To GetDataGridView1().Rows.Count - 1

                ' Cell 12 is read with .Value.ToString, so a Nothing value throws. The Catch then
                ' stops the whole pass, and later rows keep their old lists.
                If GetDataGridView1().Rows(i).Cells(12).Value.ToString.Trim <> String.Empty Then

                    Dim ComboColuna As DataGridViewComboBoxCell = DirectCast(GetDataGridView1().Rows(i).Cells(27), DataGridViewComboBoxCell)

                    ' Only the item list is cleared; the cell's current value is kept even if the
                    ' new list no longer contains it.
                    ComboColuna.Items.Clear()


                    ' The ConfLan entry is tested only for its tag. The branch runs once per
                    ' tagged entry and adds the same items each time, and the Contains checks keep
                    ' each item to one copy. With no tagged entry the list stays empty.
                    For w = 0 To AppSettings.ConfLan.Length - 1

                        If AppSettings.ConfLan(w).Tag = StringTable.GetString(311897489) Then

                            ' Branches are tested in order and at most one runs per pass, so each
                            ' cell 12 value maps to a single item set. Several sets share the same
                            ' string-table items.
                            If GetDataGridView1().Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetString(311898786) Then

                                If Not ComboColuna.Items.Contains(StringTable.GetString(311889321)) Then ComboColuna.Items.Add(StringTable.GetString(311889321))

                            ElseIf GetDataGridView1().Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetString(311889334) Or
                                GetDataGridView1().Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetString(311889220) Or
                                GetDataGridView1().Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetString(311889237) Or
                                GetDataGridView1().Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetString(311889247) Or
                                GetDataGridView1().Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetString(311898468) Or
                                GetDataGridView1().Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetString(311898454) Or
                                GetDataGridView1().Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetString(311889258) Or
                                GetDataGridView1().Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetString(311889270) Then

                                If Not ComboColuna.Items.Contains(StringTable.GetString(311889155)) Then ComboColuna.Items.Add(StringTable.GetString(311889155))
                                If Not ComboColuna.Items.Contains(StringTable.GetString(311898482)) Then ComboColuna.Items.Add(StringTable.GetString(311898482))
                                If Not ComboColuna.Items.Contains(StringTable.GetString(311889168)) Then ComboColuna.Items.Add(StringTable.GetString(311889168))
                                If Not ComboColuna.Items.Contains(StringTable.GetString(311889188)) Then ComboColuna.Items.Add(StringTable.GetString(311889188))
                                If Not ComboColuna.Items.Contains(StringTable.GetString(311889208)) Then ComboColuna.Items.Add(StringTable.GetString(311889208))

                            ElseIf GetDataGridView1().Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetString(311889280) Or
                                GetDataGridView1().Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetString(311889299) Or
                                GetDataGridView1().Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetString(311898625) Or
                                GetDataGridView1().Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetString(311898634) Or
                                GetDataGridView1().Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetString(311898650) Or
                                GetDataGridView1().Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetString(311898667) Then

                                If Not ComboColuna.Items.Contains(StringTable.GetString(311889155)) Then ComboColuna.Items.Add(StringTable.GetString(311889155))
                                If Not ComboColuna.Items.Contains(StringTable.GetString(311889168)) Then ComboColuna.Items.Add(StringTable.GetString(311889168))
                                If Not ComboColuna.Items.Contains(StringTable.GetString(311889188)) Then ComboColuna.Items.Add(StringTable.GetString(311889188))
                                If Not ComboColuna.Items.Contains(StringTable.GetString(311889208)) Then ComboColuna.Items.Add(StringTable.GetString(311889208))

                            ElseIf GetDataGridView1().Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetString(311898796) Or
                                GetDataGridView1().Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetString(311898813) Or
                                GetDataGridView1().Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetString(311898705) Or
                                GetDataGridView1().Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetString(311898714) Or
                                GetDataGridView1().Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetString(311898730) Then

                                If Not ComboColuna.Items.Contains(StringTable.GetString(311889094)) Then ComboColuna.Items.Add(StringTable.GetString(311889094))

                            ElseIf GetDataGridView1().Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetString(311889117) Or
                                GetDataGridView1().Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetString(311889126) Or
                                GetDataGridView1().Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetString(311889140) Or
                                GetDataGridView1().Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetString(311889024) Then

                                If Not ComboColuna.Items.Contains(StringTable.GetString(311889155)) Then ComboColuna.Items.Add(StringTable.GetString(311889155))
                                If Not ComboColuna.Items.Contains(StringTable.GetString(311898482)) Then ComboColuna.Items.Add(StringTable.GetString(311898482))
                                If Not ComboColuna.Items.Contains(StringTable.GetString(311889168)) Then ComboColuna.Items.Add(StringTable.GetString(311889168))
                                If Not ComboColuna.Items.Contains(StringTable.GetString(311889041)) Then ComboColuna.Items.Add(StringTable.GetString(311889041))
                                If Not ComboColuna.Items.Contains(StringTable.GetString(311889062)) Then ComboColuna.Items.Add(StringTable.GetString(311889062))
                                If Not ComboColuna.Items.Contains(StringTable.GetString(311889208)) Then ComboColuna.Items.Add(StringTable.GetString(311889208))

                            ElseIf GetDataGridView1().Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetString(311898685) Then

                                If Not ComboColuna.Items.Contains(StringTable.GetString(311889080)) Then ComboColuna.Items.Add(StringTable.GetString(311889080))

                            ElseIf GetDataGridView1().Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetString(311889353) Or
                                GetDataGridView1().Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetString(311889362) Or
                                GetDataGridView1().Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetString(311889374) Or
                                GetDataGridView1().Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetString(311889392) Or
                                GetDataGridView1().Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetString(311889311) Then

                                If Not ComboColuna.Items.Contains(StringTable.GetString(311889041)) Then ComboColuna.Items.Add(StringTable.GetString(311889041))
                                If Not ComboColuna.Items.Contains(StringTable.GetString(311889062)) Then ComboColuna.Items.Add(StringTable.GetString(311889062))
                                If Not ComboColuna.Items.Contains(StringTable.GetString(311889208)) Then ComboColuna.Items.Add(StringTable.GetString(311889208))

                            ElseIf GetDataGridView1().Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetString(311888971) Then

                                If Not ComboColuna.Items.Contains(StringTable.GetString(311898482)) Then ComboColuna.Items.Add(StringTable.GetString(311898482))
                                If Not ComboColuna.Items.Contains(StringTable.GetString(311889208)) Then ComboColuna.Items.Add(StringTable.GetString(311889208))

                            End If

                        End If

                    Next

                End If

            Next

        Catch
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Resets the rich text box to a fixed string-table text.
    ''' </summary>
    Private Sub SetDefaultCaption(ByVal sender As System.Object, ByVal e As System.EventArgs)
        GetRichTextBox2().Text = StringTable.GetString(311895172)
    End Sub

    Private Sub CopyTextToColumn(ByVal sender As System.Object, ByVal e As System.EventArgs)
        For i = 0 To GetDataGridView1().Rows.Count - 1
            ' Overwrites the column named by a fixed string in every row with the text box
            ' contents.
            GetDataGridView1().Rows(i).Cells(StringTable.GetString(311899978)).Value = GetTextBox1().Text
        Next
    End Sub

    ''' <summary>
    ''' Rearranges the tab control and the action buttons according to the selected page's name; any
    ''' other page name changes nothing.
    ''' </summary>
    Private Sub OnTabSelected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlEventArgs)

        Try
            Select Case e.TabPage.Name
                Case StringTable.GetString(311895530)

                    ' Pages are taken out of the collection rather than hidden, so after this case
                    ' they no longer appear as tabs.
                    GetTabControl1().TabPages.Remove(GetTabPage1())
                    GetTabControl1().TabPages.Remove(GetTabPage2())

                    ' Unfreezing this column lets it scroll horizontally with the rest of the
                    ' grid.
                    GetDataGridView1().Columns(StringTable.GetString(311894593)).Frozen = False

                    GetTabControl1().TabPages.Remove(GetTabPage3())

                    GetButton2().Visible = True
                    ' Centres Button2 horizontally, 5 pixels from the top. With Width 400 and a
                    ' button 100 wide, X is 200 - 50 = 150. The divisions give a Double that is
                    ' converted to Integer for the Point.
                    GetButton2().Location = New System.Drawing.Point(((Me.Width / 2) - (GetButton2().Width / 2)), 5)

                    GetButton1().Visible = False
                    GetButton3().Visible = False

                Case StringTable.GetString(311895315)

                    GetTabControl1().TabPages.Remove(GetTabPage1())
                    GetTabControl1().TabPages.Remove(GetTabPage2())

                    GetButton2().Visible = True
                    GetButton2().Location = New System.Drawing.Point(((Me.Width / 2) - (GetButton2().Width / 2)), 5)

                    GetButton1().Visible = False
                    GetButton3().Visible = False

                Case StringTable.GetString(311895157)

                    GetTabControl1().TabPages.Remove(GetTabPage1())

                    GetButton2().Visible = False
                    GetButton3().Visible = False

                    GetButton1().Visible = True
                    ' Same centring as above, applied to Button1.
                    GetButton1().Location = New System.Drawing.Point(((Me.Width / 2) - (GetButton1().Width / 2)), 5)

                Case StringTable.GetString(311894110)

                    ' This case only reveals the check box; no tab or button is removed or hidden.
                    GetCheckBox6().Visible = True

            End Select
        Catch
        End Try

    End Sub

    Private Sub OnQeCheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Mirrors the check box into shared settings on each change of its state.
        AppSettings.VirtualChecked = GetCheckBox5().Checked
    End Sub

    Private Sub OnQcCheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AppSettings.PrimaryKeyChecked = GetCheckBox1().Checked
    End Sub

    Private Sub OnQdCheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AppSettings.NotNullChecked = GetCheckBox3().Checked
    End Sub

    Private Sub OnModeACheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' When this button becomes checked, the other three are cleared so only one of the
            ' four stays checked.
            If GetRadioButton1().Checked Then
                GetRadioButton3().Checked = False
                GetRadioButton2().Checked = False
                GetRadioButton4().Checked = False
            End If

            ' The mode is written whether the button became checked or unchecked. When it became
            ' checked, the write comes after the others were cleared, so any writes set off by
            ' clearing them happen before this one.
            AppSettings.SourceMode = StringTable.GetString(311894571)

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as the first mode handler, with its own mode string.
    ''' </summary>
    Private Sub OnModeBCheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If GetRadioButton3().Checked Then
                GetRadioButton1().Checked = False
                GetRadioButton2().Checked = False
                GetRadioButton4().Checked = False
            End If

            AppSettings.SourceMode = StringTable.GetString(311894582)

        Catch
        End Try
    End Sub

    Private Sub OnModeCCheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If GetRadioButton2().Checked Then
                GetRadioButton1().Checked = False
                GetRadioButton3().Checked = False
                GetRadioButton4().Checked = False
            End If

            AppSettings.SourceMode = StringTable.GetString(311901637)

        Catch
        End Try
    End Sub

    Private Sub OnModeDCheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If GetRadioButton4().Checked Then
                GetRadioButton1().Checked = False
                GetRadioButton3().Checked = False
                GetRadioButton2().Checked = False
            End If

            AppSettings.SourceMode = StringTable.GetString(311901648)

        Catch
        End Try
    End Sub

    Private Sub OnTogglePanelClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Toggles the panel. While the panel is hidden the button shows image index 1 and one
        ' caption; while it is visible it shows index 0 and another caption.
        If GetPanel1().Visible Then
            GetPanel1().Visible = False
            GetButton5().Text = StringTable.GetString(311895644)
            GetButton5().ImageIndex = 1
        Else
            If Not GetPanel1().Visible Then
                GetPanel1().Visible = True
                GetButton5().Text = StringTable.GetString(311888992)
                GetButton5().ImageIndex = 0
            End If
        End If
    End Sub

    Private Sub OnCloseClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Disposes this control itself, along with its child controls.
        Dispose(True)
    End Sub

    ''' <summary>
    ''' Runs the program named by a fixed string, with arguments from AppSettings.ToolArguments, and
    ''' waits for it to exit. WaitForExit blocks the calling UI thread, so the control does not
    ''' respond until the process ends. Without a Try here, a failure to start throws out to the
    ''' caller.
    ''' </summary>
    Private Sub OpenExternalTool()
        Dim sw As Process
        sw = New Process

        sw.StartInfo.FileName = StringTable.GetString(311889005)
        sw.StartInfo.Arguments = AppSettings.ToolArguments
        sw.Start()
        sw.WaitForExit()
        sw.Close()
        sw.Dispose()

    End Sub

    Private Sub OnSaveSettingsClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' SaveSetting stores the check box state as the text True or False in Visual Basic's
        ' per-user registry settings, under the app name and section from AppSettings.
        SaveSetting(AppSettings.RegistryAppName, AppSettings.RegistrySection, StringTable.GetString(311901685), GetCheckBox6().Checked.ToString)

        ' The tool starts only after the setting is saved, so the saved value is written even if
        ' the start fails.
        If GetCheckBox6().Checked Then
            OpenExternalTool()
        End If

    End Sub

End Class

''' <summary>
''' Reads query results into a plain object array indexed by column first and row second.
''' </summary>
Public NotInheritable Class SqlQueryHelper

    ''' <summary>
    ''' Returns Nothing when the query yields no rows. On a SqlException it shows the error and
    ''' returns the holder as it stands: empty if the failure came before the array was set, partly
    ''' filled if it came during reading. Other exception types propagate to the caller.
    ''' </summary>
    Public Shared Function QueryToTable(ByVal strConn As String, ByVal strSql As String, ByVal maxRows As Integer) As ObjectHolder
        Dim result As ObjectHolder = New ObjectHolder()
        Dim nRows As Integer = 0
        Dim i As Integer = 0

        ' The connection belongs to this call: it is opened below and closed in Finally on every
        ' path, including the early Return Nothing.
        Dim theConn As SqlConnection = New SqlConnection(strConn)
        Dim theCommand As SqlCommand = New SqlCommand(strSql, theConn)
        theCommand.CommandType = CommandType.Text

        Try

            '--- executing statement
            theConn.Open()
            Dim theSqlDataReader As SqlDataReader = theCommand.ExecuteReader()

            If theSqlDataReader.HasRows Then

                ' The column count is kept in shared AppState rather than in the holder. When
                ' there are no rows or the query fails earlier, it keeps its previous value.
                AppState.ColumnCount = theSqlDataReader.FieldCount
                ' Visual Basic array bounds are upper bounds, so this allocates ColumnCount + 1 by
                ' maxRows + 1 slots. With 3 columns and maxRows 10 the array is 4 by 11, and
                ' column index 3 stays empty.
                result.SetValue(New Object(AppState.ColumnCount, maxRows) {})

                '--- populating data
                While nRows <= maxRows AndAlso theSqlDataReader.Read()
                    ' The loop condition is checked before Read, so at most maxRows + 1 rows are
                    ' copied, at indices 0 to maxRows. With maxRows 10, the 11th row fills index
                    ' 10 and a 12th is never read.
                    For i = 0 To AppState.ColumnCount - 1
                        ' Database nulls arrive from GetValue as DBNull.Value and are stored as
                        ' such.
                        result.GetValue()(i, nRows) = theSqlDataReader.GetValue(i)
                    Next
                    nRows = nRows + 1
                End While

            Else

                Return Nothing

            End If

            theSqlDataReader.Close()

        Catch ex As SqlException
            ' The error text goes to a message box, and the method then falls through to return
            ' the holder.
            MessageBox.Show(ex.Message, ex.GetType.ToString)
        Finally
            theConn.Close()
        End Try

        Return result
    End Function

End Class
