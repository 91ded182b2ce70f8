''' <summary>
''' The view screens Generate writes: read-only grids of the master table (with the chosen
''' display columns) and, for master-detail, of strSearchDet limited to the current master
''' row. Standard shows the detail rows in a grid of their own; Super nests them under each master
''' row of one grid. A view form carries its own data access, as no module goes with it.
''' </summary>
Module modViewScreens

    Public Sub frmVwMast1()
        WriteViewScreen("")
    End Sub

    Public Sub frmVwMastDet1()
        WriteViewScreen("Standard")
    End Sub

    Public Sub frmVwMastDet2()
        WriteViewScreen("Super")
    End Sub

    Private Sub WriteViewScreen(ByVal detail As String)
        Dim form As String = "frmVw" & strTableU & IIf(MD, strDetailU, "")
        Dim key As Integer = KeyColumn(arrTable, limit, seekField(0))
        Dim keyName As String = Shown(arrTable, key)
        Dim detailSql As String = strSearchDet & IIf(InStr(strSearchDet, " WHERE ") > 0, " AND ", " WHERE ") & strDetailB & ".[" & matchSeekField & "] = ?"
        WriteResx(form)
        OpenCode(form & ".vb")
        WriteFormHead(form, IIf(MD, detail & " view of " & strTableB & " and its " & strDetailB & " rows", "View of " & strTableB))
        Emit("    Private Rows As DataTable")
        Emit("    Friend WithEvents grdMaster As New DataGrid")
        If detail = "Standard" Then Emit("    Friend WithEvents grdDetail As New DataGrid")
        Emit("")
        Emit("    Public Sub New()")
        Emit("        MyBase.New()")
        Emit("        Me.Text = !@#" & strTable & "!@#")
        Emit("        grdMaster.ReadOnly = True")
        Emit("        Controls.Add(grdMaster)")
        Dim names As String
        Dim query As String = DisplayQuery(names)
        Emit("        Rows = RunSql(!@#" & query & "!@#, False, " & names & ")")
        Select Case detail
            Case ""
                Emit("        grdMaster.SetBounds(10, 10, 840, 400)")
                Emit("        grdMaster.DataSource = Rows")
            Case "Standard"
                Emit("        grdMaster.SetBounds(10, 10, 840, 240)")
                Emit("        grdDetail.SetBounds(10, 260, 840, 150)")
                Emit("        grdDetail.ReadOnly = True")
                Emit("        Controls.Add(grdDetail)")
                Emit("        grdMaster.DataSource = Rows")
                Emit("        ShowDetails()")
            Case "Super"
                Emit("        grdMaster.SetBounds(10, 10, 840, 400)")
                Emit("        Dim data As New DataSet")
                Emit("        data.Tables.Add(Rows)")
                Emit("        Dim details As DataTable = RunSql(!@#" & strSearchDet & "!@#, False, " & ColumnNames(arrDetail, limitDetail, True) & ")")
                Emit("        details.TableName = !@#" & strDetail & "!@#")
                Emit("        data.Tables.Add(details)")
                Emit("        data.Relations.Add(!@#" & strDetail & "!@#, Rows.Columns(!@#" & keyName & "!@#), details.Columns(!@#" & matchSeekField & "!@#), False)")
                Emit("        grdMaster.DataSource = data")
                Emit("        grdMaster.DataMember = !@#Rows!@#")
        End Select
        Emit("        Me.ClientSize = New Size(860, 420)")
        Emit("    End Sub")
        If detail = "Standard" Then
            Emit("")
            Emit("    ' The detail rows of the master row the cursor is on.")
            Emit("    Private Sub ShowDetails() Handles grdMaster.CurrentCellChanged")
            Emit("        Dim key As Object = DBNull.Value")
            Emit("        If Rows.Rows.Count > 0 Then key = Rows.Rows(grdMaster.CurrentRowIndex)(!@#" & keyName & "!@#)")
            Emit("        grdDetail.DataSource = RunSql(!@#" & detailSql & "!@#, False, " & ColumnNames(arrDetail, limitDetail, True) & ", key)")
            Emit("    End Sub")
        End If
        Emit("")
        WriteDataAccess("Private")
        Emit("End Class")
        CloseCode()
    End Sub

End Module
