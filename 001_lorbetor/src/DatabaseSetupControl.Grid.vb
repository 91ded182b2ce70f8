' Keeps the grid dtgLib and the shared AppSettings.Entries array in step. Each edited cell is
' written into the field of the same number on the entry whose index is held in the row's cell 0.
' Edits to columns 19, 20, 21 and 23 also refresh dependent cells: the column 20 choices,
' repository lookups for fields 24 and 25, and the completion flag and status in columns 18 and
' 27. Other methods lock cells according to column 12, fill every row's column 20 choices, and
' show help text for the current column. Every method shows the wait cursor and swallows
' exceptions, so any failure just stops the method early.
Partial Public NotInheritable Class DatabaseSetupControl
    Inherits UserControl

    ''' <summary>
    ''' The entry index comes from cell 0, not e.RowIndex, so a sorted grid still updates the right
    ''' entry. For example, editing column 3 in a row whose cell 0 holds 7 sets Entries(7).Column3.
    ''' A Nothing cell value makes ToString throw, which ends the handler with nothing written. The
    ''' cursor is still reset because the Catch is empty.
    ''' </summary>
    Private Sub HandleCellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim nfila As Integer
            ' The Object value is converted to Integer implicitly, so a non-numeric cell 0 throws
            ' and the edit is not stored.
            nfila = Me.dtgLib.Rows(e.RowIndex).Cells.Item(0).Value


            If e.ColumnIndex = 0 Then
                AppSettings.Entries(nfila).Column0 = Me.dtgLib.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString

            ElseIf e.ColumnIndex = 1 Then
                AppSettings.Entries(nfila).Column1 = Me.dtgLib.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString

            ElseIf e.ColumnIndex = 2 Then
                AppSettings.Entries(nfila).Column2 = Me.dtgLib.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString

            ElseIf e.ColumnIndex = 3 Then
                AppSettings.Entries(nfila).Column3 = Me.dtgLib.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString

            ElseIf e.ColumnIndex = 4 Then
                ' Unlike the other text columns, column 4 passes the raw cell value on, with only
                ' the implicit conversion to the field's type.
                AppSettings.Entries(nfila).Column4 = Me.dtgLib.Rows(e.RowIndex).Cells(e.ColumnIndex).Value

            ElseIf e.ColumnIndex = 5 Then
                AppSettings.Entries(nfila).Column5 = Me.dtgLib.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString

            ElseIf e.ColumnIndex = 6 Then
                AppSettings.Entries(nfila).Column6 = Me.dtgLib.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString

            ElseIf e.ColumnIndex = 7 Then
                AppSettings.Entries(nfila).Column7 = Me.dtgLib.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString

            ElseIf e.ColumnIndex = 8 Then
                AppSettings.Entries(nfila).Column8 = Me.dtgLib.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString

            ElseIf e.ColumnIndex = 9 Then
                AppSettings.Entries(nfila).Column9 = Me.dtgLib.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString

            ElseIf e.ColumnIndex = 10 Then
                AppSettings.Entries(nfila).Column10 = Me.dtgLib.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString

            ElseIf e.ColumnIndex = 11 Then
                AppSettings.Entries(nfila).Column11 = Me.dtgLib.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString

            ElseIf e.ColumnIndex = 12 Then
                AppSettings.Entries(nfila).Column12 = Me.dtgLib.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString

            ElseIf e.ColumnIndex = 13 Then
                AppSettings.Entries(nfila).Column13 = Me.dtgLib.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString

            ElseIf e.ColumnIndex = 14 Then
                AppSettings.Entries(nfila).Column14 = Me.dtgLib.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString

            ElseIf e.ColumnIndex = 15 Then
                ' IIf evaluates both branches and returns Object, so the DBNull of an unset check
                ' box becomes False before the runtime conversion to the field.
                AppSettings.Entries(nfila).Column15 = IIf(Me.dtgLib.Rows(e.RowIndex).Cells(e.ColumnIndex).Value Is DBNull.Value, False, Me.dtgLib.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)

            ElseIf e.ColumnIndex = 16 Then
                AppSettings.Entries(nfila).Column16 = IIf(Me.dtgLib.Rows(e.RowIndex).Cells(e.ColumnIndex).Value Is DBNull.Value, False, Me.dtgLib.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)

            ElseIf e.ColumnIndex = 17 Then
                AppSettings.Entries(nfila).Column17 = IIf(Me.dtgLib.Rows(e.RowIndex).Cells(e.ColumnIndex).Value Is DBNull.Value, False, Me.dtgLib.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)

            ElseIf e.ColumnIndex = 18 Then
                AppSettings.Entries(nfila).Column18 = IIf(Me.dtgLib.Rows(e.RowIndex).Cells(e.ColumnIndex).Value Is DBNull.Value, False, Me.dtgLib.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)

            ElseIf e.ColumnIndex = 19 Then
                AppSettings.Entries(nfila).Column19 = Me.dtgLib.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString
                ' The entry's Column0 is passed as the first argument. Column 20's choices and
                ' value are cleared and rebuilt from the new column 19 value before the row's
                ' status is decided.
                Call RefreshComboOptions(AppSettings.Entries(nfila).Column0, e.RowIndex)
                ' A blank column 19 unticks column 18 and writes a status derived from column 12
                ' into column 27. Any non-blank value falls to RefreshRowStatus instead, which
                ' only marks the row if the other key columns are filled too.
                If Me.dtgLib.Rows(e.RowIndex).Cells(19).Value.ToString.Trim = String.Empty Then
                    Me.dtgLib.Rows(e.RowIndex).Cells(18).Value = False
                    Me.dtgLib.Rows(e.RowIndex).Cells(27).Value = CodeResolver.Resolve(Me.dtgLib.Rows(e.RowIndex).Cells(12).Value)
                ElseIf Me.dtgLib.Rows(e.RowIndex).Cells(19).Value.ToString.Trim <> String.Empty Then
                    Call RefreshRowStatus(e.RowIndex)
                End If

            ElseIf e.ColumnIndex = 20 Then
                AppSettings.Entries(nfila).Column20 = Me.dtgLib.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString
                ' The entry's Column0 and the grid row index are passed. The status check below
                ' runs only when column 20 is non-blank.
                Call RebuildRowCombos(AppSettings.Entries(nfila).Column0, e.RowIndex)
                If Me.dtgLib.Rows(e.RowIndex).Cells(20).Value.ToString.Trim <> String.Empty Then
                    Call RefreshRowStatus(e.RowIndex)
                End If

            ElseIf e.ColumnIndex = 21 Then
                AppSettings.Entries(nfila).Column21 = Me.dtgLib.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString
                If Me.dtgLib.Rows(e.RowIndex).Cells(21).Value.ToString.Trim <> String.Empty Then
                    Call RefreshRowStatus(e.RowIndex)
                End If

            ElseIf e.ColumnIndex = 22 Then
                AppSettings.Entries(nfila).Column22 = Me.dtgLib.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString


            ElseIf e.ColumnIndex = 23 Then
                AppSettings.Entries(nfila).Column23 = Me.dtgLib.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString
                ' Field 24 is recomputed from the stored fields 19, 20 and 23 even when column 23
                ' is blank. A failure here reaches the outer Catch, so field 25 and the row status
                ' are skipped.
                AppSettings.Entries(nfila).Column24 = Me._itemRepository.GetScalarText(AppSettings.Entries(nfila).Column19, AppSettings.Entries(nfila).Column20, AppSettings.Entries(nfila).Column23)
                If Me.dtgLib.Rows(e.RowIndex).Cells(23).Value.ToString.Trim <> String.Empty Then
                    Try
                        ' Or evaluates both sides, so the repository is queried up to three times
                        ' with the same arguments. The scalar result selects which of the two
                        ' getters fills field 25. The inner Catch leaves field 25 unchanged on
                        ' failure but still lets RefreshRowStatus run.
                        If Me._itemRepository.GetScalarText(AppSettings.Entries(nfila).Column19, AppSettings.Entries(nfila).Column20, AppSettings.Entries(nfila).Column23) = StringTable.GetText(311898454) Or Me._itemRepository.GetScalarText(AppSettings.Entries(nfila).Column19, AppSettings.Entries(nfila).Column20, AppSettings.Entries(nfila).Column23) = StringTable.GetText(311898468) Then
                            AppSettings.Entries(nfila).Column25 = Me._itemRepository.GetFieldTextAlt(AppSettings.Entries(nfila).Column19, AppSettings.Entries(nfila).Column20, AppSettings.Entries(nfila).Column23)
                        Else
                            AppSettings.Entries(nfila).Column25 = Me._itemRepository.GetFieldTextByKey(AppSettings.Entries(nfila).Column19, AppSettings.Entries(nfila).Column20, AppSettings.Entries(nfila).Column23)
                        End If
                    Catch ex As Exception

                    End Try
                    Call RefreshRowStatus(e.RowIndex)
                End If

            ElseIf e.ColumnIndex = 24 Then
                AppSettings.Entries(nfila).Column24 = Me.dtgLib.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString

            ElseIf e.ColumnIndex = 25 Then
                AppSettings.Entries(nfila).Column25 = Me.dtgLib.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString

            ElseIf e.ColumnIndex = 26 Then
                AppSettings.Entries(nfila).Column26 = Me.dtgLib.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString

            ElseIf e.ColumnIndex = 27 Then
                AppSettings.Entries(nfila).Column27 = Me.dtgLib.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString

            ElseIf e.ColumnIndex = 28 Then
                AppSettings.Entries(nfila).Column28 = Me.dtgLib.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString

            End If

            ' Convert.ToString turns Nothing into an empty string, so only non-blank values widen
            ' the column. This runs for any column index, including ones with no matching branch.
            If Convert.ToString(Me.dtgLib.Rows(e.RowIndex).Cells(e.ColumnIndex).Value).Trim <> String.Empty Then
                Me.dtgLib.AutoResizeColumn(e.ColumnIndex)
            End If
        Catch ex As Exception

        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Marks row rowIndex complete, with column 18 ticked and status text in column 27, once columns 19,
    ''' 20, 21 and 23 are all non-blank. An incomplete row is left unchanged. Because it uses And,
    ''' all four cells are always read, and a Nothing value in any of them throws to the caller.
    ''' </summary>
    Private Sub RefreshRowStatus(ByVal rowIndex As Integer)
        If Me.dtgLib.Rows(rowIndex).Cells(19).Value.ToString.Trim <> String.Empty And Me.dtgLib.Rows(rowIndex).Cells(20).Value.ToString.Trim <> String.Empty And Me.dtgLib.Rows(rowIndex).Cells(21).Value.ToString.Trim <> String.Empty And Me.dtgLib.Rows(rowIndex).Cells(23).Value.ToString.Trim <> String.Empty Then
            Me.dtgLib.Rows(rowIndex).Cells(18).Value = True
            Me.dtgLib.Rows(rowIndex).Cells(27).Value = StringTable.GetText(311898482)
        End If
    End Sub

    ''' <summary>
    ''' Sets the help box text from the current cell's column. Columns 19, 20, 21 and 23 share one
    ''' text, and any other column leaves the existing text in place. A Nothing CurrentCell throws,
    ''' and the Catch hides it.
    ''' </summary>
    Private Sub UpdateHelpText(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Fetched on every call, even when the current column does not use it.
            Dim VxCod As String = StringTable.GetText(311898374)

            If Me.dtgLib.CurrentCell.ColumnIndex = 9 Then
                Me.GetRichTextBox2.Text = StringTable.GetText(311899104)

            ElseIf Me.dtgLib.CurrentCell.ColumnIndex = 10 Then
                Me.GetRichTextBox2.Text = StringTable.GetText(311899125)

            ElseIf Me.dtgLib.CurrentCell.ColumnIndex = 14 Then
                Me.GetRichTextBox2.Text = StringTable.GetText(311899022)

            ElseIf Me.dtgLib.CurrentCell.ColumnIndex = 17 Then
                Me.GetRichTextBox2.Text = StringTable.GetText(311898969)

            ElseIf Me.dtgLib.CurrentCell.ColumnIndex = 19 Then
                Me.GetRichTextBox2.Text = VxCod

            ElseIf Me.dtgLib.CurrentCell.ColumnIndex = 20 Then
                Me.GetRichTextBox2.Text = VxCod

            ElseIf Me.dtgLib.CurrentCell.ColumnIndex = 21 Then
                Me.GetRichTextBox2.Text = VxCod

            ElseIf Me.dtgLib.CurrentCell.ColumnIndex = 23 Then
                Me.GetRichTextBox2.Text = VxCod

            ElseIf Me.dtgLib.CurrentCell.ColumnIndex = 27 Then
                Me.GetRichTextBox2.Text = StringTable.GetText(311898773)

            End If

        Catch ex As Exception

        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Compares each row's trimmed column 12 text against two lists of string-table texts. The
    ''' lists differ in one key each: the first has 311889392 where the second has 311889311. So a
    ''' row may have its key columns locked without column 17 being locked, or the other way round.
    ''' Cells are only ever set read-only here, never unlocked. A Nothing in column 12 throws and
    ''' leaves all later rows untouched.
    ''' </summary>
    Private Sub LockReadOnlyCells()
        Me.Cursor = Cursors.WaitCursor
        Try
            ' On a match, the four columns that RefreshRowStatus checks are locked together.
            For i As Integer = 0 To Me.dtgLib.Rows.Count - 1
                If Me.dtgLib.Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetText(311898786) Or Me.dtgLib.Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetText(311898796) Or Me.dtgLib.Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetText(311898813) Or Me.dtgLib.Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetText(311898705) Or Me.dtgLib.Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetText(311898714) Or Me.dtgLib.Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetText(311898730) Or Me.dtgLib.Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetText(311898625) Or Me.dtgLib.Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetText(311898634) Or Me.dtgLib.Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetText(311898650) Or Me.dtgLib.Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetText(311898667) Or Me.dtgLib.Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetText(311898685) Or Me.dtgLib.Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetText(311889353) Or Me.dtgLib.Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetText(311889362) Or Me.dtgLib.Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetText(311889374) Or Me.dtgLib.Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetText(311889392) Or Me.dtgLib.Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetText(311889280) Or Me.dtgLib.Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetText(311889299) Then
                    Me.dtgLib.Rows(i).Cells(19).ReadOnly = True
                    Me.dtgLib.Rows(i).Cells(20).ReadOnly = True
                    Me.dtgLib.Rows(i).Cells(21).ReadOnly = True
                    Me.dtgLib.Rows(i).Cells(23).ReadOnly = True
                End If

                ' This second test decides only column 17 and does not depend on the first.
                If Me.dtgLib.Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetText(311898786) Or Me.dtgLib.Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetText(311898796) Or Me.dtgLib.Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetText(311898813) Or Me.dtgLib.Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetText(311898705) Or Me.dtgLib.Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetText(311898714) Or Me.dtgLib.Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetText(311898730) Or Me.dtgLib.Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetText(311898625) Or Me.dtgLib.Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetText(311898634) Or Me.dtgLib.Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetText(311898650) Or Me.dtgLib.Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetText(311898667) Or Me.dtgLib.Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetText(311898685) Or Me.dtgLib.Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetText(311889353) Or Me.dtgLib.Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetText(311889362) Or Me.dtgLib.Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetText(311889374) Or Me.dtgLib.Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetText(311889311) Or Me.dtgLib.Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetText(311889280) Or Me.dtgLib.Rows(i).Cells(12).Value.ToString.Trim = StringTable.GetText(311889299) Then
                    Me.dtgLib.Rows(i).Cells(17).ReadOnly = True
                End If


            Next i
        Catch ep As Exception
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' For each row with a non-blank column 19, refills column 20's choices from entries whose
    ''' Column3 matches one string-table text and whose Column5 equals the row's trimmed column 19.
    ''' Entry Column7 values are added trimmed and without repeats. For example, Column7 values "x",
    ''' " x" and "y" give two items, x and y. Unlike RefreshComboOptions, the cell's current value
    ''' is kept.
    ''' </summary>
    Private Sub PopulateAllComboOptions()
        Me.Cursor = Cursors.WaitCursor
        Try
            For i As Integer = 0 To Me.dtgLib.Rows.Count - 1
                If Convert.ToString(Me.dtgLib.Rows(i).Cells(19).Value).Trim <> String.Empty Then
                    ' If column 20 is not a combo cell, CType throws InvalidCastException and the
                    ' outer Catch abandons every remaining row.
                    Dim tp As DataGridViewComboBoxCell = CType(Me.dtgLib.Rows(i).Cells(20), DataGridViewComboBoxCell)
                    tp.Items.Clear()
                    For j As Integer = 0 To AppSettings.Entries.Length - 1
                        If AppSettings.Entries(j).Column3 = StringTable.GetText(311897489) Then
                            If Convert.ToString(Me.dtgLib.Rows(i).Cells(19).Value).Trim = AppSettings.Entries(j).Column5 Then
                                ' Contains runs after trimming, so values differing only in
                                ' surrounding spaces count as duplicates, while values differing
                                ' in case stay separate.
                                If tp.Items.Contains(AppSettings.Entries(j).Column7.ToString.Trim) Then
                                    Continue For
                                Else
                                    tp.Items.Add(AppSettings.Entries(j).Column7.ToString.Trim)
                                End If
                            End If
                        End If
                    Next j
                End If
            Next i
        Catch ex As Exception
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Rebuilds the column 20 choices for row rowIndex alone, with the same filter as
    ''' PopulateAllComboOptions.
    ''' </summary>
    Private Sub RefreshComboOptions(ByVal entryIndex As Integer, ByVal rowIndex As Integer)
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim tp As DataGridViewComboBoxCell = CType(Me.dtgLib.Rows(rowIndex).Cells(20), DataGridViewComboBoxCell)
            tp.Items.Clear()
            ' Clearing the value together with the list keeps the cell from holding a choice that
            ' is no longer among its items.
            Me.dtgLib.Rows(rowIndex).Cells(20).Value = String.Empty
            For i As Integer = 0 To AppSettings.Entries.Length - 1
                If AppSettings.Entries(i).Column3 = StringTable.GetText(311897489) Then
                    ' Unlike the bulk version, this calls Value.ToString directly, so a Nothing
                    ' column 19 throws here. The list and value are then left empty.
                    If Me.dtgLib.Rows(rowIndex).Cells(19).Value.ToString.Trim = AppSettings.Entries(i).Column5 Then
                        ' Trimmed duplicates are skipped, so each distinct Column7 text appears
                        ' once, in first-seen entry order.
                        If tp.Items.Contains(AppSettings.Entries(i).Column7.ToString.Trim) Then
                            Continue For
                        Else
                            tp.Items.Add(AppSettings.Entries(i).Column7.ToString.Trim)
                        End If
                    End If
                End If
            Next i
        Catch ex As Exception
        End Try
        Me.Cursor = Cursors.Default
    End Sub

End Class
