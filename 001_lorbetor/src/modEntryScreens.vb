''' <summary>
''' The data-entry screens Generate writes: a form over the master table (with the detail rows in
''' a grid when MD), its search form, and the editable grid. Classic, Delux and Spirit share one
''' writer and differ in layout: Classic and Delux put the labels beside the boxes, Spirit above
''' them in two columns; Classic and Spirit find a row through the search form, Delux through its
''' own Find box. Wide and Trim differ in the boxes' widths.
''' </summary>
Module modEntryScreens

    Public Sub frmMast1(ByVal style As String)
        WriteEntryScreen("Classic", style)
    End Sub

    Public Sub frmMast3(ByVal style As String)
        WriteEntryScreen("Delux", style)
    End Sub

    Public Sub frmMast5(ByVal style As String)
        WriteEntryScreen("Spirit", style)
    End Sub

    Public Sub FrmMastDet1(ByVal style As String)
        WriteEntryScreen("Classic", style)
    End Sub

    Public Sub FrmMastDet3(ByVal style As String)
        WriteEntryScreen("Delux", style)
    End Sub

    Public Sub FrmMastDet5(ByVal style As String)
        WriteEntryScreen("Spirit", style)
    End Sub

    Private Sub WriteButton(ByVal name As String, ByVal caption As String, ByVal left As Integer, ByVal top As Integer)
        Emit("        btn" & name & ".SetBounds(" & left & ", " & top & ", 74, 24)")
        Emit("        btn" & name & ".Text = !@#" & caption & "!@#")
        Emit("        Controls.Add(btn" & name & ")")
    End Sub

    ''' <summary>
    ''' Marks an edited grid row for saving: a new row as an insert, any other as an update; the
    ''' user ticks delYN to delete one.
    ''' </summary>
    Private Sub WriteRowChanged(ByVal name As String)
        Emit("    Private Sub " & name & "(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)")
        Emit("        If e.Column.ColumnName.EndsWith(!@#YN!@#) Then Exit Sub")
        Emit("        If e.Row.RowState = DataRowState.Detached Or e.Row.RowState = DataRowState.Added Then e.Row(!@#insYN!@#) = True Else e.Row(!@#updYN!@#) = True")
        Emit("    End Sub")
        Emit("")
    End Sub

    ''' <summary>The loop that saves a grid's rows by their delYN, insYN and updYN flags.</summary>
    Private Sub WriteSaveRows(ByVal arr As Object, ByVal count As Integer, ByVal tableU As String, ByVal tableB As String, ByVal key As Integer, ByVal setKey As String)
        Dim keyValue As String = "row(!@#" & arr(0, key) & "!@#, DataRowVersion.Original)"
        Dim keyWhere As String = "!@#" & arr(9, key) & " = ?!@#"
        Emit("        For Each row As DataRow In rowsToSave.Rows")
        Emit("            If row.RowState = DataRowState.Deleted Then Continue For")
        Emit("            If row(!@#delYN!@#) Then")
        Emit("                If Not row(!@#insYN!@#) Then " & SaveCall("Delete", arr, count, tableU, tableB, key, keyWhere, ", " & keyValue, keyValue, "row"))
        Emit("            ElseIf row(!@#insYN!@#) Then")
        If setKey <> "" Then Emit("                " & setKey)
        Emit("                " & SaveCall("Insert", arr, count, tableU, tableB, key, keyWhere, ", " & keyValue, keyValue, "row"))
        Emit("            ElseIf row(!@#updYN!@#) Then")
        Emit("                " & SaveCall("Update", arr, count, tableU, tableB, key, keyWhere, ", " & keyValue, keyValue, "row"))
        Emit("            End If")
        Emit("        Next")
    End Sub

    ''' <summary>
    ''' The columns of a grid's query: the checked columns, delYN, insYN, updYN and more. The delYN
    ''' check column comes after the others: Mono's DataGrid commits a check column that is the
    ''' current cell on a row its view does not hold when a first row is typed into an empty grid.
    ''' </summary>
    Private Function FlagColumns(ByVal arr As Object, ByVal count As Integer, ByVal more As String) As String
        Dim columns As String = "New String() {"
        For Each z As Integer In Checked(arr, count)
            columns = columns & "!@#" & arr(0, z) & "!@#, "
        Next
        Return columns & "!@#delYN!@#, !@#insYN!@#, !@#updYN!@#" & more & "}"
    End Function

    Private Sub WriteEntryScreen(ByVal layout As String, ByVal style As String)
        Dim form As String = "frm" & strTableU & IIf(MD, strDetailU, "")
        Dim fields As ArrayList = Checked(arrTable, limit)
        Dim key As Integer = KeyColumn(arrTable, limit, seekField(0))
        Dim keyBox As String = "txt" & arrTable(10, key) & ".Text"
        Dim finder As String = IIf(layout = "Delux", "Find", "Search")
        Dim buttons() As String = {"First", "Previous", "Next", "Last", "New", "Save", "Delete", finder}
        Dim captions() As String = {"|<", "<", ">", ">|", "New", "Save", "Delete", finder}
        Dim detailKey As Integer
        WriteDataModule()
        WriteResx(form)
        If StoredProc Then WriteProcedures(arrTable, limit, strTableU, strTableB, key)
        If MD Then
            detailKey = KeyColumn(arrDetail, limitDetail, seekFieldDetail(0))
            If StoredProc Then WriteProcedures(arrDetail, limitDetail, strDetailU, strDetailB, detailKey)
        End If

        OpenCode(form & ".vb")
        WriteFormHead(form, layout & " - " & style & " entry screen for " & strTableB & IIf(MD, " and its " & strDetailB & " rows", ""))
        Emit("    Private Rows As DataTable")
        Emit("    Private Position As Integer")
        Emit("    Private Adding As Boolean")
        For Each z As Integer In fields
            Emit("    Friend WithEvents txt" & arrTable(10, z) & " As New TextBox")
            If HasLookup(arrTable, z) Then Emit("    Friend WithEvents cmb" & arrTable(10, z) & " As New ComboBox")
        Next
        For Each name As String In buttons
            Emit("    Friend WithEvents btn" & name & " As New Button")
        Next
        If layout = "Delux" Then Emit("    Friend WithEvents txtFind As New TextBox")
        If MD Then
            Emit("    Friend WithEvents grdDetail As New DataGrid")
            Emit("    Private Details As DataTable")
        End If
        Emit("")
        Emit("    Public Sub New()")
        Emit("        MyBase.New()")
        Emit("        Me.Text = !@#" & strTable & "!@#")
        If layout = "Spirit" Then Emit("        Me.BackColor = Color.Lavender")
        Dim i, top, x, y, labelY, boxX, boxY, width As Integer
        For Each z As Integer In fields
            Dim box As String = "txt" & arrTable(10, z)
            width = BoxWidth(arrTable, z, style)
            If layout = "Spirit" Then
                x = 10 + (i Mod 2) * 430 : y = 10 + (i \ 2) * 46 : labelY = y : boxX = x : boxY = y + 18
            Else
                x = 10 : y = 10 + i * 26 : labelY = y + 3 : boxX = 150 : boxY = y
            End If
            Emit("        Controls.Add(New Label With {.Text = !@#" & arrTable(0, z) & "!@#, .Left = " & x & ", .Top = " & labelY & ", .Width = 135, .Height = 18})")
            Emit("        " & box & ".SetBounds(" & boxX & ", " & boxY & ", " & width & ", 20)")
            Emit("        Controls.Add(" & box & ")")
            If arrTable(5, z) = 1 Then Emit("        " & box & ".ReadOnly = True")
            If HasLookup(arrTable, z) Then
                Dim lookup As String = "cmb" & arrTable(10, z)
                Emit("        " & lookup & ".SetBounds(" & boxX + width + 6 & ", " & boxY & ", 160, 20)")
                Emit("        " & lookup & ".DropDownStyle = ComboBoxStyle.DropDownList")
                Emit("        Controls.Add(" & lookup & ")")
                Emit("        " & lookup & ".DataSource = " & LookupSql(arrTable, z))
                Emit("        " & lookup & ".DisplayMember = !@#" & arrTable(11, z) & "!@#")
                Emit("        " & lookup & ".ValueMember = !@#" & arrTable(8, z) & "!@#")
            End If
            top = boxY + 34
            i += 1
        Next
        For i = 0 To buttons.Length - 1
            WriteButton(buttons(i), captions(i), 10 + i * 78, top)
        Next
        If layout = "Delux" Then
            Emit("        txtFind.SetBounds(" & 10 + buttons.Length * 78 & ", " & top + 2 & ", 120, 20)")
            Emit("        Controls.Add(txtFind)")
        End If
        top = top + 34
        If MD Then
            Emit("        grdDetail.SetBounds(10, " & top & ", 840, 220)")
            Emit("        grdDetail.TableStyles.Add(DetailStyle())")
            Emit("        Controls.Add(grdDetail)")
            top = top + 230
        End If
        Emit("        Me.ClientSize = New Size(860, " & top & ")")
        Emit("        LoadRows()")
        Emit("    End Sub")
        Emit("")
        Emit("    Private Sub LoadRows()")
        Emit("        Rows = RunSql(!@#" & strSelect1 & "!@#, False, " & ColumnNames(arrTable, limit, False) & ")")
        Emit("        Adding = False")
        Emit("        ShowRow()")
        Emit("    End Sub")
        Emit("")
        Emit("    Private Function Cell(ByVal row As DataRow, ByVal column As String) As String")
        Emit("        If row Is Nothing OrElse IsDBNull(row(column)) Then Return !@#!@#")
        Emit("        Return CStr(row(column))")
        Emit("    End Function")
        Emit("")
        Emit("    Private Sub ShowRow()")
        Emit("        If Position > Rows.Rows.Count - 1 Then Position = Rows.Rows.Count - 1")
        Emit("        If Position < 0 Then Position = 0")
        Emit("        Dim row As DataRow = Nothing")
        Emit("        If Rows.Rows.Count > 0 Then row = Rows.Rows(Position)")
        For Each z As Integer In fields
            Emit("        txt" & arrTable(10, z) & ".Text = Cell(row, !@#" & arrTable(0, z) & "!@#)")
            If HasLookup(arrTable, z) Then Emit("        If txt" & arrTable(10, z) & ".Text <> !@#!@# Then cmb" & arrTable(10, z) & ".SelectedValue = txt" & arrTable(10, z) & ".Text")
        Next
        If MD Then Emit("        LoadDetails()")
        Emit("    End Sub")
        Emit("")
        For Each z As Integer In fields
            If HasLookup(arrTable, z) Then
                Emit("    Private Sub cmb" & arrTable(10, z) & "_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles cmb" & arrTable(10, z) & ".SelectionChangeCommitted")
                Emit("        txt" & arrTable(10, z) & ".Text = CStr(cmb" & arrTable(10, z) & ".SelectedValue)")
                Emit("    End Sub")
                Emit("")
            End If
        Next
        Dim moves() As String = {"First", "0", "Previous", "Position - 1", "Next", "Position + 1", "Last", "Rows.Rows.Count - 1"}
        For i = 0 To 6 Step 2
            Emit("    Private Sub btn" & moves(i) & "_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn" & moves(i) & ".Click")
            Emit("        Position = " & moves(i + 1))
            Emit("        ShowRow()")
            Emit("    End Sub")
            Emit("")
        Next
        Emit("    Private Sub btnNew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNew.Click")
        Emit("        Adding = True")
        For Each z As Integer In fields
            Emit("        txt" & arrTable(10, z) & ".Text = !@#!@#")
        Next
        If MD Then Emit("        LoadDetails()")
        Emit("    End Sub")
        Emit("")
        Emit("    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click")
        If MD Then Emit("        Dim pending As DataTable = Details")
        Emit("        If Adding Then")
        Emit("            " & SaveCall("Insert", arrTable, limit, strTableU, strTableB, key, "!@#" & strChkFields & "!@#", "", keyBox, "txt"))
        Emit("            Position = Rows.Rows.Count")
        Emit("            LoadRows()")
        Emit("        Else")
        Emit("            Dim key As String = " & keyBox)
        Emit("            " & SaveCall("Update", arrTable, limit, strTableU, strTableB, key, "!@#" & strChkFields & "!@#", "", keyBox, "txt"))
        Emit("            LoadRows()")
        Emit("            FindRow(key)")
        Emit("        End If")
        If MD Then
            Emit("        SaveDetails(pending)")
            Emit("        LoadDetails()")
        End If
        Emit("    End Sub")
        Emit("")
        Emit("    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDelete.Click")
        Emit("        If Rows.Rows.Count = 0 Then Exit Sub")
        If MD Then
            Emit("        For Each row As DataRow In Details.Rows")
            Emit("            row(!@#delYN!@#) = True")
            Emit("        Next")
            Emit("        SaveDetails(Details)")
        End If
        Emit("        " & SaveCall("Delete", arrTable, limit, strTableU, strTableB, key, "!@#" & strChkFields & "!@#", "", keyBox, "txt"))
        Emit("        LoadRows()")
        Emit("    End Sub")
        Emit("")
        Emit("    ' Shows the row whose " & arrTable(0, key) & " is key.")
        Emit("    Private Sub FindRow(ByVal key As String)")
        Emit("        For i As Integer = 0 To Rows.Rows.Count - 1")
        Emit("            If Cell(Rows.Rows(i), !@#" & arrTable(0, key) & "!@#) = key Then")
        Emit("                Position = i")
        Emit("                ShowRow()")
        Emit("                Exit Sub")
        Emit("            End If")
        Emit("        Next")
        Emit("    End Sub")
        Emit("")
        Emit("    Private Sub btn" & finder & "_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn" & finder & ".Click")
        If layout = "Delux" Then
            Emit("        FindRow(txtFind.Text)")
        Else
            Emit("        SearchKey = !@#!@#")
            Emit("        Dim search As New frmSearch" & strTableU)
            Emit("        search.ShowDialog(Me)")
            Emit("        search.Dispose()")
            Emit("        FindRow(SearchKey)")
        End If
        Emit("    End Sub")
        If MD Then WriteDetailPart(keyBox, detailKey)
        Emit("End Class")
        CloseCode()
    End Sub

    ''' <summary>
    ''' The detail rows of the current master row: a grid from strGridDet limited to the master's
    ''' key through matchSeekField, its column styles (a DataGridComboBoxColumn for each foreign
    ''' key, a DataGridDatePickerColumn for each date), and saving them by their flags.
    ''' </summary>
    Private Sub WriteDetailPart(ByVal keyBox As String, ByVal detailKey As Integer)
        Dim columns As String = FlagColumns(arrDetail, limitDetail, ", !@#RecMark!@#")
        Emit("")
        Emit("    Private Sub LoadDetails()")
        Emit("        Details = RunSql(!@#" & strGridDet & " WHERE [" & matchSeekField & "] = ?!@#, False, " & columns & ", " & keyBox & ")")
        Emit("        AddHandler Details.ColumnChanged, AddressOf DetailChanged")
        Emit("        grdDetail.DataSource = Details")
        Emit("    End Sub")
        Emit("")
        WriteRowChanged("DetailChanged")
        Emit("    Private Function DetailStyle() As DataGridTableStyle")
        Emit("        Dim gridStyle As New DataGridTableStyle")
        Emit("        gridStyle.MappingName = !@#Rows!@#")
        Emit("        Dim deleteStyle As New DataGridBoolColumn")
        Emit("        deleteStyle.MappingName = !@#delYN!@#")
        Emit("        deleteStyle.HeaderText = !@#Delete!@#")
        Dim c As Integer = 0
        For Each z As Integer In Checked(arrDetail, limitDetail)
            Dim name As String = "grdColStyle" & c
            If arrDetail(6, z) = "Yes" And arrDetail(0, z) <> matchSeekField Then
                Emit("        Dim " & name & " As New ZenveRen.DataGridComboBoxColumn(" & LookupSql(arrDetail, z) & ".DefaultView, !@#" & arrDetail(11, z) & "!@#, !@#" & arrDetail(8, z) & "!@#)")
            ElseIf arrDetail(1, z) = "datetime" Or arrDetail(1, z) = "smalldatetime" Then
                Emit("        Dim " & name & " As New ZenveRen.DataGridDatePickerColumn")
            Else
                Emit("        Dim " & name & " As New DataGridTextBoxColumn")
            End If
            Emit("        " & name & ".MappingName = !@#" & arrDetail(0, z) & "!@#")
            Emit("        " & name & ".HeaderText = !@#" & arrDetail(0, z) & "!@#")
            Emit("        " & name & ".Width = " & BoxWidth(arrDetail, z, "Trim"))
            c = c + 1
        Next
        Emit("        gridStyle.GridColumnStyles.AddRange(New DataGridColumnStyle() {" & strGrdStyle & ", deleteStyle})")
        Emit("        Return gridStyle")
        Emit("    End Function")
        Emit("")
        Emit("    Private Sub SaveDetails(ByVal rowsToSave As DataTable)")
        WriteSaveRows(arrDetail, limitDetail, strDetailU, strDetailB, detailKey, "row(!@#" & matchSeekField & "!@#) = " & keyBox)
        Emit("    End Sub")
    End Sub

    ''' <summary>"ZenveRen Grid": every row of the master table in one editable grid.</summary>
    Public Sub frmMast7()
        Dim form As String = "frm" & strTableU
        Dim key As Integer = KeyColumn(arrTable, limit, seekField(0))
        WriteDataModule()
        WriteResx(form)
        If StoredProc Then WriteProcedures(arrTable, limit, strTableU, strTableB, key)
        OpenCode(form & ".vb")
        WriteFormHead(form, "Grid entry screen for " & strTableB)
        Emit("    Private Rows As DataTable")
        Emit("    Friend WithEvents grdRows As New DataGrid")
        Emit("    Friend WithEvents btnSave As New Button")
        Emit("    Friend WithEvents btnReload As New Button")
        Emit("")
        Emit("    Public Sub New()")
        Emit("        MyBase.New()")
        Emit("        Me.Text = !@#" & strTable & "!@#")
        Emit("        grdRows.SetBounds(10, 10, 840, 380)")
        Emit("        Controls.Add(grdRows)")
        WriteButton("Save", "Save", 10, 400)
        WriteButton("Reload", "Reload", 88, 400)
        Emit("        Me.ClientSize = New Size(860, 434)")
        Emit("        LoadRows()")
        Emit("    End Sub")
        Emit("")
        Emit("    Private Sub LoadRows()")
        Emit("        Rows = RunSql(!@#" & strGrid & "!@#, False, " & FlagColumns(arrTable, limit, "") & ")")
        Emit("        AddHandler Rows.ColumnChanged, AddressOf RowChanged")
        Emit("        grdRows.DataSource = Rows")
        Emit("    End Sub")
        Emit("")
        WriteRowChanged("RowChanged")
        Emit("    Private Sub btnReload_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReload.Click")
        Emit("        LoadRows()")
        Emit("    End Sub")
        Emit("")
        Emit("    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click")
        Emit("        Dim rowsToSave As DataTable = Rows")
        WriteSaveRows(arrTable, limit, strTableU, strTableB, key, "")
        Emit("        LoadRows()")
        Emit("    End Sub")
        Emit("End Class")
        CloseCode()
    End Sub

    ''' <summary>The search form of the master table, with the display columns; OK hands back the key.</summary>
    Public Sub frmSearch()
        Dim form As String = "frmSearch" & strTableU
        Dim key As Integer = KeyColumn(arrTable, limit, seekField(0))
        WriteResx(form)
        OpenCode(form & ".vb")
        WriteFormHead(form, "Search form for " & strTableB)
        Emit("    Private Rows As DataTable")
        Emit("    Friend WithEvents grdSearch As New DataGrid")
        Emit("    Friend WithEvents btnOK As New Button")
        Emit("    Friend WithEvents btnCancel As New Button")
        Emit("")
        Emit("    Public Sub New()")
        Emit("        MyBase.New()")
        Emit("        Me.Text = !@#Search " & strTable & "!@#")
        Emit("        grdSearch.SetBounds(10, 10, 640, 300)")
        Emit("        grdSearch.ReadOnly = True")
        Emit("        Controls.Add(grdSearch)")
        WriteButton("OK", "OK", 498, 320)
        WriteButton("Cancel", "Cancel", 576, 320)
        Emit("        Me.ClientSize = New Size(660, 354)")
        Dim names As String
        Dim query As String = DisplayQuery(names)
        Emit("        Rows = RunSql(!@#" & query & "!@#, False, " & names & ")")
        Emit("        grdSearch.DataSource = Rows")
        Emit("    End Sub")
        Emit("")
        Emit("    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click, grdSearch.DoubleClick")
        Emit("        If Rows.Rows.Count > 0 Then SearchKey = CStr(Rows.Rows(grdSearch.CurrentRowIndex)(!@#" & Shown(arrTable, key) & "!@#))")
        Emit("        Close()")
        Emit("    End Sub")
        Emit("")
        Emit("    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click")
        Emit("        Close()")
        Emit("    End Sub")
        Emit("End Class")
        CloseCode()
    End Sub

End Module
