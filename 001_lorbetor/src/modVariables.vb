Imports EnvDTE
Imports VSLangProj

Module modVariables
    ''' <summary>
    ''' The integer 1 is implicitly converted, so this holds the string "1".
    ''' </summary>
    Public swCopy As String = 1
    Public sisName As String = "ZenveRen"
    Public sisDataSource As String
    Public sisDatabase As String
    Public sisUserID As String
    Public sisPassword As String
    Public strCnxn, strTemp, strTemp1 As String
    Public strFields, strFieldsDetail, strFieldsX, strFieldsDetX As String
    Public strFields1, strFieldsDetail1 As String
    Public strFields2, strFieldsDetail2 As String
    Public MatchFld As Boolean
    Public strGrdStyle As String
    Public strChkFields, strChkFieldsDetail As String
    Public seekField() As String
    Public matchSeekField As String
    Public seekFieldDetail() As String
    Public strTable, strTableB, strTableU As String
    Public strDetail, strDetailB, strDetailU As String
    Public strSelect, strSelect1, strDelete As String
    Public strSearch, strSearch1, strSearchDet, strGrid, strGridDet As String
    Public fldCount As Integer
    Public fldCountDet As Integer
    Public fldCountDisp As Integer
    ''' <summary>
    ''' Only arrDisp gets bounds here (indexes 0 to 13 by 0); arrTable and arrDetail stay plain
    ''' Object until assigned.
    ''' </summary>
    Public arrTable, arrDetail, arrDisp(13, 0) As Object
    Public MD As Boolean
    Public MorD As Char
    Public limit As Integer
    Public limitDetail As Integer
    Public arrTablePKey As Object
    Public limitPKey As Integer
    Public arrDetailPKey As Object
    Public limitPKeyDetail As Integer
    Public AutoKey, AutoKeyDetail As Integer
    Public txtDirPath As String
    Public CodeCount As Integer = 0
    Public FKTable As Char
    Public FKTableName As String
    Public FKColumnName As String
    Public FKColumnNumber As Integer
    Public FKDisplayColumn As String
    Public FKAdditionalDisplayColumn As String
    Public StoredProc As Boolean
    ''' <summary>
    ''' Built once, when the module is first initialized, from whatever sisUserID, sisPassword,
    ''' sisDatabase and sisDataSource hold at that moment; later assignments to those fields do not
    ''' change this string unless it is reassigned.
    ''' </summary>
    Public strSQLCnxn As String = "Persist Security Info=False;User ID='" & sisUserID & "';Password='" & sisPassword & "';Initial Catalog='" & sisDatabase & "';Data Source='" & sisDataSource & "' ;Packet Size=4096 "
    Public sisOpenHelp As String
    Public scrMode As String
    Public searchKey As String

    ''' <summary>
    ''' Both truepart and falsepart are evaluated by the caller before this runs, unlike the If
    ''' operator, so neither may depend on expr to be valid.
    ''' </summary>
    Public Function myIIF(ByVal expr As Boolean, ByVal truepart As Object, ByVal falsepart As Object) As Object
        If expr Then
            Return truepart
        End If
        Return falsepart
    End Function

    ''' <summary>
    ''' The returned list includes the current process, so UBound is at least 0; more than 0 means
    ''' another process shares this name.
    ''' </summary>
    Public Function PrevInstance() As Boolean
        'validate if an application instance of this process already exists
        If UBound(System.Diagnostics.Process.GetProcessesByName(System.Diagnostics.Process.GetCurrentProcess.ProcessName)) > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ' ° ===========================================================================
    '   Function: CalcWidth
    '   Purpose : Accumulates the width of a string in units of 10 pages per inch
    '             assumes use of a 10.5 pt font, e.g. Times New Roman, 10pt Arial
    '   Inputs  : inString - string to be measured
    ' ----------------------------------------------------------------------------
    Public Function CalcWidth(ByVal inString As String) As Integer

        Dim strTemp As String
        Dim strLength As Integer
        Dim ChrToTest As Char
        Dim colCounter As Integer
        Dim totSpaces As Integer

        'convert to form where alphabetics are treated consistently
        strTemp = Trim$(StrConv(inString, vbProperCase))

        ' The loop runs over the trimmed text. For example, "abc" becomes "Abc": 12 + 10 + 10 =
        ' 32, and length 3 returns 32.
        strLength = Len(strTemp)
        totSpaces = 0

        'scaling factor derived from sampling of 1,000 alphabetic words and 
        'occurence of each letter
        'the scaling factor adjusts character width based on where it falls in the 
        'alphabet.  Works best when applied to proper case strings.
        'For letters not contained in the table, assume average width

        For colCounter = 1 To strLength
            ChrToTest = Mid$(strTemp, colCounter, 1)

            Select Case ChrToTest
                Case "I", "f", "i", "j", "l", "t", " "    '7/10 width
                    totSpaces = totSpaces + 7

                Case "r", "-" '8/10 width
                    totSpaces = totSpaces + 8

                Case "J", "L", "_"  '10/10 width
                    totSpaces = totSpaces + 10

                Case "a", "b", "c", "d", "e", "g", "h", "k", "n", _
                    "o", "p", "q", "s", "u", "v", "x", "y", "z" 'assuming w/10 width
                    totSpaces = totSpaces + 10
                Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9" 'assuming w/10 width
                    totSpaces = totSpaces + 10

                Case "F", "T", "Z" '11/10 width
                    totSpaces = totSpaces + 11

                Case "A", "B", "C", "D", "E", "H", _
                    "K", "N", "P", "R", "S", "U", "V", _
                    "X", "Y", "w"  '12/10 width
                    totSpaces = totSpaces + 12

                Case "G", "O", "Q"  '13/10
                    totSpaces = totSpaces + 13

                Case "M", "m"  '14/10
                    totSpaces = totSpaces + 14

                Case "W" '15/10 width
                    totSpaces = totSpaces + 15

                Case Else '10/10 (average width)
                    totSpaces = totSpaces + 10

            End Select

        Next colCounter

        'for short strings adjust widths appropriately 
        'to account for overhead (scalefactor less than 1.6)
        'based on sampling of 1,000 alphabetic words and lengths
        'for longer strings assume 2% adj per letter
        Select Case strLength
            ' A length of 0 (empty or all-space input) matches no Case, so the function returns 0.
            Case 1, 2, 3, 4                 ' 1.00
                CalcWidth = totSpaces
            Case 5, 6                       ' 10% adj
                ' CInt rounds half to even; for example, 60 at length 6 gives 60 / 1.41 = 42.55,
                ' which rounds to 43.
                CalcWidth = CInt((totSpaces / 1.41))
            Case 7, 8                       ' 8% adj
                CalcWidth = CInt((totSpaces / 1.44))
            Case 9, 10                      ' 6% adj
                CalcWidth = CInt((totSpaces / 1.49))
            Case 11, 12                     ' 5% adj
                CalcWidth = CInt((totSpaces / 1.51))
            Case 13, 14, 15                ' 4% adj
                CalcWidth = CInt((totSpaces / 1.52))
            Case 16, 17                      '3%
                CalcWidth = CInt((totSpaces / 1.53))
            Case 18, 19, 20, 21             '2%
                CalcWidth = CInt((totSpaces / 1.54))
            Case 22, 23, 24, 25, 26, 27, 28, 29, 30, 31, 32, 33 '1%
                CalcWidth = CInt((totSpaces / 1.55))

            Case 34, 35, 36, 37, 38, 39, 40, 41, 42, 43, 44, 45, 46, 47, 48, 49
                CalcWidth = CInt((totSpaces / 1.56))

            Case Is >= 50                   '0.75%/char
                CalcWidth = CInt((totSpaces / 1.57))
        End Select

    End Function


End Module
