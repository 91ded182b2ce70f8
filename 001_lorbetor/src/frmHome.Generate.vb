Option Explicit On 
Option Strict Off

Imports System.Resources
Imports Microsoft.Win32
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports System.IO


Partial Public Class frmHome
    Inherits System.Windows.Forms.Form

    Private Sub btnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerate.Click
        Cursor = Cursors.WaitCursor
        If Not Directory.Exists(txtPath.Text) Then
            MsgBox("Path does not exists", MsgBoxStyle.Critical, "ZenveRen")
        Else

            If swCopy = "1" Then
                RegKeyDD = Registry.LocalMachine.OpenSubKey(RegEntryDD, True)
                RegKeyDD.SetValue("Max", DatePart(DateInterval.Day, Now, FirstDayOfWeek.Sunday) + 7512369847)
                RegKeyDD.Close()

                RegKeyMM = Registry.ClassesRoot.OpenSubKey(RegEntryMM, True)
                RegKeyMM.SetValue("Address", DatePart(DateInterval.Month, Now, FirstDayOfWeek.Sunday) + 9135648645)
                RegKeyMM.Close()

                RegKeyYY = Registry.CurrentConfig.OpenSubKey(RegEntryYY, True)
                RegKeyYY.SetValue("MaxPixels", DatePart(DateInterval.Year, Now, FirstDayOfWeek.Sunday) + 8741236985)
                RegKeyYY.Close()

                RegKeyHH = Registry.CurrentUser.OpenSubKey(RegEntryHH, True)
                RegKeyHH.SetValue("TimeOut", DatePart(DateInterval.Hour, Now, FirstDayOfWeek.Sunday) + 4236987053)
                RegKeyHH.Close()

                RegKeyMin = Registry.Users.OpenSubKey(RegEntryMin, True)
                RegKeyMin.SetValue("Limit", DatePart(DateInterval.Minute, Now, FirstDayOfWeek.Sunday) + 8745136847)
                RegKeyMin.Close()
            End If

            txtDirPath = txtPath.Text

            Call SaveSetting("ZenveRen", "Settings", "Path", txtPath.Text)
            Call SaveSetting("ZenveRen", "Settings", "SQLAuth", CStr(rbSQLServer.Checked))
            Call SaveSetting("ZenveRen", "Settings", "WinAuth", CStr(rbWindows.Checked))
            Call SaveSetting("ZenveRen", "Settings", "Statement", CStr(rbStatement.Checked))
            Call SaveSetting("ZenveRen", "Settings", "Procedure", CStr(rbStoredProc.Checked))


            For z = 0 To limit - 1
                For y = 0 To 0
                    arrTable(4, z) = "No"
                Next
            Next

            Call getDefChkMaster()

            If rbDetail.Checked = True Then
                For z = 0 To limitDetail - 1
                    For y = 0 To 0
                        arrDetail(4, z) = "No"
                    Next
                Next

                Call getDefChkDetail()
            End If

            If chkMaster.CheckedItems.Count > 0 And (rbDetail.Checked = False Or chkDetail.CheckedItems.Count > 0) Then
                fldCount = chkMaster.CheckedItems.Count
                fldCountDisp = chkMaster.CheckedItems.Count

                For x = 0 To chkMaster.CheckedItems.Count - 1
                    For z = 0 To limit - 1
                        For y = 0 To 0
                            If arrTable(0, z) = chkMaster.CheckedItems(x).ToString Then
                                arrTable(4, z) = "Yes"
                            End If
                        Next
                    Next
                Next

                If cmbLayout.SelectedItem <> "ZenveRen Grid" And cmbLayout.SelectedItem <> "Classic Plus - Trim" And cmbLayout.SelectedItem <> "Classic Plus - Wide" Then

                    FKTable = ""
                    FKTableName = ""
                    FKColumnName = ""
                    j = 0
                    For z = 0 To limit - 1
                        For y = 0 To 0
                            If arrTable(4, z) = "Yes" And arrTable(6, z) = "Yes" Then
                                FKTable = "M"
                                FKTableName = arrTable(7, z)
                                FKColumnName = arrTable(8, z)
                                FKColumnNumber = z
                                MorD = "M"
                                Dim frm As New frmDisplayColumn
                                Me.AddOwnedForm(frm)
                                frm.ShowDialog()
                                frm.Dispose()

                                arrTable(11, z) = IIf(FKDisplayColumn = String.Empty, FKColumnName, FKDisplayColumn)
                                FKDisplayColumn = ""

                                arrTable(14, z) = IIf(FKAdditionalDisplayColumn = String.Empty, "No", "Yes")
                                FKAdditionalDisplayColumn = ""
                                Me.Refresh()

                                j = j + 1
                            End If
                        Next
                    Next
                End If

                ReDim Preserve arrDisp(13, 0)
                For a1 = 0 To arrDisp.GetLength(1) - 1
                    For b1 = 0 To 13
                        arrDisp(b1, a1) = ""
                    Next
                Next

                For a1 = 0 To limit - 1
                    If arrDisp(0, arrDisp.GetLowerBound(1)) <> "" Then
                        ReDim Preserve arrDisp(arrDisp.GetUpperBound(0), arrDisp.GetUpperBound(1) + 1)
                    End If
                    For b1 = 0 To 13
                        arrDisp(b1, arrDisp.GetUpperBound(1)) = arrTable(b1, a1)
                    Next
                    x1 = arrTable(12, a1)
                    For c1 = limit To arrTable.GetLength(1) - 1
                        If arrTable(13, c1) > x1 And arrTable(13, c1) < x1 + 1 Then
                            ReDim Preserve arrDisp(arrDisp.GetUpperBound(0), arrDisp.GetUpperBound(1) + 1)
                            For d1 = 0 To 13
                                arrDisp(d1, arrDisp.GetUpperBound(1)) = arrTable(d1, c1)
                            Next
                        End If
                    Next
                Next


                Cursor = Cursors.WaitCursor

                If rbDetail.Checked = True Then
                    Dim c As Integer
                    c = 0
                    strGrdStyle = ""
                    fldCountDet = chkDetail.CheckedItems.Count

                    For x = 0 To chkDetail.CheckedItems.Count - 1
                        For z = 0 To limitDetail - 1
                            For y = 0 To 0
                                If arrDetail(0, z) = chkDetail.CheckedItems(x).ToString Then
                                    arrDetail(4, z) = "Yes"
                                    strGrdStyle = strGrdStyle & "grdColStyle" & CStr(c) & ", "
                                    c = c + 1
                                End If
                            Next
                        Next
                    Next
                    strGrdStyle = Mid(strGrdStyle, 1, Len(strGrdStyle) - 2)

                    strFieldsDetX = ""
                    strGridDet = ""

                    For z = 0 To limitDetail - 1
                        For y = 0 To 0
                            If arrDetail(4, z) = "Yes" Then
                                strFieldsDetX = strFieldsDetX + " " + arrDetail(9, z) + ", "
                            End If
                        Next
                    Next
                    strFieldsDetX = Mid(strFieldsDetX, 1, Len(strFieldsDetX) - 2)
                    strGridDet = "SELECT 0 as delYN,  " & strFieldsDetX & "  , 0 as insYN, 0 as updYN, 0 as RecMark From " & strDetailB

                    strDelete = ""
                    strFieldsDetail2 = ""
                    x = 0
                    For z = 0 To limitDetail - 1
                        For y = 0 To 0
                            If arrDetail(4, z) = "Yes" Then
                                x = x + 1
                                strFieldsDetail2 = strFieldsDetail2 + arrDetail(9, z) + " =  !@# & arrRec(" & x & " , z) & !@# AND "
                            End If
                        Next
                    Next
                    strFieldsDetail2 = Mid(strFieldsDetail2, 1, Len(strFieldsDetail2) - 4)
                    strDelete = strFieldsDetail2

                    strFieldsDetail = ""
                    strFieldsDetail1 = ""
                    strFieldsDetail2 = ""
                    For z = 0 To limitDetail - 1
                        For y = 0 To 0
                            If arrDetail(4, z) = "Yes" And arrDetail(5, z) <> 1 Then
                                strFieldsDetail = strFieldsDetail + " " + arrDetail(9, z) + ", "
                                strFieldsDetail1 = strFieldsDetail1 + " @" + arrDetail(10, z) + ", "
                                strFieldsDetail2 = strFieldsDetail2 + arrDetail(9, z) + " = @" + arrDetail(10, z) + ", "
                            End If
                        Next
                    Next
                    strFieldsDetail = Mid(strFieldsDetail, 1, Len(strFieldsDetail) - 2)
                    strFieldsDetail1 = Mid(strFieldsDetail1, 1, Len(strFieldsDetail1) - 2)
                    strFieldsDetail2 = Mid(strFieldsDetail2, 1, Len(strFieldsDetail2) - 2)
                End If

                strFieldsX = ""
                strSearch = ""
                strSearch1 = ""
                strGrid = ""
                For z = 0 To limit - 1
                    For y = 0 To 0
                        If arrTable(4, z) = "Yes" Then
                            If arrTable(11, z) <> "" And arrTable(11, z) <> arrTable(0, z) Then
                                strFieldsX = strFieldsX & " [" & arrTable(7, z) & "].[" & arrTable(11, z) & "],"
                            Else
                                strFieldsX = strFieldsX & " " & strTableB & "." & arrTable(9, z) & ","
                            End If

                        End If
                    Next
                Next
                strFieldsX = Mid(strFieldsX, 1, Len(strFieldsX) - 1)
                strSearch = "Select " & strFieldsX & " From " & strTableB
                strSearch1 = " From " & strTableB

                For z = 0 To limit - 1
                    For y = 0 To 0
                        If arrTable(4, z) = "Yes" Then
                            If arrTable(11, z) <> "" And arrTable(11, z) <> arrTable(0, z) Then
                                strSearch = strSearch & ", [" & arrTable(7, z) & "]"
                                strSearch1 = strSearch1 & ", [" & arrTable(7, z) & "]"
                            End If
                        End If
                    Next
                Next

                For z = 0 To limit - 1
                    For y = 0 To 0
                        If arrTable(4, z) = "Yes" Then
                            If arrTable(11, z) <> "" And arrTable(11, z) <> arrTable(0, z) Then
                                strSearch = strSearch & " WHERE "
                                strSearch1 = strSearch1 & " WHERE "
                                z = limit - 1
                            End If
                        End If
                    Next
                Next


                For z = 0 To limit - 1
                    For y = 0 To 0
                        If arrTable(4, z) = "Yes" Then
                            If arrTable(11, z) <> "" And arrTable(11, z) <> arrTable(0, z) Then
                                strSearch = strSearch & " " & strTableB & "." & arrTable(9, z) & " = " & "[" & arrTable(7, z) & "]" & "." & "[" & arrTable(8, z) & "] AND "
                                strSearch1 = strSearch1 & " " & strTableB & "." & arrTable(9, z) & " = " & "[" & arrTable(7, z) & "]" & "." & "[" & arrTable(8, z) & "] AND "
                            End If
                        End If
                    Next
                Next


                For z = 0 To limit - 1
                    For y = 0 To 0
                        If arrTable(4, z) = "Yes" Then
                            If arrTable(11, z) <> "" And arrTable(11, z) <> arrTable(0, z) Then
                                strSearch = Mid(strSearch, 1, Len(strSearch) - 4)
                                strSearch1 = Mid(strSearch1, 1, Len(strSearch1) - 4)
                                z = limit - 1
                            End If
                        End If
                    Next
                Next

                strSelect = ""
                strFields = ""
                strFields1 = ""
                strFields2 = ""

                For z = 0 To limit - 1
                    For y = 0 To 0
                        If arrTable(4, z) = "Yes" And arrTable(5, z) <> 1 Then
                            strFields = strFields + " " + arrTable(9, z) + ", "
                            strFields1 = strFields1 + " @" + arrTable(10, z) + ", "
                            strFields2 = strFields2 + arrTable(9, z) + " = @" + arrTable(10, z) + ", "
                        End If
                    Next
                Next
                If strFields <> "" Then strFields = Mid(strFields, 1, Len(strFields) - 2)
                If strFields1 <> "" Then strFields1 = Mid(strFields1, 1, Len(strFields1) - 2)
                If strFields2 <> "" Then strFields2 = Mid(strFields2, 1, Len(strFields2) - 2)

                strSelect = "Select " & strFields & " From " & strTableB

                strSelect1 = ""
                For z = 0 To limit - 1
                    For y = 0 To 0
                        If arrTable(4, z) = "Yes" Then
                            strSelect1 = strSelect1 + " " + arrTable(9, z) + ", "
                        End If
                    Next
                Next
                strSelect1 = Mid(strSelect1, 1, Len(strSelect1) - 2)


                strGrid = "SELECT 0 as delYN,  " & strSelect1 & "  , 0 as insYN, 0 as updYN From " & strTableB
                strSelect1 = "Select " & strSelect1 & " From " & strTableB

                If limitPKey = 0 And AutoKey = 0 Then
                    ReDim seekField(0)
                    For z = 0 To limit - 1
                        For y = 0 To 0
                            If arrTable(4, z) = "Yes" Then
                                seekField(0) = CStr(arrTable(9, z))
                                z = limit - 1
                            End If
                        Next
                    Next
                End If

                x = 0
                If limitPKey > 0 Then
                    ReDim seekField(limitPKey)
                    For j = 0 To limitPKey - 1
                        For k = 0 To 0
                            For z = 0 To limit - 1
                                For y = 0 To 0
                                    If arrTable(4, z) = "Yes" And arrTable(0, z) = arrTablePKey(3, j) Then
                                        seekField(x) = CStr(arrTable(9, z))
                                        x = x + 1
                                    End If
                                Next
                            Next
                        Next
                    Next
                End If

                If AutoKey > 0 And limitPKey = 0 Then
                    ReDim seekField(0)
                    For z = 0 To limit - 1
                        For y = 0 To 0
                            If arrTable(4, z) = "Yes" And arrTable(5, z) = 1 Then
                                seekField(0) = CStr(arrTable(9, z))
                                z = limit - 1
                            End If
                        Next
                    Next
                End If

                strChkFields = ""

                If limitPKey > 0 Then
                    For j = 0 To limitPKey - 1
                        For k = 0 To 0
                            For z = 0 To limit - 1
                                For y = 0 To 0
                                    If arrTable(4, z) = "Yes" And arrTable(0, z) = arrTablePKey(3, j) Then
                                        If arrTable(1, z) = "bit" Or arrTable(1, z) = "bigint" Or arrTable(1, z) = "decimal" Or arrTable(1, z) = "float" Or arrTable(1, z) = "int" Or arrTable(1, z) = "money" Or arrTable(1, z) = "numeric" Or arrTable(1, z) = "real" Or arrTable(1, z) = "smallint" Or arrTable(1, z) = "smallmoney" Or arrTable(1, z) = "tinyint" Then
                                            strChkFields = strChkFields + " " + arrTable(9, z) + " = !@# & txt" + arrTable(10, z) + ".text & !@# AND "
                                        Else
                                            strChkFields = strChkFields + " " + arrTable(9, z) + " = '!@# & txt" + arrTable(10, z) + ".text & !@#' AND "
                                        End If
                                    End If
                                Next
                            Next
                        Next
                    Next
                End If

                If (limitPKey = 0 And AutoKey = 0) Or (AutoKey > 0 And limitPKey = 0) Then
                    For z = 0 To limit - 1
                        For y = 0 To 0
                            If arrTable(4, z) = "Yes" And arrTable(9, z) = seekField(0) Then
                                If arrTable(1, z) = "bit" Or arrTable(1, z) = "bigint" Or arrTable(1, z) = "decimal" Or arrTable(1, z) = "float" Or arrTable(1, z) = "int" Or arrTable(1, z) = "money" Or arrTable(1, z) = "numeric" Or arrTable(1, z) = "real" Or arrTable(1, z) = "smallint" Or arrTable(1, z) = "smallmoney" Or arrTable(1, z) = "tinyint" Then
                                    strChkFields = strChkFields + " " + arrTable(9, z) + " = !@# & txt" + arrTable(10, z) + ".text & !@# AND "
                                Else
                                    strChkFields = strChkFields + " " + arrTable(9, z) + " = '!@# & txt" + arrTable(10, z) + ".text & !@#' AND "
                                End If
                                z = limit - 1
                            End If
                        Next
                    Next
                End If

                strChkFields = Mid(strChkFields, 1, Len(strChkFields) - 5)

                If rbDetail.Checked = True Then
                    strChkFieldsDetail = ""
                    If limitPKeyDetail > 0 Then
                        For j = 0 To limitPKeyDetail - 1
                            For k = 0 To 0
                                For z = 0 To limitDetail - 1
                                    For y = 0 To 0
                                        If arrDetail(4, z) = "Yes" And arrDetail(0, z) = arrDetailPKey(3, j) Then
                                            strChkFieldsDetail = strChkFieldsDetail + " " + arrDetail(9, z) + " = '!@# & txt" + arrDetail(10, z) + ".text & !@#' AND "

                                        End If
                                    Next
                                Next
                            Next
                        Next
                        strChkFieldsDetail = Mid(strChkFieldsDetail, 1, Len(strChkFieldsDetail) - 5)
                    End If
                End If

                If rbDetail.Checked = True Then
                    For x = 0 To limitDetail - 1
                        For y = 0 To 0
                            If seekField(0) = "[" + arrDetail(8, x) + "]" Then
                                If cmbMaster.Text = arrDetail(7, x) Then
                                    matchSeekField = arrDetail(0, x)
                                End If
                            End If
                        Next
                    Next

                    If Mid(seekField(0), 2, Len(seekField(0)) - 2) <> matchSeekField And rbEntry.Checked = True And rbDetail.Checked = True And _
                (cmbLayout.SelectedItem = "Classic Plus - Trim" Or cmbLayout.SelectedItem = "Classic Plus - Wide") Then
                        MsgBox("This template requires same names for the KEY fields of master (primary key) and master-detail (foreign key) tables." & _
                        vbCr & vbCr & "Please change the foreign key field name '" & matchSeekField & "' of master-detail table to '" & Mid(seekField(0), 2, Len(seekField(0)) - 2) & _
                        "' and try again." & vbCr & vbCr & "This is the minor limitation for this template, which is currently being worked upon.", MsgBoxStyle.Critical, cmbLayout.Text)
                        Cursor = Cursors.Default
                        Exit Sub
                    End If


                    If cmbLayout.SelectedItem <> "Classic Plus - Trim" And cmbLayout.SelectedItem <> "Classic Plus - Wide" Then
                        FKTable = ""
                        FKTableName = ""
                        FKColumnName = ""
                        For z = 0 To limitDetail - 1
                            For y = 0 To 0
                                If arrDetail(4, z) = "Yes" And arrDetail(6, z) = "Yes" And arrDetail(0, z) <> matchSeekField Then
                                    FKTable = "D"
                                    FKTableName = arrDetail(7, z)
                                    FKColumnName = arrDetail(8, z)
                                    FKColumnNumber = z
                                    MorD = "D"
                                    Dim frmd As New frmDisplayColumnMD
                                    Me.AddOwnedForm(frmd)
                                    frmd.ShowDialog()
                                    frmd.Dispose()
                                    arrDetail(11, z) = IIf(FKDisplayColumn = String.Empty, FKColumnName, FKDisplayColumn)
                                    FKDisplayColumn = ""
                                    Me.Refresh()
                                End If
                            Next
                        Next
                    End If


                    strSearchDet = ""
                    strFieldsX = ""

                    For z = 0 To limitDetail - 1
                        For y = 0 To 0
                            If arrDetail(4, z) = "Yes" Then
                                If arrDetail(11, z) <> "" And arrDetail(11, z) <> arrDetail(0, z) Then
                                    strFieldsX = strFieldsX & " [" & arrDetail(7, z) & "].[" & arrDetail(11, z) & "],"
                                Else
                                    strFieldsX = strFieldsX & " " & strDetailB & "." & arrDetail(9, z) & ","
                                End If
                            End If
                        Next
                    Next

                    strFieldsX = Mid(strFieldsX, 1, Len(strFieldsX) - 1)
                    strSearchDet = "Select " & strFieldsX & " From " & strDetailB

                    For z = 0 To limitDetail - 1
                        For y = 0 To 0
                            If arrDetail(4, z) = "Yes" Then
                                If arrDetail(11, z) <> "" And arrDetail(11, z) <> arrDetail(0, z) Then
                                    strSearchDet = strSearchDet & ", [" & arrDetail(7, z) & "]"
                                End If
                            End If
                        Next
                    Next

                    For z = 0 To limitDetail - 1
                        For y = 0 To 0
                            If arrDetail(4, z) = "Yes" Then
                                If arrDetail(11, z) <> "" And arrDetail(11, z) <> arrDetail(0, z) Then
                                    strSearchDet = strSearchDet & " WHERE "
                                    z = limitDetail - 1
                                End If
                            End If
                        Next
                    Next

                    For z = 0 To limitDetail - 1
                        For y = 0 To 0
                            If arrDetail(4, z) = "Yes" Then
                                If arrDetail(11, z) <> "" And arrDetail(11, z) <> arrDetail(0, z) Then
                                    strSearchDet = strSearchDet & " " & strDetailB & "." & arrDetail(9, z) & " = " & "[" & arrDetail(7, z) & "]" & "." & "[" & arrDetail(8, z) & "] AND "
                                End If
                            End If
                        Next
                    Next

                    For z = 0 To limitDetail - 1
                        For y = 0 To 0
                            If arrDetail(4, z) = "Yes" Then
                                If arrDetail(11, z) <> "" And arrDetail(11, z) <> arrDetail(0, z) Then
                                    strSearchDet = Mid(strSearchDet, 1, Len(strSearchDet) - 4)
                                    z = limitDetail - 1
                                End If
                            End If
                        Next
                    Next
                End If

                Cursor = Cursors.WaitCursor

                If rbDetail.Checked = True Then
                    If limitPKeyDetail = 0 And AutoKeyDetail = 0 Then
                        ReDim seekFieldDetail(0)
                        For z = 0 To limitDetail - 1
                            For y = 0 To 0
                                If arrDetail(4, z) = "Yes" Then
                                    seekFieldDetail(0) = CStr(arrDetail(9, z))
                                    z = limitDetail - 1
                                End If
                            Next
                        Next
                    End If

                    x = 0
                    If limitPKeyDetail > 0 Then
                        ReDim seekFieldDetail(limitPKeyDetail)
                        For j = 0 To limitPKeyDetail - 1
                            For k = 0 To 0
                                For z = 0 To limitDetail - 1
                                    For y = 0 To 0
                                        If arrDetail(4, z) = "Yes" And arrDetail(0, z) = arrDetailPKey(3, j) Then
                                            seekFieldDetail(x) = CStr(arrDetail(9, z))
                                            x = x + 1
                                        End If
                                    Next
                                Next
                            Next
                        Next
                    End If

                    If AutoKeyDetail > 0 And limitPKeyDetail = 0 Then
                        ReDim seekFieldDetail(0)
                        For z = 0 To limitDetail - 1
                            For y = 0 To 0
                                If arrDetail(4, z) = "Yes" And arrDetail(5, z) = 1 Then
                                    seekFieldDetail(0) = CStr(arrDetail(9, z))
                                    z = limitDetail - 1
                                End If
                            Next
                        Next
                    End If
                End If

                Dim appDevStudio As Object
                appDevStudio = CreateObject("VisualStudio.DTE.7.1", "")

                If rbEntry.Checked And rbMaster.Checked = True And cmbLayout.SelectedItem = "Classic - Wide" Then
                    If Directory.Exists(txtDirPath & "\" & strTableU & "") = True Then
                        MsgBox("This Folder already contains a folder named " & "'" & strTableU & "'. " & vbCr & _
                        "Rename the folder " & "'" & strTableU & "' to a unique name and then" & vbCr & _
                        "perform the operation again.", MsgBoxStyle.Critical, "Unable to move or copy folder")
                    Else
                        Dim soln As EnvDTE.Solution
                        Dim projectNew As EnvDTE.Project
                        Dim prjItems As EnvDTE.ProjectItems
                        Dim projectVB As VSLangProj.VSProject
                        Dim reference As VSLangProj.References
                        soln = appDevStudio.Solution
                        soln.Create(txtDirPath & "\" & strTableU, "MyProject")
                        projectNew = soln.AddFromTemplate(Application.StartupPath & "\template\WindowsApplication.vbproj", txtDirPath & "\" & strTableU, "MyProject", True)

                        Call frmMast1("Wide")
                        Call frmSearch()

                        prjItems = projectNew.ProjectItems
                        Call prjItems.AddFromFile(txtDirPath & "\" & strTableU & "\" & "frm" & strTableU & ".vb")
                        Call prjItems.AddFromFile(txtDirPath & "\" & strTableU & "\" & "frm" & strTableU & ".resx")
                        Call prjItems.AddFromFile(txtDirPath & "\" & strTableU & "\" & "frmSearch" & strTableU & ".vb")
                        Call prjItems.AddFromFile(txtDirPath & "\" & strTableU & "\" & "frmSearch" & strTableU & ".resx")
                        Call prjItems.AddFromFile(txtDirPath & "\" & strTableU & "\" & "mod" & strTableU & ".vb")

                        projectNew.Properties.Item("StartupObject").Value = "MyProject.frm" & strTableU
                        projectVB = appDevStudio.Solution.Projects.Item(1).Object
                        reference = projectVB.References
                        Call reference.Add("..\..\..\..\Program Files\Microsoft.NET\Primary Interop Assemblies\adodb.dll")

                        Call soln.Close(True)
                        MsgBox("VB.Net 2003 + SQL Code successfully generated in FOLDER: " & vbCr & vbLf & txtPath.Text & "\" & strTableU, MsgBoxStyle.Information, "ZenveRen")
                        Call BrushUp()
                    End If
                End If


                If rbEntry.Checked And rbMaster.Checked = True And cmbLayout.SelectedItem = "Classic - Trim" Then
                    If Directory.Exists(txtDirPath & "\" & strTableU & "") = True Then
                        MsgBox("This Folder already contains a folder named " & "'" & strTableU & "'. " & vbCr & _
                        "Rename the folder " & "'" & strTableU & "' to a unique name and then" & vbCr & _
                        "perform the operation again.", MsgBoxStyle.Critical, "Unable to move or copy folder")
                    Else
                        Dim soln1 As EnvDTE.Solution
                        Dim projectNew1 As EnvDTE.Project
                        Dim prjItems1 As EnvDTE.ProjectItems
                        Dim projectVB1 As VSLangProj.VSProject
                        Dim reference1 As VSLangProj.References
                        soln1 = appDevStudio.Solution
                        soln1.Create(txtDirPath & "\" & strTableU, "MyProject")
                        projectNew1 = soln1.AddFromTemplate(Application.StartupPath & "\template\WindowsApplication.vbproj", txtDirPath & "\" & strTableU, "MyProject", True)

                        Call frmMast1("Trim")
                        Call frmSearch()

                        prjItems1 = projectNew1.ProjectItems
                        Call prjItems1.AddFromFile(txtDirPath & "\" & strTableU & "\" & "frm" & strTableU & ".vb")
                        Call prjItems1.AddFromFile(txtDirPath & "\" & strTableU & "\" & "frm" & strTableU & ".resx")
                        Call prjItems1.AddFromFile(txtDirPath & "\" & strTableU & "\" & "frmSearch" & strTableU & ".vb")
                        Call prjItems1.AddFromFile(txtDirPath & "\" & strTableU & "\" & "frmSearch" & strTableU & ".resx")
                        Call prjItems1.AddFromFile(txtDirPath & "\" & strTableU & "\" & "mod" & strTableU & ".vb")
                        projectNew1.Properties.Item("StartupObject").Value = "MyProject.frm" & strTableU
                        projectVB1 = appDevStudio.Solution.Projects.Item(1).Object
                        reference1 = projectVB1.References
                        Call reference1.Add("..\..\..\..\Program Files\Microsoft.NET\Primary Interop Assemblies\adodb.dll")
                        Call soln1.Close(True)
                        MsgBox("VB.Net 2003 + SQL Code successfully generated in FOLDER: " & vbCr & vbLf & txtPath.Text & "\" & strTableU, MsgBoxStyle.Information, "ZenveRen")
                        Call BrushUp()
                    End If
                End If


                If rbEntry.Checked And rbMaster.Checked = True And cmbLayout.SelectedItem = "Delux - Wide" Then
                    If Directory.Exists(txtDirPath & "\" & strTableU & "") = True Then
                        MsgBox("This Folder already contains a folder named " & "'" & strTableU & "'. " & vbCr & _
                        "Rename the folder " & "'" & strTableU & "' to a unique name and then" & vbCr & _
                        "perform the operation again.", MsgBoxStyle.Critical, "Unable to move or copy folder")
                    Else
                        Dim soln2 As EnvDTE.Solution
                        Dim projectNew2 As EnvDTE.Project
                        Dim prjItems2 As EnvDTE.ProjectItems
                        Dim projectVB2 As VSLangProj.VSProject
                        Dim reference2 As VSLangProj.References
                        soln2 = appDevStudio.Solution
                        soln2.Create(txtDirPath & "\" & strTableU, "MyProject")
                        projectNew2 = soln2.AddFromTemplate(Application.StartupPath & "\template\WindowsApplication.vbproj", txtDirPath & "\" & strTableU, "MyProject", True)
                        Call frmMast3("Wide")
                        prjItems2 = projectNew2.ProjectItems
                        Call prjItems2.AddFromFile(txtDirPath & "\" & strTableU & "\" & "frm" & strTableU & ".vb")
                        Call prjItems2.AddFromFile(txtDirPath & "\" & strTableU & "\" & "frm" & strTableU & ".resx")
                        Call prjItems2.AddFromFile(txtDirPath & "\" & strTableU & "\" & "mod" & strTableU & ".vb")
                        projectNew2.Properties.Item("StartupObject").Value = "MyProject.frm" & strTableU
                        projectVB2 = appDevStudio.Solution.Projects.Item(1).Object
                        reference2 = projectVB2.References
                        Call reference2.Add("..\..\..\..\Program Files\Microsoft.NET\Primary Interop Assemblies\adodb.dll")
                        Call soln2.Close(True)
                        MsgBox("VB.Net 2003 + SQL Code successfully generated in FOLDER: " & vbCr & vbLf & txtPath.Text & "\" & strTableU, MsgBoxStyle.Information, "ZenveRen")
                        Call BrushUp()
                    End If
                End If

                If rbEntry.Checked And rbMaster.Checked = True And cmbLayout.SelectedItem = "Delux - Trim" Then
                    If Directory.Exists(txtDirPath & "\" & strTableU & "") = True Then
                        MsgBox("This Folder already contains a folder named " & "'" & strTableU & "'. " & vbCr & _
                        "Rename the folder " & "'" & strTableU & "' to a unique name and then" & vbCr & _
                        "perform the operation again.", MsgBoxStyle.Critical, "Unable to move or copy folder")
                    Else
                        Dim soln3 As EnvDTE.Solution
                        Dim projectNew3 As EnvDTE.Project
                        Dim prjItems3 As EnvDTE.ProjectItems
                        Dim projectVB3 As VSLangProj.VSProject
                        Dim reference3 As VSLangProj.References
                        soln3 = appDevStudio.Solution
                        soln3.Create(txtDirPath & "\" & strTableU, "MyProject")
                        projectNew3 = soln3.AddFromTemplate(Application.StartupPath & "\template\WindowsApplication.vbproj", txtDirPath & "\" & strTableU, "MyProject", True)
                        Call frmMast3("Trim")
                        prjItems3 = projectNew3.ProjectItems
                        Call prjItems3.AddFromFile(txtDirPath & "\" & strTableU & "\" & "frm" & strTableU & ".vb")
                        Call prjItems3.AddFromFile(txtDirPath & "\" & strTableU & "\" & "frm" & strTableU & ".resx")
                        Call prjItems3.AddFromFile(txtDirPath & "\" & strTableU & "\" & "mod" & strTableU & ".vb")
                        projectNew3.Properties.Item("StartupObject").Value = "MyProject.frm" & strTableU
                        projectVB3 = appDevStudio.Solution.Projects.Item(1).Object
                        reference3 = projectVB3.References
                        Call reference3.Add("..\..\..\..\Program Files\Microsoft.NET\Primary Interop Assemblies\adodb.dll")
                        Call soln3.Close(True)
                        MsgBox("VB.Net 2003 + SQL Code successfully generated in FOLDER: " & vbCr & vbLf & txtPath.Text & "\" & strTableU, MsgBoxStyle.Information, "ZenveRen")
                        Call BrushUp()
                    End If
                End If

                If rbEntry.Checked And rbMaster.Checked = True And cmbLayout.SelectedItem = "Spirit - Wide" Then
                    If Directory.Exists(txtDirPath & "\" & strTableU & "") = True Then
                        MsgBox("This Folder already contains a folder named " & "'" & strTableU & "'. " & vbCr & _
                        "Rename the folder " & "'" & strTableU & "' to a unique name and then" & vbCr & _
                        "perform the operation again.", MsgBoxStyle.Critical, "Unable to move or copy folder")
                    Else
                        Dim soln4 As EnvDTE.Solution
                        Dim projectNew4 As EnvDTE.Project
                        Dim prjItems4 As EnvDTE.ProjectItems
                        Dim projectVB4 As VSLangProj.VSProject
                        Dim reference4 As VSLangProj.References
                        soln4 = appDevStudio.Solution
                        soln4.Create(txtDirPath & "\" & strTableU, "MyProject")
                        projectNew4 = soln4.AddFromTemplate(Application.StartupPath & "\template\WindowsApplication.vbproj", txtDirPath & "\" & strTableU, "MyProject", True)
                        Call frmMast5("Wide")
                        Call frmSearch()
                        prjItems4 = projectNew4.ProjectItems
                        Call prjItems4.AddFromFile(txtDirPath & "\" & strTableU & "\" & "frm" & strTableU & ".vb")
                        Call prjItems4.AddFromFile(txtDirPath & "\" & strTableU & "\" & "frm" & strTableU & ".resx")
                        Call prjItems4.AddFromFile(txtDirPath & "\" & strTableU & "\" & "frmSearch" & strTableU & ".vb")
                        Call prjItems4.AddFromFile(txtDirPath & "\" & strTableU & "\" & "frmSearch" & strTableU & ".resx")
                        Call prjItems4.AddFromFile(txtDirPath & "\" & strTableU & "\" & "mod" & strTableU & ".vb")
                        projectNew4.Properties.Item("StartupObject").Value = "MyProject.frm" & strTableU
                        projectVB4 = appDevStudio.Solution.Projects.Item(1).Object
                        reference4 = projectVB4.References
                        Call reference4.Add("..\..\..\..\Program Files\Microsoft.NET\Primary Interop Assemblies\adodb.dll")
                        Call soln4.Close(True)
                        MsgBox("VB.Net 2003 + SQL Code successfully generated in FOLDER: " & vbCr & vbLf & txtPath.Text & "\" & strTableU, MsgBoxStyle.Information, "ZenveRen")
                        Call BrushUp()
                    End If
                End If

                If rbEntry.Checked And rbMaster.Checked = True And cmbLayout.SelectedItem = "Spirit - Trim" Then
                    If Directory.Exists(txtDirPath & "\" & strTableU & "") = True Then
                        MsgBox("This Folder already contains a folder named " & "'" & strTableU & "'. " & vbCr & _
                        "Rename the folder " & "'" & strTableU & "' to a unique name and then" & vbCr & _
                        "perform the operation again.", MsgBoxStyle.Critical, "Unable to move or copy folder")
                    Else
                        Dim soln5 As EnvDTE.Solution
                        Dim projectNew5 As EnvDTE.Project
                        Dim prjItems5 As EnvDTE.ProjectItems
                        Dim projectVB5 As VSLangProj.VSProject
                        Dim reference5 As VSLangProj.References
                        soln5 = appDevStudio.Solution
                        soln5.Create(txtDirPath & "\" & strTableU, "MyProject")
                        projectNew5 = soln5.AddFromTemplate(Application.StartupPath & "\template\WindowsApplication.vbproj", txtDirPath & "\" & strTableU, "MyProject", True)
                        Call frmMast5("Trim")
                        Call frmSearch()
                        prjItems5 = projectNew5.ProjectItems
                        Call prjItems5.AddFromFile(txtDirPath & "\" & strTableU & "\" & "frm" & strTableU & ".vb")
                        Call prjItems5.AddFromFile(txtDirPath & "\" & strTableU & "\" & "frm" & strTableU & ".resx")
                        Call prjItems5.AddFromFile(txtDirPath & "\" & strTableU & "\" & "frmSearch" & strTableU & ".vb")
                        Call prjItems5.AddFromFile(txtDirPath & "\" & strTableU & "\" & "frmSearch" & strTableU & ".resx")
                        Call prjItems5.AddFromFile(txtDirPath & "\" & strTableU & "\" & "mod" & strTableU & ".vb")
                        projectNew5.Properties.Item("StartupObject").Value = "MyProject.frm" & strTableU
                        projectVB5 = appDevStudio.Solution.Projects.Item(1).Object
                        reference5 = projectVB5.References
                        Call reference5.Add("..\..\..\..\Program Files\Microsoft.NET\Primary Interop Assemblies\adodb.dll")
                        Call soln5.Close(True)
                        MsgBox("VB.Net 2003 + SQL Code successfully generated in FOLDER: " & vbCr & vbLf & txtPath.Text & "\" & strTableU, MsgBoxStyle.Information, "ZenveRen")
                        Call BrushUp()
                    End If
                End If

                If rbEntry.Checked And rbMaster.Checked = True And cmbLayout.SelectedItem = "ZenveRen Grid" Then
                    If Directory.Exists(txtDirPath & "\" & strTableU & "") = True Then
                        MsgBox("This Folder already contains a folder named " & "'" & strTableU & "'. " & vbCr & _
                        "Rename the folder " & "'" & strTableU & "' to a unique name and then" & vbCr & _
                        "perform the operation again.", MsgBoxStyle.Critical, "Unable to move or copy folder")
                    Else
                        Dim soln7 As EnvDTE.Solution
                        Dim projectNew7 As EnvDTE.Project
                        Dim prjItems7 As EnvDTE.ProjectItems
                        Dim projectVB7 As VSLangProj.VSProject
                        Dim reference7 As VSLangProj.References
                        soln7 = appDevStudio.Solution
                        soln7.Create(txtDirPath & "\" & strTableU, "MyProject")
                        projectNew7 = soln7.AddFromTemplate(Application.StartupPath & "\template\WindowsApplication.vbproj", txtDirPath & "\" & strTableU, "MyProject", True)
                        Call frmMast7()
                        prjItems7 = projectNew7.ProjectItems
                        Call prjItems7.AddFromFile(txtDirPath & "\" & strTableU & "\" & "frm" & strTableU & ".vb")
                        Call prjItems7.AddFromFile(txtDirPath & "\" & strTableU & "\" & "frm" & strTableU & ".resx")
                        Call prjItems7.AddFromFile(txtDirPath & "\" & strTableU & "\" & "mod" & strTableU & ".vb")
                        projectNew7.Properties.Item("StartupObject").Value = "MyProject.frm" & strTableU
                        projectVB7 = appDevStudio.Solution.Projects.Item(1).Object
                        reference7 = projectVB7.References
                        Call reference7.Add("..\..\..\..\Program Files\Microsoft.NET\Primary Interop Assemblies\adodb.dll")
                        Call soln7.Close(True)
                        MsgBox("VB.Net 2003 + SQL Code successfully generated in FOLDER: " & vbCr & vbLf & txtPath.Text & "\" & strTableU, MsgBoxStyle.Information, "ZenveRen")
                        Call BrushUp()
                    End If
                End If


                If rbEntry.Checked And rbDetail.Checked = True And cmbLayout.SelectedItem = "Classic - Wide" Then
                    If Directory.Exists(txtDirPath & "\" & strTableU & strDetailU & "") = True Then
                        MsgBox("This Folder already contains a folder named " & "'" & strTableU & strDetailU & "'. " & vbCr & _
                        "Rename the folder " & "'" & strTableU & strDetailU & "' to a unique name and then" & vbCr & _
                        "perform the operation again.", MsgBoxStyle.Critical, "Unable to move or copy folder")
                    Else
                        Dim soln8 As EnvDTE.Solution
                        Dim projectNew8 As EnvDTE.Project
                        Dim prjItems8 As EnvDTE.ProjectItems
                        Dim projectVB8 As VSLangProj.VSProject
                        Dim reference8 As VSLangProj.References
                        soln8 = appDevStudio.Solution
                        soln8.Create(txtDirPath & "\" & strTableU & strDetailU, "MyProject")
                        projectNew8 = soln8.AddFromTemplate(Application.StartupPath & "\template\WindowsApplication.vbproj", txtDirPath & "\" & strTableU & strDetailU, "MyProject", True)
                        Call FrmMastDet1("Wide")
                        Call frmSearch()

                        For x = 0 To limitDetail - 1
                            For y = 0 To 0
                                If arrDetail(6, x) = "Yes" And arrDetail(4, x) = "Yes" And _
                            matchSeekField <> arrDetail(0, x) Then
                                    Call DataGridComboBox()
                                    x = limitDetail - 1
                                End If
                            Next
                        Next

                        For x = 0 To limitDetail - 1
                            For y = 0 To 0
                                If arrDetail(4, x) = "Yes" And (arrDetail(1, x) = "datetime" Or arrDetail(1, x) = "smalldatetime") Then
                                    Call DataGridDatePicker()
                                    x = limitDetail - 1
                                End If
                            Next
                        Next

                        prjItems8 = projectNew8.ProjectItems
                        Call prjItems8.AddFromFile(txtDirPath & "\" & strTableU & strDetailU & "\" & "frm" & strTableU & strDetailU & ".vb")
                        Call prjItems8.AddFromFile(txtDirPath & "\" & strTableU & strDetailU & "\" & "frm" & strTableU & strDetailU & ".resx")
                        Call prjItems8.AddFromFile(txtDirPath & "\" & strTableU & strDetailU & "\" & "frmSearch" & strTableU & ".vb")
                        Call prjItems8.AddFromFile(txtDirPath & "\" & strTableU & strDetailU & "\" & "frmSearch" & strTableU & ".resx")
                        Call prjItems8.AddFromFile(txtDirPath & "\" & strTableU & strDetailU & "\" & "mod" & strTableU & strDetailU & ".vb")

                        For x = 0 To limitDetail - 1
                            For y = 0 To 0
                                If arrDetail(6, x) = "Yes" And arrDetail(4, x) = "Yes" And _
                            matchSeekField <> arrDetail(0, x) Then
                                    Call prjItems8.AddFromFile(txtDirPath & "\" & strTableU & strDetailU & "\" & "DataGridComboBox.vb")
                                    x = limitDetail - 1
                                End If
                            Next
                        Next

                        For x = 0 To limitDetail - 1
                            For y = 0 To 0
                                If arrDetail(4, x) = "Yes" And (arrDetail(1, x) = "datetime" Or arrDetail(1, x) = "smalldatetime") Then
                                    Call prjItems8.AddFromFile(txtDirPath & "\" & strTableU & strDetailU & "\" & "DataGridDatePicker.vb")
                                    x = limitDetail - 1
                                End If
                            Next
                        Next

                        projectNew8.Properties.Item("StartupObject").Value = "MyProject.frm" & strTableU & strDetailU
                        projectVB8 = appDevStudio.Solution.Projects.Item(1).Object
                        reference8 = projectVB8.References
                        Call reference8.Add("..\..\..\..\Program Files\Microsoft.NET\Primary Interop Assemblies\adodb.dll")

                        Call soln8.Close(True)
                        MsgBox("VB.Net 2003 + SQL Code successfully generated in FOLDER: " & vbCr & vbLf & txtPath.Text & "\" & strTableU & strDetailU, MsgBoxStyle.Information, "ZenveRen")
                        Call BrushUp()
                    End If
                End If

                If rbEntry.Checked And rbDetail.Checked = True And cmbLayout.SelectedItem = "Classic - Trim" Then
                    If Directory.Exists(txtDirPath & "\" & strTableU & strDetailU & "") = True Then
                        MsgBox("This Folder already contains a folder named " & "'" & strTableU & strDetailU & "'. " & vbCr & _
                        "Rename the folder " & "'" & strTableU & strDetailU & "' to a unique name and then" & vbCr & _
                        "perform the operation again.", MsgBoxStyle.Critical, "Unable to move or copy folder")
                    Else
                        Dim soln9 As EnvDTE.Solution
                        Dim projectNew9 As EnvDTE.Project
                        Dim prjItems9 As EnvDTE.ProjectItems
                        Dim projectVB9 As VSLangProj.VSProject
                        Dim reference9 As VSLangProj.References
                        soln9 = appDevStudio.Solution
                        soln9.Create(txtDirPath & "\" & strTableU & strDetailU, "MyProject")
                        projectNew9 = soln9.AddFromTemplate(Application.StartupPath & "\template\WindowsApplication.vbproj", txtDirPath & "\" & strTableU & strDetailU, "MyProject", True)
                        Call FrmMastDet1("Trim")
                        Call frmSearch()

                        For x = 0 To limitDetail - 1
                            For y = 0 To 0
                                If arrDetail(6, x) = "Yes" And arrDetail(4, x) = "Yes" And _
                            matchSeekField <> arrDetail(0, x) Then
                                    Call DataGridComboBox()
                                    x = limitDetail - 1
                                End If
                            Next
                        Next

                        For x = 0 To limitDetail - 1
                            For y = 0 To 0
                                If arrDetail(4, x) = "Yes" And (arrDetail(1, x) = "datetime" Or arrDetail(1, x) = "smalldatetime") Then
                                    Call DataGridDatePicker()
                                    x = limitDetail - 1
                                End If
                            Next
                        Next

                        prjItems9 = projectNew9.ProjectItems
                        Call prjItems9.AddFromFile(txtDirPath & "\" & strTableU & strDetailU & "\" & "frm" & strTableU & strDetailU & ".vb")
                        Call prjItems9.AddFromFile(txtDirPath & "\" & strTableU & strDetailU & "\" & "frm" & strTableU & strDetailU & ".resx")
                        Call prjItems9.AddFromFile(txtDirPath & "\" & strTableU & strDetailU & "\" & "frmSearch" & strTableU & ".vb")
                        Call prjItems9.AddFromFile(txtDirPath & "\" & strTableU & strDetailU & "\" & "frmSearch" & strTableU & ".resx")
                        Call prjItems9.AddFromFile(txtDirPath & "\" & strTableU & strDetailU & "\" & "mod" & strTableU & strDetailU & ".vb")
                        For x = 0 To limitDetail - 1
                            For y = 0 To 0
                                If arrDetail(6, x) = "Yes" And arrDetail(4, x) = "Yes" And _
                            matchSeekField <> arrDetail(0, x) Then
                                    Call prjItems9.AddFromFile(txtDirPath & "\" & strTableU & strDetailU & "\" & "DataGridComboBox.vb")
                                    x = limitDetail - 1
                                End If
                            Next
                        Next

                        For x = 0 To limitDetail - 1
                            For y = 0 To 0
                                If arrDetail(4, x) = "Yes" And (arrDetail(1, x) = "datetime" Or arrDetail(1, x) = "smalldatetime") Then
                                    Call prjItems9.AddFromFile(txtDirPath & "\" & strTableU & strDetailU & "\" & "DataGridDatePicker.vb")
                                    x = limitDetail - 1
                                End If
                            Next
                        Next

                        projectNew9.Properties.Item("StartupObject").Value = "MyProject.frm" & strTableU & strDetailU
                        projectVB9 = appDevStudio.Solution.Projects.Item(1).Object
                        reference9 = projectVB9.References
                        Call reference9.Add("..\..\..\..\Program Files\Microsoft.NET\Primary Interop Assemblies\adodb.dll")
                        Call soln9.Close(True)
                        MsgBox("VB.Net 2003 + SQL Code successfully generated in FOLDER: " & vbCr & vbLf & txtPath.Text & "\" & strTableU & strDetailU, MsgBoxStyle.Information, "ZenveRen")
                        Call BrushUp()
                    End If
                End If


                If rbEntry.Checked And rbDetail.Checked = True And cmbLayout.SelectedItem = "Delux - Wide" Then
                    If Directory.Exists(txtDirPath & "\" & strTableU & strDetailU & "") = True Then
                        MsgBox("This Folder already contains a folder named " & "'" & strTableU & strDetailU & "'. " & vbCr & _
                        "Rename the folder " & "'" & strTableU & strDetailU & "' to a unique name and then" & vbCr & _
                        "perform the operation again.", MsgBoxStyle.Critical, "Unable to move or copy folder")
                    Else
                        Dim soln10 As EnvDTE.Solution
                        Dim projectNew10 As EnvDTE.Project
                        Dim prjItems10 As EnvDTE.ProjectItems
                        Dim projectVB10 As VSLangProj.VSProject
                        Dim reference10 As VSLangProj.References
                        soln10 = appDevStudio.Solution
                        soln10.Create(txtDirPath & "\" & strTableU & strDetailU, "MyProject")
                        projectNew10 = soln10.AddFromTemplate(Application.StartupPath & "\template\WindowsApplication.vbproj", txtDirPath & "\" & strTableU & strDetailU, "MyProject", True)
                        Call FrmMastDet3("Wide")

                        For x = 0 To limitDetail - 1
                            For y = 0 To 0
                                If arrDetail(6, x) = "Yes" And arrDetail(4, x) = "Yes" And _
                            matchSeekField <> arrDetail(0, x) Then
                                    Call DataGridComboBox()
                                    x = limitDetail - 1
                                End If
                            Next
                        Next

                        For x = 0 To limitDetail - 1
                            For y = 0 To 0
                                If arrDetail(4, x) = "Yes" And (arrDetail(1, x) = "datetime" Or arrDetail(1, x) = "smalldatetime") Then
                                    Call DataGridDatePicker()
                                    x = limitDetail - 1
                                End If
                            Next
                        Next

                        prjItems10 = projectNew10.ProjectItems
                        Call prjItems10.AddFromFile(txtDirPath & "\" & strTableU & strDetailU & "\" & "frm" & strTableU & strDetailU & ".vb")
                        Call prjItems10.AddFromFile(txtDirPath & "\" & strTableU & strDetailU & "\" & "frm" & strTableU & strDetailU & ".resx")
                        Call prjItems10.AddFromFile(txtDirPath & "\" & strTableU & strDetailU & "\" & "mod" & strTableU & strDetailU & ".vb")

                        For x = 0 To limitDetail - 1
                            For y = 0 To 0
                                If arrDetail(6, x) = "Yes" And arrDetail(4, x) = "Yes" And _
                            matchSeekField <> arrDetail(0, x) Then
                                    Call prjItems10.AddFromFile(txtDirPath & "\" & strTableU & strDetailU & "\" & "DataGridComboBox.vb")
                                    x = limitDetail - 1
                                End If
                            Next
                        Next

                        For x = 0 To limitDetail - 1
                            For y = 0 To 0
                                If arrDetail(4, x) = "Yes" And (arrDetail(1, x) = "datetime" Or arrDetail(1, x) = "smalldatetime") Then
                                    Call prjItems10.AddFromFile(txtDirPath & "\" & strTableU & strDetailU & "\" & "DataGridDatePicker.vb")
                                    x = limitDetail - 1
                                End If
                            Next
                        Next

                        projectNew10.Properties.Item("StartupObject").Value = "MyProject.frm" & strTableU & strDetailU
                        projectVB10 = appDevStudio.Solution.Projects.Item(1).Object
                        reference10 = projectVB10.References
                        Call reference10.Add("..\..\..\..\Program Files\Microsoft.NET\Primary Interop Assemblies\adodb.dll")
                        Call soln10.Close(True)
                        MsgBox("VB.Net 2003 + SQL Code successfully generated in FOLDER: " & vbCr & vbLf & txtPath.Text & "\" & strTableU & strDetailU, MsgBoxStyle.Information, "ZenveRen")
                        Call BrushUp()
                    End If
                End If

                If rbEntry.Checked And rbDetail.Checked = True And cmbLayout.SelectedItem = "Delux - Trim" Then
                    If Directory.Exists(txtDirPath & "\" & strTableU & strDetailU & "") = True Then
                        MsgBox("This Folder already contains a folder named " & "'" & strTableU & strDetailU & "'. " & vbCr & _
                        "Rename the folder " & "'" & strTableU & strDetailU & "' to a unique name and then" & vbCr & _
                        "perform the operation again.", MsgBoxStyle.Critical, "Unable to move or copy folder")
                    Else
                        Dim soln11 As EnvDTE.Solution
                        Dim projectNew11 As EnvDTE.Project
                        Dim prjItems11 As EnvDTE.ProjectItems
                        Dim projectVB11 As VSLangProj.VSProject
                        Dim reference11 As VSLangProj.References
                        soln11 = appDevStudio.Solution
                        soln11.Create(txtDirPath & "\" & strTableU & strDetailU, "MyProject")
                        projectNew11 = soln11.AddFromTemplate(Application.StartupPath & "\template\WindowsApplication.vbproj", txtDirPath & "\" & strTableU & strDetailU, "MyProject", True)
                        Call FrmMastDet3("Trim")

                        For x = 0 To limitDetail - 1
                            For y = 0 To 0
                                If arrDetail(6, x) = "Yes" And arrDetail(4, x) = "Yes" And _
                            matchSeekField <> arrDetail(0, x) Then
                                    Call DataGridComboBox()
                                    x = limitDetail - 1
                                End If
                            Next
                        Next

                        For x = 0 To limitDetail - 1
                            For y = 0 To 0
                                If arrDetail(4, x) = "Yes" And (arrDetail(1, x) = "datetime" Or arrDetail(1, x) = "smalldatetime") Then
                                    Call DataGridDatePicker()
                                    x = limitDetail - 1
                                End If
                            Next
                        Next

                        prjItems11 = projectNew11.ProjectItems
                        Call prjItems11.AddFromFile(txtDirPath & "\" & strTableU & strDetailU & "\" & "frm" & strTableU & strDetailU & ".vb")
                        Call prjItems11.AddFromFile(txtDirPath & "\" & strTableU & strDetailU & "\" & "frm" & strTableU & strDetailU & ".resx")
                        Call prjItems11.AddFromFile(txtDirPath & "\" & strTableU & strDetailU & "\" & "mod" & strTableU & strDetailU & ".vb")
                        For x = 0 To limitDetail - 1
                            For y = 0 To 0
                                If arrDetail(6, x) = "Yes" And arrDetail(4, x) = "Yes" And _
                            matchSeekField <> arrDetail(0, x) Then
                                    Call prjItems11.AddFromFile(txtDirPath & "\" & strTableU & strDetailU & "\" & "DataGridComboBox.vb")
                                    x = limitDetail - 1
                                End If
                            Next
                        Next

                        For x = 0 To limitDetail - 1
                            For y = 0 To 0
                                If arrDetail(4, x) = "Yes" And (arrDetail(1, x) = "datetime" Or arrDetail(1, x) = "smalldatetime") Then
                                    Call prjItems11.AddFromFile(txtDirPath & "\" & strTableU & strDetailU & "\" & "DataGridDatePicker.vb")
                                    x = limitDetail - 1
                                End If
                            Next
                        Next

                        projectNew11.Properties.Item("StartupObject").Value = "MyProject.frm" & strTableU & strDetailU
                        projectVB11 = appDevStudio.Solution.Projects.Item(1).Object
                        reference11 = projectVB11.References
                        Call reference11.Add("..\..\..\..\Program Files\Microsoft.NET\Primary Interop Assemblies\adodb.dll")
                        Call soln11.Close(True)
                        MsgBox("VB.Net 2003 + SQL Code successfully generated in FOLDER: " & vbCr & vbLf & txtPath.Text & "\" & strTableU & strDetailU, MsgBoxStyle.Information, "ZenveRen")
                        Call BrushUp()
                    End If
                End If


                If rbEntry.Checked And rbDetail.Checked = True And cmbLayout.SelectedItem = "Spirit - Wide" Then
                    If Directory.Exists(txtDirPath & "\" & strTableU & strDetailU & "") = True Then
                        MsgBox("This Folder already contains a folder named " & "'" & strTableU & strDetailU & "'. " & vbCr & _
                        "Rename the folder " & "'" & strTableU & strDetailU & "' to a unique name and then" & vbCr & _
                        "perform the operation again.", MsgBoxStyle.Critical, "Unable to move or copy folder")
                    Else
                        Dim soln12 As EnvDTE.Solution
                        Dim projectNew12 As EnvDTE.Project
                        Dim prjItems12 As EnvDTE.ProjectItems
                        Dim projectVB12 As VSLangProj.VSProject
                        Dim reference12 As VSLangProj.References
                        soln12 = appDevStudio.Solution
                        soln12.Create(txtDirPath & "\" & strTableU & strDetailU, "MyProject")
                        projectNew12 = soln12.AddFromTemplate(Application.StartupPath & "\template\WindowsApplication.vbproj", txtDirPath & "\" & strTableU & strDetailU, "MyProject", True)
                        Call FrmMastDet5("Wide")
                        Call frmSearch()

                        For x = 0 To limitDetail - 1
                            For y = 0 To 0
                                If arrDetail(6, x) = "Yes" And arrDetail(4, x) = "Yes" And _
                            matchSeekField <> arrDetail(0, x) Then
                                    Call DataGridComboBox()
                                    x = limitDetail - 1
                                End If
                            Next
                        Next

                        For x = 0 To limitDetail - 1
                            For y = 0 To 0
                                If arrDetail(4, x) = "Yes" And (arrDetail(1, x) = "datetime" Or arrDetail(1, x) = "smalldatetime") Then
                                    Call DataGridDatePicker()
                                    x = limitDetail - 1
                                End If
                            Next
                        Next

                        prjItems12 = projectNew12.ProjectItems
                        Call prjItems12.AddFromFile(txtDirPath & "\" & strTableU & strDetailU & "\" & "frm" & strTableU & strDetailU & ".vb")
                        Call prjItems12.AddFromFile(txtDirPath & "\" & strTableU & strDetailU & "\" & "frm" & strTableU & strDetailU & ".resx")
                        Call prjItems12.AddFromFile(txtDirPath & "\" & strTableU & strDetailU & "\" & "frmSearch" & strTableU & ".vb")
                        Call prjItems12.AddFromFile(txtDirPath & "\" & strTableU & strDetailU & "\" & "frmSearch" & strTableU & ".resx")
                        Call prjItems12.AddFromFile(txtDirPath & "\" & strTableU & strDetailU & "\" & "mod" & strTableU & strDetailU & ".vb")
                        For x = 0 To limitDetail - 1
                            For y = 0 To 0
                                If arrDetail(6, x) = "Yes" And arrDetail(4, x) = "Yes" And _
                            matchSeekField <> arrDetail(0, x) Then
                                    Call prjItems12.AddFromFile(txtDirPath & "\" & strTableU & strDetailU & "\" & "DataGridComboBox.vb")
                                    x = limitDetail - 1
                                End If
                            Next
                        Next

                        For x = 0 To limitDetail - 1
                            For y = 0 To 0
                                If arrDetail(4, x) = "Yes" And (arrDetail(1, x) = "datetime" Or arrDetail(1, x) = "smalldatetime") Then
                                    Call prjItems12.AddFromFile(txtDirPath & "\" & strTableU & strDetailU & "\" & "DataGridDatePicker.vb")
                                    x = limitDetail - 1
                                End If
                            Next
                        Next

                        projectNew12.Properties.Item("StartupObject").Value = "MyProject.frm" & strTableU & strDetailU
                        projectVB12 = appDevStudio.Solution.Projects.Item(1).Object
                        reference12 = projectVB12.References
                        Call reference12.Add("..\..\..\..\Program Files\Microsoft.NET\Primary Interop Assemblies\adodb.dll")
                        Call soln12.Close(True)
                        MsgBox("VB.Net 2003 + SQL Code successfully generated in FOLDER: " & vbCr & vbLf & txtPath.Text & "\" & strTableU & strDetailU, MsgBoxStyle.Information, "ZenveRen")
                        Call BrushUp()
                    End If
                End If

                If rbEntry.Checked And rbDetail.Checked = True And cmbLayout.SelectedItem = "Spirit - Trim" Then
                    If Directory.Exists(txtDirPath & "\" & strTableU & strDetailU & "") = True Then
                        MsgBox("This Folder already contains a folder named " & "'" & strTableU & strDetailU & "'. " & vbCr & _
                        "Rename the folder " & "'" & strTableU & strDetailU & "' to a unique name and then" & vbCr & _
                        "perform the operation again.", MsgBoxStyle.Critical, "Unable to move or copy folder")
                    Else
                        Dim soln13 As EnvDTE.Solution
                        Dim projectNew13 As EnvDTE.Project
                        Dim prjItems13 As EnvDTE.ProjectItems
                        Dim projectVB13 As VSLangProj.VSProject
                        Dim reference13 As VSLangProj.References
                        soln13 = appDevStudio.Solution
                        soln13.Create(txtDirPath & "\" & strTableU & strDetailU, "MyProject")
                        projectNew13 = soln13.AddFromTemplate(Application.StartupPath & "\template\WindowsApplication.vbproj", txtDirPath & "\" & strTableU & strDetailU, "MyProject", True)
                        Call FrmMastDet5("Trim")
                        Call frmSearch()

                        For x = 0 To limitDetail - 1
                            For y = 0 To 0
                                If arrDetail(6, x) = "Yes" And arrDetail(4, x) = "Yes" And _
                            matchSeekField <> arrDetail(0, x) Then
                                    Call DataGridComboBox()
                                    x = limitDetail - 1
                                End If
                            Next
                        Next

                        For x = 0 To limitDetail - 1
                            For y = 0 To 0
                                If arrDetail(4, x) = "Yes" And (arrDetail(1, x) = "datetime" Or arrDetail(1, x) = "smalldatetime") Then
                                    Call DataGridDatePicker()
                                    x = limitDetail - 1
                                End If
                            Next
                        Next

                        prjItems13 = projectNew13.ProjectItems
                        Call prjItems13.AddFromFile(txtDirPath & "\" & strTableU & strDetailU & "\" & "frm" & strTableU & strDetailU & ".vb")
                        Call prjItems13.AddFromFile(txtDirPath & "\" & strTableU & strDetailU & "\" & "frm" & strTableU & strDetailU & ".resx")
                        Call prjItems13.AddFromFile(txtDirPath & "\" & strTableU & strDetailU & "\" & "frmSearch" & strTableU & ".vb")
                        Call prjItems13.AddFromFile(txtDirPath & "\" & strTableU & strDetailU & "\" & "frmSearch" & strTableU & ".resx")
                        Call prjItems13.AddFromFile(txtDirPath & "\" & strTableU & strDetailU & "\" & "mod" & strTableU & strDetailU & ".vb")
                        For x = 0 To limitDetail - 1
                            For y = 0 To 0
                                If arrDetail(6, x) = "Yes" And arrDetail(4, x) = "Yes" And _
                            matchSeekField <> arrDetail(0, x) Then
                                    Call prjItems13.AddFromFile(txtDirPath & "\" & strTableU & strDetailU & "\" & "DataGridComboBox.vb")
                                    x = limitDetail - 1
                                End If
                            Next
                        Next

                        For x = 0 To limitDetail - 1
                            For y = 0 To 0
                                If arrDetail(4, x) = "Yes" And (arrDetail(1, x) = "datetime" Or arrDetail(1, x) = "smalldatetime") Then
                                    Call prjItems13.AddFromFile(txtDirPath & "\" & strTableU & strDetailU & "\" & "DataGridDatePicker.vb")
                                    x = limitDetail - 1
                                End If
                            Next
                        Next

                        projectNew13.Properties.Item("StartupObject").Value = "MyProject.frm" & strTableU & strDetailU
                        projectVB13 = appDevStudio.Solution.Projects.Item(1).Object
                        reference13 = projectVB13.References
                        Call reference13.Add("..\..\..\..\Program Files\Microsoft.NET\Primary Interop Assemblies\adodb.dll")
                        Call soln13.Close(True)
                        MsgBox("VB.Net 2003 + SQL Code successfully generated in FOLDER: " & vbCr & vbLf & txtPath.Text & "\" & strTableU & strDetailU, MsgBoxStyle.Information, "ZenveRen")
                        Call BrushUp()
                    End If
                End If

                If rbView.Checked And rbMaster.Checked = True And cmbLayout.SelectedItem = "Standard" Then
                    If Directory.Exists(txtDirPath & "\" & strTableU & "") = True Then
                        MsgBox("This Folder already contains a folder named " & "'" & strTableU & "'. " & vbCr & _
                        "Rename the folder " & "'" & strTableU & "' to a unique name and then" & vbCr & _
                        "perform the operation again.", MsgBoxStyle.Critical, "Unable to move or copy folder")
                    Else
                        Dim soln14 As EnvDTE.Solution
                        Dim projectNew14 As EnvDTE.Project
                        Dim prjItems14 As EnvDTE.ProjectItems
                        Dim projectVB14 As VSLangProj.VSProject
                        Dim reference14 As VSLangProj.References
                        soln14 = appDevStudio.Solution
                        soln14.Create(txtDirPath & "\" & strTableU, "MyProject")
                        projectNew14 = soln14.AddFromTemplate(Application.StartupPath & "\template\WindowsApplication.vbproj", txtDirPath & "\" & strTableU, "MyProject", True)
                        Call frmVwMast1()
                        prjItems14 = projectNew14.ProjectItems
                        Call prjItems14.AddFromFile(txtDirPath & "\" & strTableU & "\" & "frmVw" & strTableU & ".vb")
                        Call prjItems14.AddFromFile(txtDirPath & "\" & strTableU & "\" & "frmVw" & strTableU & ".resx")
                        projectNew14.Properties.Item("StartupObject").Value = "MyProject.frmVw" & strTableU
                        projectVB14 = appDevStudio.Solution.Projects.Item(1).Object
                        reference14 = projectVB14.References
                        Call reference14.Add("..\..\..\..\Program Files\Microsoft.NET\Primary Interop Assemblies\adodb.dll")
                        Call soln14.Close(True)
                        MsgBox("VB.Net 2003 + SQL Code successfully generated in FOLDER: " & vbCr & vbLf & txtPath.Text & "\" & strTableU, MsgBoxStyle.Information, "ZenveRen")
                        Call BrushUp()
                    End If
                End If

                If rbView.Checked And rbDetail.Checked = True And cmbLayout.SelectedItem = "Standard" Then
                    If Directory.Exists(txtDirPath & "\" & strTableU & strDetailU & "") = True Then
                        MsgBox("This Folder already contains a folder named " & "'" & strTableU & strDetailU & "'. " & vbCr & _
                        "Rename the folder " & "'" & strTableU & strDetailU & "' to a unique name and then" & vbCr & _
                        "perform the operation again.", MsgBoxStyle.Critical, "Unable to move or copy folder")
                    Else
                        Dim soln15 As EnvDTE.Solution
                        Dim projectNew15 As EnvDTE.Project
                        Dim prjItems15 As EnvDTE.ProjectItems
                        Dim projectVB15 As VSLangProj.VSProject
                        Dim reference15 As VSLangProj.References
                        soln15 = appDevStudio.Solution
                        soln15.Create(txtDirPath & "\" & strTableU & strDetailU, "MyProject")
                        projectNew15 = soln15.AddFromTemplate(Application.StartupPath & "\template\WindowsApplication.vbproj", txtDirPath & "\" & strTableU & strDetailU, "MyProject", True)
                        Call frmVwMastDet1()
                        prjItems15 = projectNew15.ProjectItems
                        Call prjItems15.AddFromFile(txtDirPath & "\" & strTableU & strDetailU & "\" & "frmVw" & strTableU & strDetailU & ".vb")
                        Call prjItems15.AddFromFile(txtDirPath & "\" & strTableU & strDetailU & "\" & "frmVw" & strTableU & strDetailU & ".resx")
                        projectNew15.Properties.Item("StartupObject").Value = "MyProject.frmVw" & strTableU & strDetailU
                        projectVB15 = appDevStudio.Solution.Projects.Item(1).Object
                        reference15 = projectVB15.References
                        Call reference15.Add("..\..\..\..\Program Files\Microsoft.NET\Primary Interop Assemblies\adodb.dll")
                        Call soln15.Close(True)
                        MsgBox("VB.Net 2003 + SQL Code successfully generated in FOLDER: " & vbCr & vbLf & txtPath.Text & "\" & strTableU & strDetailU, MsgBoxStyle.Information, "ZenveRen")
                        Call BrushUp()
                    End If
                End If


                If rbView.Checked And rbDetail.Checked = True And cmbLayout.SelectedItem = "Super" Then
                    If Directory.Exists(txtDirPath & "\" & strTableU & strDetailU & "") = True Then
                        MsgBox("This Folder already contains a folder named " & "'" & strTableU & strDetailU & "'. " & vbCr & _
                        "Rename the folder " & "'" & strTableU & strDetailU & "' to a unique name and then" & vbCr & _
                        "perform the operation again.", MsgBoxStyle.Critical, "Unable to move or copy folder")
                    Else
                        Dim soln16 As EnvDTE.Solution
                        Dim projectNew16 As EnvDTE.Project
                        Dim prjItems16 As EnvDTE.ProjectItems
                        Dim projectVB16 As VSLangProj.VSProject
                        Dim reference16 As VSLangProj.References
                        soln16 = appDevStudio.Solution
                        soln16.Create(txtDirPath & "\" & strTableU & strDetailU, "MyProject")
                        projectNew16 = soln16.AddFromTemplate(Application.StartupPath & "\template\WindowsApplication.vbproj", txtDirPath & "\" & strTableU & strDetailU, "MyProject", True)
                        Call frmVwMastDet2()
                        prjItems16 = projectNew16.ProjectItems
                        Call prjItems16.AddFromFile(txtDirPath & "\" & strTableU & strDetailU & "\" & "frmVw" & strTableU & strDetailU & ".vb")
                        Call prjItems16.AddFromFile(txtDirPath & "\" & strTableU & strDetailU & "\" & "frmVw" & strTableU & strDetailU & ".resx")
                        projectNew16.Properties.Item("StartupObject").Value = "MyProject.frmVw" & strTableU & strDetailU
                        projectVB16 = appDevStudio.Solution.Projects.Item(1).Object
                        reference16 = projectVB16.References
                        Call reference16.Add("..\..\..\..\Program Files\Microsoft.NET\Primary Interop Assemblies\adodb.dll")
                        Call soln16.Close(True)
                        MsgBox("VB.Net 2003 + SQL Code successfully generated in FOLDER: " & vbCr & vbLf & txtPath.Text & "\" & strTableU & strDetailU, MsgBoxStyle.Information, "ZenveRen")
                        Call BrushUp()
                    End If
                End If
            End If
        End If
        Cursor = Cursors.Default

    End Sub
    
End Class
