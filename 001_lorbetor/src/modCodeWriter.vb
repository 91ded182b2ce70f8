''' <summary>
''' Shared by the screen generators: the output folder, a code file written line by line with
''' "!@#" standing for a double quote, and the parts the generated screens have in common (the
''' data access, the resource file, field facts and the stored-procedure scripts).
''' </summary>
Module modCodeWriter

    ''' <summary>The folder Generate made: the master table's name, or master and detail joined.</summary>
    Public Function OutFolder() As String
        If MD Then Return txtDirPath & "/" & strTableU & strDetailU
        Return txtDirPath & "/" & strTableU
    End Function

    Public Sub OpenCode(ByVal fileName As String)
        FileOpen(1, OutFolder() & "/" & fileName, OpenMode.Output)
    End Sub

    Public Sub Emit(ByVal line As String)
        PrintLine(1, Replace(line, "!@#", Chr(34)))
    End Sub

    Public Sub CloseCode()
        FileClose(1)
    End Sub

    ''' <summary>The resource file Visual Studio keeps beside each form.</summary>
    Public Sub WriteResx(ByVal formName As String)
        OpenCode(formName & ".resx")
        Emit("<?xml version=!@#1.0!@# encoding=!@#utf-8!@#?>")
        Emit("<root>")
        Emit("  <resheader name=!@#resmimetype!@#><value>text/microsoft-resx</value></resheader>")
        Emit("  <resheader name=!@#version!@#><value>2.0</value></resheader>")
        Emit("  <resheader name=!@#reader!@#><value>System.Resources.ResXResourceReader, System.Windows.Forms, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089</value></resheader>")
        Emit("  <resheader name=!@#writer!@#><value>System.Resources.ResXResourceWriter, System.Windows.Forms, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089</value></resheader>")
        Emit("</root>")
        CloseCode()
    End Sub

    ''' <summary>
    ''' The generated code's way to the database, through ADODB with the connection values the code
    ''' was generated with: RunSql runs a statement (? for each value) or a stored procedure and
    ''' returns the rows as a table of the named columns, the ...YN flags as True/False.
    ''' </summary>
    Public Sub WriteDataAccess(ByVal scope As String)
        Emit("    " & scope & " Function RunSql(ByVal sql As String, ByVal procedure As Boolean, ByVal columns As String(), ByVal ParamArray values As Object()) As DataTable")
        Emit("        Dim cn As New ADODB.Connection")
        Emit("        cn.Provider = !@#SQLOLEDB.1!@#")
        Emit("        cn.Properties(!@#Data Source!@#).Value = !@#" & sisDataSource & "!@#")
        Emit("        cn.Properties(!@#Initial Catalog!@#).Value = !@#" & sisDatabase & "!@#")
        Emit("        cn.Properties(!@#Integrated Security!@#).Value = !@#SSPI!@#")
        Emit("        cn.Properties(!@#User ID!@#).Value = !@#" & sisUserID & "!@#")
        Emit("        cn.Properties(!@#Password!@#).Value = !@#" & sisPassword & "!@#")
        Emit("        cn.Open()")
        Emit("        Dim cmd As New ADODB.Command")
        Emit("        cmd.ActiveConnection = cn")
        Emit("        cmd.CommandText = sql")
        Emit("        If procedure Then cmd.CommandType = ADODB.CommandTypeEnum.adCmdStoredProc Else cmd.CommandType = ADODB.CommandTypeEnum.adCmdText")
        Emit("        For i As Integer = 0 To values.Length - 1")
        Emit("            Dim value As Object = values(i)")
        Emit("            If value Is Nothing OrElse IsDBNull(value) OrElse CStr(value) = !@#!@# Then value = DBNull.Value")
        Emit("            cmd.Parameters.Append(cmd.CreateParameter(!@#p!@# & i, ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 8000, value))")
        Emit("        Next")
        Emit("        Dim rs As ADODB.Recordset = cmd.Execute()")
        Emit("        Dim table As New DataTable(!@#Rows!@#)")
        Emit("        For Each column As String In columns")
        Emit("            If column.EndsWith(!@#YN!@#) Then table.Columns.Add(column, GetType(Boolean)).DefaultValue = False Else table.Columns.Add(column)")
        Emit("        Next")
        Emit("        Do While Not rs.EOF")
        Emit("            Dim row As DataRow = table.NewRow()")
        Emit("            For Each column As String In columns")
        Emit("                Dim value As Object = rs.Fields(column).Value")
        Emit("                If TypeOf value Is Date Then value = CDate(value).ToString(!@#yyyy-MM-dd HH:mm:ss!@#)")
        Emit("                If Not IsDBNull(value) And Not column.EndsWith(!@#YN!@#) Then value = Convert.ToString(value, Globalization.CultureInfo.InvariantCulture)")
        Emit("                row(column) = value")
        Emit("            Next")
        Emit("            table.Rows.Add(row)")
        Emit("            rs.MoveNext()")
        Emit("        Loop")
        Emit("        cn.Close()")
        Emit("        table.AcceptChanges()")
        Emit("        Return table")
        Emit("    End Function")
    End Sub

    ''' <summary>The data module the entry screens share: mod + the folder's name.</summary>
    Public Sub WriteDataModule()
        Dim name As String = "mod" & strTableU & IIf(MD, strDetailU, "")
        OpenCode(name & ".vb")
        Emit("Imports System.Data")
        Emit("")
        Emit("' Database access for the " & sisName & " screens of " & strTableB & ".")
        Emit("Module " & name)
        Emit("    Public SearchKey As String")
        Emit("")
        WriteDataAccess("Public")
        Emit("End Module")
        CloseCode()
    End Sub

    ''' <summary>The column positions (below count) the user checked in arr (arrTable or arrDetail).</summary>
    Public Function Checked(ByVal arr As Object, ByVal count As Integer) As ArrayList
        Dim list As New ArrayList
        For z As Integer = 0 To count - 1
            If arr(4, z) = "Yes" Then list.Add(z)
        Next
        Return list
    End Function

    ''' <summary>Position of the checked column whose bracketed name is key (seekField(0)).</summary>
    Public Function KeyColumn(ByVal arr As Object, ByVal count As Integer, ByVal key As String) As Integer
        For z As Integer = 0 To count - 1
            If arr(4, z) = "Yes" And arr(9, z) = key Then Return z
        Next
        Return -1
    End Function

    ''' <summary>A foreign key shown through another column of its table (the display column chosen).</summary>
    Public Function HasLookup(ByVal arr As Object, ByVal z As Integer) As Boolean
        Return arr(6, z) = "Yes" And arr(11, z) <> "" And arr(11, z) <> arr(0, z)
    End Function

    ''' <summary>The query a lookup reads: the referenced key and the display column.</summary>
    Public Function LookupSql(ByVal arr As Object, ByVal z As Integer) As String
        Dim columns As String = "[" & arr(8, z) & "]"
        Dim names As String = "!@#" & arr(8, z) & "!@#"
        If arr(11, z) <> arr(8, z) Then
            columns = columns & ", [" & arr(11, z) & "]"
            names = names & ", !@#" & arr(11, z) & "!@#"
        End If
        Return "RunSql(!@#SELECT " & columns & " FROM [" & arr(7, z) & "]!@#, False, New String() {" & names & "})"
    End Function

    ''' <summary>Wide gives every box the same width; Trim sizes it from the field's length.</summary>
    Public Function BoxWidth(ByVal arr As Object, ByVal z As Integer, ByVal style As String) As Integer
        If style = "Wide" Then Return 250
        Dim length As Integer = Val(arr(2, z) & "")
        Return Math.Max(40, Math.Min(250, CalcWidth(StrDup(Math.Max(1, Math.Min(length, 40)), "n")) + 20))
    End Function

    ''' <summary>The values a statement or procedure sends, from the boxes or grid row named by prefix.</summary>
    Public Function ValueList(ByVal arr As Object, ByVal columns As ArrayList, ByVal prefix As String) As String
        Dim text As String = ""
        For Each z As Integer In columns
            If prefix = "txt" Then text = text & ", txt" & arr(10, z) & ".Text" Else text = text & ", " & prefix & "(!@#" & arr(0, z) & "!@#)"
        Next
        Return text
    End Function

    ''' <summary>The checked columns that a row's insert and update write: all but identity ones.</summary>
    Public Function Writable(ByVal arr As Object, ByVal count As Integer) As ArrayList
        Dim list As New ArrayList
        For Each z As Integer In Checked(arr, count)
            If arr(5, z) <> 1 Then list.Add(z)
        Next
        Return list
    End Function

    ''' <summary>The procedure parameter's SQL Server type.</summary>
    Private Function ParamType(ByVal arr As Object, ByVal z As Integer) As String
        Select Case arr(1, z)
            Case "char", "varchar", "nchar", "nvarchar", "binary", "varbinary"
                Return arr(1, z) & "(" & arr(2, z) & ")"
            Case "decimal", "numeric"
                Return arr(1, z) & "(38, 10)"
        End Select
        Return arr(1, z)
    End Function

    ''' <summary>The writable columns but the key: what an update sets beside its key.</summary>
    Public Function NonKey(ByVal arr As Object, ByVal count As Integer, ByVal key As Integer) As ArrayList
        Dim list As ArrayList = Writable(arr, count)
        list.Remove(key)
        Return list
    End Function

    ''' <summary>
    ''' Writes usp + table + .sql: the insert, update and delete procedures the screens call when
    ''' Stored Procedure is chosen, each value an @ + column parameter. Insert takes the writable
    ''' columns, update the key and then the others, delete the key.
    ''' </summary>
    Public Sub WriteProcedures(ByVal arr As Object, ByVal count As Integer, ByVal tableU As String, ByVal tableB As String, ByVal key As Integer)
        Dim insertParams, names, values, updateParams, sets As String
        insertParams = "" : names = "" : values = "" : sets = ""
        Dim keyParam As String = "@" & arr(10, key) & " " & ParamType(arr, key)
        updateParams = keyParam
        For Each z As Integer In Writable(arr, count)
            insertParams = insertParams & ", @" & arr(10, z) & " " & ParamType(arr, z)
            names = names & ", " & arr(9, z)
            values = values & ", @" & arr(10, z)
        Next
        For Each z As Integer In NonKey(arr, count, key)
            updateParams = updateParams & ", @" & arr(10, z) & " " & ParamType(arr, z)
            sets = sets & ", " & arr(9, z) & " = @" & arr(10, z)
        Next
        Dim keyWhere As String = " WHERE " & arr(9, key) & " = @" & arr(10, key)
        OpenCode("usp" & tableU & ".sql")
        Emit("CREATE PROCEDURE [dbo].[usp_" & tableU & "_Insert] " & Mid(insertParams, 3))
        Emit("AS")
        Emit("INSERT INTO " & tableB & " (" & Mid(names, 3) & ") VALUES (" & Mid(values, 3) & ")")
        Emit("GO")
        Emit("CREATE PROCEDURE [dbo].[usp_" & tableU & "_Update] " & updateParams)
        Emit("AS")
        Emit("UPDATE " & tableB & " SET " & Mid(sets, 3) & keyWhere)
        Emit("GO")
        Emit("CREATE PROCEDURE [dbo].[usp_" & tableU & "_Delete] " & keyParam)
        Emit("AS")
        Emit("DELETE FROM " & tableB & keyWhere)
        Emit("GO")
        CloseCode()
    End Sub

    ''' <summary>
    ''' The call that saves a row (Insert, Update or Delete): the statement with its ? values, or the
    ''' procedure with its @ values, taken from the boxes (prefix "txt") or a grid row (prefix
    ''' "row"). keyWhere is the code of the statement's key condition, keyValue of the key's value.
    ''' </summary>
    Public Function SaveCall(ByVal action As String, ByVal arr As Object, ByVal count As Integer, ByVal tableU As String, ByVal tableB As String, ByVal key As Integer, ByVal keyWhere As String, ByVal keyValue As String, ByVal prefix As String) As String
        Dim columns As ArrayList = Writable(arr, count)
        If StoredProc Then
            Dim procedure As String = "RunSql(!@#usp_" & tableU & "_" & action & "!@#, True, New String() {}"
            If action = "Insert" Then Return procedure & ValueList(arr, columns, prefix) & ")"
            If action = "Update" Then Return procedure & ", " & keyValue & ValueList(arr, NonKey(arr, count, key), prefix) & ")"
            Return procedure & ", " & keyValue & ")"
        End If
        Dim names, marks, sets As String
        names = "" : marks = "" : sets = ""
        For Each z As Integer In columns
            names = names & ", " & arr(9, z)
            marks = marks & ", ?"
            sets = sets & ", " & arr(9, z) & " = ?"
        Next
        Select Case action
            Case "Insert"
                Return "RunSql(!@#INSERT INTO " & tableB & " (" & Mid(names, 3) & ") VALUES (" & Mid(marks, 3) & ")!@#, False, New String() {}" & ValueList(arr, columns, prefix) & ")"
            Case "Update"
                Return "RunSql(!@#UPDATE " & tableB & " SET " & Mid(sets, 3) & " WHERE !@# & " & keyWhere & ", False, New String() {}" & ValueList(arr, columns, prefix) & ")"
        End Select
        Return "RunSql(!@#DELETE FROM " & tableB & " WHERE !@# & " & keyWhere & ", False, New String() {})"
    End Function

    ''' <summary>
    ''' The query of the master table's search and view grids, in arrDisp's order: each checked
    ''' column, shown through its display column when it has one, then the extra display columns
    ''' chosen in frmDisplayColumn for it (a column name shown once), over strSearch1's tables.
    ''' names gets the code of the column names.
    ''' </summary>
    Public Function DisplayQuery(ByRef names As String) As String
        Dim list, name, column As String
        Dim seen As New ArrayList
        list = "" : names = ""
        For d As Integer = 0 To arrDisp.GetUpperBound(1)
            If arrDisp(4, d) = "Yes" Then
                If arrDisp(12, d) >= 1000 Then
                    name = arrDisp(0, d)
                    column = "[" & arrTable(7, Int(arrDisp(13, d))) & "].[" & name & "]"
                ElseIf arrDisp(11, d) <> "" And arrDisp(11, d) <> arrDisp(0, d) Then
                    name = arrDisp(11, d)
                    column = "[" & arrDisp(7, d) & "].[" & name & "]"
                Else
                    name = arrDisp(0, d)
                    column = strTableB & "." & arrDisp(9, d)
                End If
                If Not seen.Contains(name) Then
                    seen.Add(name)
                    list = list & ", " & column
                    names = names & ", !@#" & name & "!@#"
                End If
            End If
        Next
        names = "New String() {" & Mid(names, 3) & "}"
        Return "Select " & Mid(list, 3) & strSearch1
    End Function

    ''' <summary>The column names of a query's rows: each checked column, or its display column.</summary>
    Public Function ColumnNames(ByVal arr As Object, ByVal count As Integer, ByVal shown As Boolean) As String
        Dim text As String = ""
        For Each z As Integer In Checked(arr, count)
            If shown And arr(11, z) <> "" And arr(11, z) <> arr(0, z) Then text = text & ", !@#" & arr(11, z) & "!@#" Else text = text & ", !@#" & arr(0, z) & "!@#"
        Next
        Return "New String() {" & Mid(text, 3) & "}"
    End Function

End Module
