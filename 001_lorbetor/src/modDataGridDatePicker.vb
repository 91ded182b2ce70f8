' Generates the Visual Basic source of a Windows Forms DataGrid column style that edits date cells
' with a hidden DateTimePicker. The first pass writes each source line with PrintLine on file
' number 1 to a file named DataGridDatePicker with no extension. After closing it, a second pass
' reads that file back, turns every !@# into a double-quote character and writes the result to
' DataGridDatePicker.vb on file number 2. The intermediate file is then deleted. MD picks the
' folder the same way in all three steps, so the read, the write and the delete all work on the
' files the first pass made.
Imports System.IO
Module modDataGridDatePicker
    Sub DataGridDatePicker()
        Dim str As String
        Dim output As String
        ' With MD False the folder is txtDirPath/strTableU; otherwise strDetailU is appended
        ' directly to strTableU with no separator, giving a single folder name.
        If MD = False Then
            FileOpen(1, txtDirPath & "/" & strTableU & "/" & "DataGridDatePicker", OpenMode.Output)
        Else
            FileOpen(1, txtDirPath & "/" & strTableU & strDetailU & "/" & "DataGridDatePicker", OpenMode.Output)
        End If
        ' The str variable is reused for every emitted line. Each assignment is followed by
        ' PrintLine, so the generated file keeps the same line order as these statements.
        str = "Imports System"
        PrintLine(1, str)
        str = "Imports System.Data"
        PrintLine(1, str)
        str = "Imports System.Windows.Forms"
        PrintLine(1, str)
        str = "Imports System.Drawing"
        PrintLine(1, str)
        str = "Imports System.ComponentModel"
        PrintLine(1, str)
        ' PrintLine with only a file number writes an empty line, which keeps blank lines between
        ' the generated members.
        PrintLine(1)
        str = "Namespace ZenveRen 'www.zenveren.example"
        PrintLine(1, str)
        str = "    Public Class DataGridDatePickerColumn"
        PrintLine(1, str)
        str = "        Inherits DataGridColumnStyle"
        PrintLine(1, str)
        ' The generated class owns one picker that is reused for every cell. isEditing records
        ' whether the user changed the value since the last Edit.
        str = "        Private datePicker As New DateTimePicker"
        PrintLine(1, str)
        str = "        Private isEditing As Boolean"
        PrintLine(1, str)
        PrintLine(1)
        str = "        Public Sub New()"
        PrintLine(1, str)
        ' The picker starts hidden and is only shown by Edit for a visible cell.
        str = "            datePicker.Visible = False"
        PrintLine(1, str)
        str = "        End Sub"
        PrintLine(1, str)
        PrintLine(1)
        ' Abort drops the pending change and detaches the change handler, so a later programmatic
        ' value change is not taken as a user edit.
        str = "        Protected Overrides Sub Abort(ByVal rowNum As Integer)"
        PrintLine(1, str)
        str = "            isEditing = False"
        PrintLine(1, str)
        str = "            RemoveHandler datePicker.ValueChanged, _"
        PrintLine(1, str)
        str = "            AddressOf TimePickerValueChanged"
        PrintLine(1, str)
        str = "            Invalidate()"
        PrintLine(1, str)
        str = "        End Sub"
        PrintLine(1, str)
        PrintLine(1)
        ' Commit collapses the picker to an empty rectangle, which removes it from view, and
        ' detaches the handler before deciding whether anything must be written.
        str = "        Protected Overrides Function Commit _"
        PrintLine(1, str)
        str = "        (ByVal dataSource As CurrencyManager, ByVal rowNum As Integer) _"
        PrintLine(1, str)
        str = "        As Boolean"
        PrintLine(1, str)
        PrintLine(1)
        str = "            datePicker.Bounds = Rectangle.Empty"
        PrintLine(1, str)
        PrintLine(1)
        ' The handler Edit added is released, so the next Edit's value does not mark a change.
        str = "            RemoveHandler datePicker.ValueChanged, _"
        PrintLine(1, str)
        str = "            AddressOf TimePickerValueChanged"
        PrintLine(1, str)
        PrintLine(1)
        ' If the picker's value never changed after Edit attached the handler, there is nothing to
        ' save, and Commit reports success without touching the data source.
        str = "            If Not isEditing Then"
        PrintLine(1, str)
        str = "                Return True"
        PrintLine(1, str)
        str = "            End If"
        PrintLine(1, str)
        ' The flag is cleared before the write. An exception from SetColumnValueAtRow makes
        ' Commit return False, so the grid does not take the edit as saved.
        str = "            isEditing = False"
        PrintLine(1, str)
        PrintLine(1)
        str = "            Try"
        PrintLine(1, str)
        str = "                Dim value As DateTime = datePicker.Value"
        PrintLine(1, str)
        str = "                SetColumnValueAtRow(dataSource, rowNum, value)"
        PrintLine(1, str)
        str = "            Catch"
        PrintLine(1, str)
        str = "                Return False"
        PrintLine(1, str)
        str = "            End Try"
        PrintLine(1, str)
        PrintLine(1)
        str = "            Invalidate()"
        PrintLine(1, str)
        str = "            Return True"
        PrintLine(1, str)
        str = "        End Function"
        PrintLine(1, str)
        PrintLine(1)
        str = "        Protected Overrides Sub ConcedeFocus()"
        PrintLine(1, str)
        str = "            MyBase.ConcedeFocus()"
        PrintLine(1, str)
        str = "            datePicker.Visible = False"
        PrintLine(1, str)
        str = "        End Sub"
        PrintLine(1, str)
        PrintLine(1)
        ' Edit loads the cell value into the picker. A DBNull cell is shown as the current date
        ' and time.
        str = "        Protected Overloads Overrides Sub Edit( _"
        PrintLine(1, str)
        str = "        ByVal [source] As CurrencyManager, _"
        PrintLine(1, str)
        str = "        ByVal rowNum As Integer, _"
        PrintLine(1, str)
        str = "        ByVal bounds As Rectangle, _"
        PrintLine(1, str)
        str = "        ByVal [readOnly] As Boolean, _"
        PrintLine(1, str)
        str = "        ByVal instantText As String, _"
        PrintLine(1, str)
        str = "        ByVal cellIsVisible As Boolean)"
        PrintLine(1, str)
        str = "            Dim value As DateTime"
        PrintLine(1, str)
        str = "            If IsDBNull(GetColumnValueAtRow([source], rowNum)) = True Then"
        PrintLine(1, str)
        str = "                value = Date.Now"
        PrintLine(1, str)
        str = "            Else"
        PrintLine(1, str)
        str = "                value = _"
        PrintLine(1, str)
        str = "                    CType(GetColumnValueAtRow([source], rowNum), DateTime)"
        PrintLine(1, str)
        str = "            End If"
        PrintLine(1, str)
        str = "            If cellIsVisible Then"
        PrintLine(1, str)
        ' The picker is inset two pixels on every side of the cell. For example, bounds (10, 20,
        ' 100, 22) give a picker at (12, 22) that is 96 wide and 18 high.
        str = "                datePicker.Bounds = New Rectangle _"
        PrintLine(1, str)
        str = "                (bounds.X + 2, bounds.Y + 2, bounds.Width - 4, _"
        PrintLine(1, str)
        str = "                bounds.Height - 4)"
        PrintLine(1, str)
        PrintLine(1)
        ' The value is assigned before AddHandler, so loading the cell does not raise a change
        ' that would set isEditing.
        str = "                datePicker.Value = value"
        PrintLine(1, str)
        str = "                datePicker.Format = DateTimePickerFormat.Short"
        PrintLine(1, str)
        str = "                datePicker.Visible = True"
        PrintLine(1, str)
        str = "                AddHandler datePicker.ValueChanged, _"
        PrintLine(1, str)
        str = "                AddressOf TimePickerValueChanged"
        PrintLine(1, str)
        ' For a cell that is not visible, only the value is loaded. No handler is attached and the
        ' picker stays as it was.
        str = "            Else"
        PrintLine(1, str)
        str = "                datePicker.Value = value"
        PrintLine(1, str)
        str = "            End If"
        PrintLine(1, str)
        PrintLine(1)
        ' The grid repaints the cell area only when the picker is showing.
        str = "            If datePicker.Visible Then"
        PrintLine(1, str)
        str = "                DataGridTableStyle.DataGrid.Invalidate(bounds)"
        PrintLine(1, str)
        str = "            End If"
        PrintLine(1, str)
        str = "        End Sub"
        PrintLine(1, str)
        PrintLine(1)
        ' The preferred width is fixed at 100. Every height member returns the picker's preferred
        ' height plus 4, which leaves room for the two-pixel inset that Edit applies.
        str = "        Protected Overrides Function GetPreferredSize( _"
        PrintLine(1, str)
        str = "        ByVal g As Graphics, _"
        PrintLine(1, str)
        str = "        ByVal value As Object) As Size"
        PrintLine(1, str)
        str = "            Return New Size(100, datePicker.PreferredHeight + 4)"
        PrintLine(1, str)
        str = "        End Function"
        PrintLine(1, str)
        PrintLine(1)
        str = "        Protected Overrides Function GetMinimumHeight() As Integer"
        PrintLine(1, str)
        str = "            Return datePicker.PreferredHeight + 4"
        PrintLine(1, str)
        str = "        End Function"
        PrintLine(1, str)
        PrintLine(1)
        str = "        Protected Overrides Function GetPreferredHeight(ByVal g As Graphics, ByVal value As Object) As Integer"
        PrintLine(1, str)
        str = "            Return datePicker.PreferredHeight + 4"
        PrintLine(1, str)
        str = "        End Function"
        PrintLine(1, str)
        PrintLine(1)
        ' The shorter Paint overloads forward down to the seven-argument one. The five-argument
        ' overload supplies red as the background brush and blue as the text brush.
        str = "        Protected Overloads Overrides Sub Paint(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal [source] As CurrencyManager, ByVal rowNum As Integer)"
        PrintLine(1, str)
        str = "            Paint(g, bounds, [source], rowNum, False)"
        PrintLine(1, str)
        str = "        End Sub"
        PrintLine(1, str)
        PrintLine(1)
        str = "        Protected Overloads Overrides Sub Paint(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal [source] As CurrencyManager, ByVal rowNum As Integer, ByVal alignToRight As Boolean)"
        PrintLine(1, str)
        str = "            Paint(g, bounds, [source], rowNum, Brushes.Red, Brushes.Blue, alignToRight)"
        PrintLine(1, str)
        str = "        End Sub"
        PrintLine(1, str)
        PrintLine(1)
        ' Paint reads the cell the same way Edit does, so a DBNull cell is drawn as the current
        ' date.
        str = "        Protected Overloads Overrides Sub Paint(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal [source] As CurrencyManager, ByVal rowNum As Integer, ByVal backBrush As Brush, ByVal foreBrush As Brush, ByVal alignToRight As Boolean)"
        PrintLine(1, str)
        str = "            Dim [date] As DateTime"
        PrintLine(1, str)
        str = "            If IsDBNull(GetColumnValueAtRow([source], rowNum)) = True Then"
        PrintLine(1, str)
        str = "                [date] = Date.Now"
        PrintLine(1, str)
        str = "            Else"
        PrintLine(1, str)
        str = "                [date] = _"
        PrintLine(1, str)
        str = "                    CType(GetColumnValueAtRow([source], rowNum), DateTime)"
        PrintLine(1, str)
        str = "            End If"
        PrintLine(1, str)
        str = "            Dim rect As Rectangle = bounds"
        PrintLine(1, str)
        str = "            g.FillRectangle(backBrush, rect)"
        PrintLine(1, str)
        ' The text rectangle is shifted down two pixels and shortened by two, so the date sits
        ' below the top edge while its bottom edge stays where it was.
        str = "            rect.Offset(0, 2)"
        PrintLine(1, str)
        str = "            rect.Height -= 2"
        PrintLine(1, str)
        ' The !@# markers become double quotes in the second pass, so the generated line formats
        ' the date with the short date pattern d.
        str = "            g.DrawString([date].ToString(!@#d!@#), Me.DataGridTableStyle.DataGrid.Font, foreBrush, RectangleF.FromLTRB(rect.X, rect.Y, rect.Right, rect.Bottom))"
        PrintLine(1, str)
        str = "        End Sub"
        PrintLine(1, str)
        PrintLine(1)
        ' When the column is attached to a grid, the picker is taken out of any previous parent's
        ' controls and added to the new grid. This lets Edit position it over the grid's cells.
        str = "        Protected Overrides Sub SetDataGridInColumn(ByVal value As DataGrid)"
        PrintLine(1, str)
        str = "            MyBase.SetDataGridInColumn(value)"
        PrintLine(1, str)
        str = "            If Not (datePicker.Parent Is Nothing) Then"
        PrintLine(1, str)
        str = "                datePicker.Parent.Controls.Remove(datePicker)"
        PrintLine(1, str)
        str = "            End If"
        PrintLine(1, str)
        str = "            If Not (value Is Nothing) Then"
        PrintLine(1, str)
        str = "                value.Controls.Add(datePicker)"
        PrintLine(1, str)
        str = "            End If"
        PrintLine(1, str)
        str = "        End Sub"
        PrintLine(1, str)
        PrintLine(1)
        ' Any value change after Edit attaches this handler marks the column as edited and tells
        ' the grid that editing began, which makes Commit write the value.
        str = "        Private Sub TimePickerValueChanged(ByVal sender As Object, ByVal e As EventArgs)"
        PrintLine(1, str)
        str = "            Me.isEditing = True"
        PrintLine(1, str)
        str = "            MyBase.ColumnStartedEditing(datePicker)"
        PrintLine(1, str)
        str = "        End Sub"
        PrintLine(1, str)
        PrintLine(1)
        str = "    End Class"
        PrintLine(1, str)
        str = "End Namespace"
        PrintLine(1, str)
        PrintLine(1)
        ' File number 1 must be closed here, because the second pass reopens the same number for
        ' input.
        FileClose(1)
        If MD = False Then
            FileOpen(1, txtDirPath & "/" & strTableU & "/" & "DataGridDatePicker", OpenMode.Input)
            FileOpen(2, txtDirPath & "/" & strTableU & "/" & "DataGridDatePicker.vb", OpenMode.Output)
        Else
            FileOpen(1, txtDirPath & "/" & strTableU & strDetailU & "/" & "DataGridDatePicker", OpenMode.Input)
            FileOpen(2, txtDirPath & "/" & strTableU & strDetailU & "/" & "DataGridDatePicker.vb", OpenMode.Output)
        End If
        ' Each line is read with LineInput and written with PrintLine, so the line structure of
        ' the first pass carries over unchanged.
        While Not EOF(1)
            str = LineInput(1)
            ' Chr(34) is the double-quote character. Writing it through this replacement avoids
            ' doubling quotes inside the string literals above.
            output = Replace(str, "!@#", Chr(34))
            PrintLine(2, output)
        End While
        FileClose(1)
        FileClose(2)
        ' Only the extensionless intermediate file is deleted. DataGridDatePicker.vb remains as
        ' the output.
        If MD = False Then
            File.Delete(txtDirPath & "/" & strTableU & "/" & "DataGridDatePicker")
        Else
            File.Delete(txtDirPath & "/" & strTableU & strDetailU & "/" & "DataGridDatePicker")
        End If
    End Sub
End Module
