''' <summary>
''' Writes the source of a DataGridComboBoxColumn and DataGridComboBox pair into a generated project
''' folder, one PrintLine per line of code, into a temporary file named DataGridComboBox with no
''' extension. It then reads that file back line by line, turns every '!@#' marker into a
''' double-quote character, writes the result to DataGridComboBox.vb beside it, and deletes the
''' temporary file. MD, txtDirPath, strTableU and strDetailU come from outside this module and
''' choose the folder. The steps must run in this order, because file number 1 is closed after
''' writing and reopened for input.
''' </summary>
Module modDataGridComboBox
    Public Sub DataGridComboBox()
        ' strImports is reused as the buffer for every emitted line, not only the imports; str2
        ' and str4 carry each line through the copy loop.
        Dim strImports, str2, str4 As String
        ' When MD is True, strDetailU is appended to strTableU with no separator, so strTableU
        ' 'Orders' and strDetailU 'Lines' give the folder txtDirPath/OrdersLines. OpenMode.Output
        ' creates the file or truncates an existing one. The same choice is repeated at each later
        ' open and delete, and all of them must stay in step.
        If Not MD Then
            FileOpen(1, txtDirPath & "/" & strTableU & "/DataGridComboBox", OpenMode.Output)
        Else
            FileOpen(1, txtDirPath & "/" & strTableU & strDetailU & "/DataGridComboBox", OpenMode.Output)
        End If
        ' The generated file imports only framework namespaces; DataGrid, CurrencyManager and
        ' ComboBox below come from System.Windows.Forms, DataView from System.Data and Rectangle
        ' from System.Drawing.
        strImports = "Imports System"
        PrintLine(1, strImports)

        strImports = "Imports System.Data"
        PrintLine(1, strImports)

        strImports = "Imports System.Windows.Forms"
        PrintLine(1, strImports)

        strImports = "Imports System.Drawing"
        PrintLine(1, strImports)

        ' PrintLine with only a file number writes an empty line, used here and below to separate
        ' blocks of generated code.
        PrintLine(1)

        ' The emitted namespace is ZenveRen, not this module's namespace, and its line carries a
        ' trailing comment into the output.
        strImports = "Namespace ZenveRen 'www.generator.example"
        PrintLine(1, strImports)
        ' The emitted column class derives from DataGridTextBoxColumn and keeps four fields: the
        ' shared combo, the current CurrencyManager, the edited row index and a flag that marks a
        ' pending selection.
        strImports = "    Public Class DataGridComboBoxColumn"
        PrintLine(1, strImports)
        strImports = "        Inherits DataGridTextBoxColumn"
        PrintLine(1, strImports)
        strImports = "        Private _comboBox As DataGridComboBox"
        PrintLine(1, strImports)
        strImports = "        Private _source As CurrencyManager"
        PrintLine(1, strImports)
        strImports = "        Private _rowNumber As Integer"
        PrintLine(1, strImports)
        strImports = "        Private _editing As Boolean"
        PrintLine(1, strImports)
        PrintLine(1)
        ' The emitted constructor binds a hidden DropDownList combo to the caller's DataView with
        ' the given display and value member names, and subscribes to its Leave and
        ' SelectionChangeCommitted events.
        strImports = "        Public Sub New(ByVal dataSource As DataView, _"
        PrintLine(1, strImports)
        strImports = "                ByVal displayMember As String, _"
        PrintLine(1, strImports)
        strImports = "                ByVal valueMember As String)"
        PrintLine(1, strImports)
        strImports = "            _source = Nothing"
        PrintLine(1, strImports)
        strImports = "            _editing = False"
        PrintLine(1, strImports)
        PrintLine(1)
        strImports = "            _comboBox = New DataGridComboBox"
        PrintLine(1, strImports)
        strImports = "            _comboBox.DropDownStyle = ComboBoxStyle.DropDownList"
        PrintLine(1, strImports)
        strImports = "            _comboBox.Visible = False"
        PrintLine(1, strImports)
        strImports = "            _comboBox.DataSource = dataSource"
        PrintLine(1, strImports)
        strImports = "            _comboBox.DisplayMember = displayMember"
        PrintLine(1, strImports)
        strImports = "            _comboBox.ValueMember = valueMember"
        PrintLine(1, strImports)
        PrintLine(1)
        strImports = "            AddHandler _comboBox.Leave, AddressOf _comboBox_Leave"
        PrintLine(1, strImports)
        strImports = "            AddHandler _comboBox.SelectionChangeCommitted, _"
        PrintLine(1, strImports)
        strImports = "                AddressOf _comboBox_SelectionChangeCommitted"
        PrintLine(1, strImports)
        strImports = "        End Sub"
        PrintLine(1, strImports)
        PrintLine(1)
        strImports = "        Public ReadOnly Property ComboBox() As DataGridComboBox"
        PrintLine(1, strImports)
        strImports = "            Get"
        PrintLine(1, strImports)
        strImports = "                Return _comboBox"
        PrintLine(1, strImports)
        strImports = "            End Get"
        PrintLine(1, strImports)
        strImports = "        End Property"
        PrintLine(1, strImports)
        PrintLine(1)
        ' In the emitted Leave handler, a pending selection is written back for the remembered row
        ' before the combo is hidden, and the Scroll handler added by Edit is detached.
        strImports = "        Private Sub _comboBox_Leave(ByVal sender As Object, _"
        PrintLine(1, strImports)
        strImports = "                ByVal e As EventArgs)"
        PrintLine(1, strImports)
        strImports = "            If _editing Then"
        PrintLine(1, strImports)
        strImports = "                _editing = False"
        PrintLine(1, strImports)
        strImports = "                SetColumnValueAtRow(_source, _rowNumber, _"
        PrintLine(1, strImports)
        strImports = "                    _comboBox.Text)"
        PrintLine(1, strImports)
        strImports = "                Invalidate()"
        PrintLine(1, strImports)
        strImports = "            End If"
        PrintLine(1, strImports)
        strImports = "            _comboBox.Visible = False"
        PrintLine(1, strImports)
        strImports = "            RemoveHandler DataGridTableStyle.DataGrid.Scroll, _"
        PrintLine(1, strImports)
        strImports = "                AddressOf DataGrid_Scroll"
        PrintLine(1, strImports)
        strImports = "        End Sub"
        PrintLine(1, strImports)
        PrintLine(1)
        ' The emitted Scroll handler only hides the combo and does not write the value itself.
        strImports = "        Private Sub DataGrid_Scroll(ByVal sender As Object, _"
        PrintLine(1, strImports)
        strImports = "                ByVal e As EventArgs)"
        PrintLine(1, strImports)
        strImports = "            If _comboBox.Visible Then"
        PrintLine(1, strImports)
        strImports = "                _comboBox.Visible = False"
        PrintLine(1, strImports)
        strImports = "            End If"
        PrintLine(1, strImports)
        strImports = "        End Sub"
        PrintLine(1, strImports)
        PrintLine(1)
        ' The emitted SelectionChangeCommitted handler sets the pending flag and, through
        ' ColumnStartedEditing, tells the grid that the cell is being edited.
        strImports = "        Private Sub _comboBox_SelectionChangeCommitted( _"
        PrintLine(1, strImports)
        strImports = "                ByVal sender As Object, ByVal e As EventArgs)"
        PrintLine(1, strImports)
        strImports = "            _editing = True"
        PrintLine(1, strImports)
        strImports = "            MyBase.ColumnStartedEditing(CType(sender, Control))"
        PrintLine(1, strImports)
        strImports = "        End Sub"
        PrintLine(1, strImports)
        PrintLine(1)
        ' The emitted overrides size rows to the combo's preferred height, make the grid the
        ' combo's parent when the column is attached, and hide the combo when the column gives up
        ' focus.
        strImports = "        Protected Overrides Function GetMinimumHeight() As Integer"
        PrintLine(1, strImports)
        strImports = "            Return _comboBox.PreferredHeight"
        PrintLine(1, strImports)
        strImports = "        End Function"
        PrintLine(1, strImports)
        PrintLine(1)
        strImports = "        Protected Overrides Sub SetDataGridInColumn( _"
        PrintLine(1, strImports)
        strImports = "                ByVal value As DataGrid)"
        PrintLine(1, strImports)
        strImports = "            MyBase.SetDataGridInColumn(value)"
        PrintLine(1, strImports)
        strImports = "            _comboBox.Parent = value"
        PrintLine(1, strImports)
        strImports = "        End Sub"
        PrintLine(1, strImports)
        PrintLine(1)
        strImports = "        Protected Overrides Sub ConcedeFocus()"
        PrintLine(1, strImports)
        strImports = "            MyBase.ConcedeFocus()"
        PrintLine(1, strImports)
        strImports = "            _comboBox.Visible = False"
        PrintLine(1, strImports)
        strImports = "        End Sub"
        PrintLine(1, strImports)
        PrintLine(1)
        ' The emitted Edit runs the base edit, hides the base text box, and remembers the row and
        ' source. It lays the combo over the cell bounds with the grid's right-to-left setting,
        ' and shows and focuses it only for a visible, writable cell.
        strImports = "        Protected Overloads Overrides Sub Edit( _"
        PrintLine(1, strImports)
        strImports = "                ByVal source As CurrencyManager, _"
        PrintLine(1, strImports)
        strImports = "                ByVal rowNum As Integer, _"
        PrintLine(1, strImports)
        strImports = "                ByVal bounds As Rectangle, _"
        PrintLine(1, strImports)
        strImports = "                ByVal [readOnly] As Boolean, _"
        PrintLine(1, strImports)
        strImports = "                ByVal instantText As String, _"
        PrintLine(1, strImports)
        strImports = "                ByVal cellIsVisible As Boolean)"
        PrintLine(1, strImports)
        strImports = "            MyBase.Edit(source, rowNum, bounds, [readOnly], _"
        PrintLine(1, strImports)
        strImports = "                instantText, cellIsVisible)"
        PrintLine(1, strImports)
        strImports = "            Me.TextBox.Visible = False"
        PrintLine(1, strImports)
        PrintLine(1)
        strImports = "            _rowNumber = rowNum"
        PrintLine(1, strImports)
        strImports = "            _source = source"
        PrintLine(1, strImports)
        PrintLine(1)
        strImports = "            _comboBox.Bounds = bounds"
        PrintLine(1, strImports)
        strImports = "            _comboBox.RightToLeft = _"
        PrintLine(1, strImports)
        strImports = "                Me.DataGridTableStyle.DataGrid.RightToLeft"
        PrintLine(1, strImports)
        PrintLine(1)
        strImports = "            If cellIsVisible AndAlso Not [readOnly] Then"
        PrintLine(1, strImports)
        strImports = "                _comboBox.Visible = True"
        PrintLine(1, strImports)
        strImports = "                _comboBox.BringToFront()"
        PrintLine(1, strImports)
        strImports = "                _comboBox.Focus()"
        PrintLine(1, strImports)
        strImports = "            End If"
        PrintLine(1, strImports)
        PrintLine(1)
        ' The emitted selection step matches the hidden text box's text exactly against the list;
        ' a -1 from FindStringExact leaves no item selected.
        strImports = "            _comboBox.SelectedIndex = _"
        PrintLine(1, strImports)
        strImports = "                _comboBox.FindStringExact(Me.TextBox.Text)"
        PrintLine(1, strImports)
        PrintLine(1)
        ' The Scroll subscription is emitted at the end of Edit, and the emitted Leave handler
        ' removes it.
        strImports = "            AddHandler DataGridTableStyle.DataGrid.Scroll, _"
        PrintLine(1, strImports)
        strImports = "                AddressOf DataGrid_Scroll"
        PrintLine(1, strImports)
        strImports = "        End Sub"
        PrintLine(1, strImports)
        PrintLine(1)
        ' The emitted Commit writes back only when a selection is pending, and returns True in
        ' every case.
        strImports = "        Protected Overrides Function Commit( _"
        PrintLine(1, strImports)
        strImports = "                ByVal dataSource As CurrencyManager, _"
        PrintLine(1, strImports)
        strImports = "                ByVal rowNum As Integer) As Boolean"
        PrintLine(1, strImports)
        strImports = "            If _editing Then"
        PrintLine(1, strImports)
        strImports = "                _editing = False"
        PrintLine(1, strImports)
        strImports = "                SetColumnValueAtRow(dataSource, rowNum, _"
        PrintLine(1, strImports)
        strImports = "                    _comboBox.Text)"
        PrintLine(1, strImports)
        strImports = "            End If"
        PrintLine(1, strImports)
        PrintLine(1)
        strImports = "            Return True"
        PrintLine(1, strImports)
        strImports = "        End Function"
        PrintLine(1, strImports)
        PrintLine(1)
        ' The emitted pair of overrides translates in both directions: committed display text
        ' becomes the matching value member before the base stores it, and stored values become
        ' display text for painting and editing.
        strImports = "        Protected Overrides Sub SetColumnValueAtRow( _"
        PrintLine(1, strImports)
        strImports = "                ByVal source As CurrencyManager, _"
        PrintLine(1, strImports)
        strImports = "                ByVal rowNum As Integer, ByVal value As Object)"
        PrintLine(1, strImports)
        strImports = "            MyBase.SetColumnValueAtRow(source, rowNum, _"
        PrintLine(1, strImports)
        strImports = "                _comboBox.FindValueMember(value))"
        PrintLine(1, strImports)
        strImports = "        End Sub"
        PrintLine(1, strImports)
        PrintLine(1)
        strImports = "        Protected Overrides Function GetColumnValueAtRow( _"
        PrintLine(1, strImports)
        strImports = "                ByVal source As CurrencyManager, _"
        PrintLine(1, strImports)
        strImports = "                ByVal rowNum As Integer) As Object"
        PrintLine(1, strImports)
        strImports = "            Dim val As Object = _"
        PrintLine(1, strImports)
        strImports = "                MyBase.GetColumnValueAtRow(source, rowNum)"
        PrintLine(1, strImports)
        strImports = "            Return _comboBox.FindDisplayMember(val)"
        PrintLine(1, strImports)
        strImports = "        End Function"
        PrintLine(1, strImports)
        strImports = "    End Class"
        PrintLine(1, strImports)
        PrintLine(1)
        ' The emitted combo class ignores key-up messages, value &H101, by returning before the
        ' base WndProc.
        strImports = "    Public Class DataGridComboBox"
        PrintLine(1, strImports)
        strImports = "        Inherits System.Windows.Forms.ComboBox"
        PrintLine(1, strImports)
        strImports = "        Private WM_KEYUP As Integer = &H101"
        PrintLine(1, strImports)
        PrintLine(1)
        strImports = "        Protected Overrides Sub WndProc( _"
        PrintLine(1, strImports)
        strImports = "                ByRef theMessage As System.Windows.Forms.Message)"
        PrintLine(1, strImports)
        strImports = "            If theMessage.Msg = WM_KEYUP Then"
        PrintLine(1, strImports)
        strImports = "                Return"
        PrintLine(1, strImports)
        strImports = "            End If"
        PrintLine(1, strImports)
        strImports = "            MyBase.WndProc(theMessage)"
        PrintLine(1, strImports)
        strImports = "        End Sub"
        PrintLine(1, strImports)
        PrintLine(1)
        ' The emitted FindValueMember scans the DataView in order and returns the value member of
        ' the first row whose display member equals the argument, or the argument itself when none
        ' does; rows (1,'Red') and (2,'Red') give 1 for 'Red'.
        strImports = "        Public Function FindValueMember( _"
        PrintLine(1, strImports)
        strImports = "                ByVal display As Object) As Object"
        PrintLine(1, strImports)
        strImports = "            Dim dv As DataView = CType(DataSource, DataView)"
        PrintLine(1, strImports)
        strImports = "            Dim rowCount As Integer = dv.Count"
        PrintLine(1, strImports)
        PrintLine(1)
        strImports = "            Dim disp As Object"
        PrintLine(1, strImports)
        strImports = "            Dim i As Integer"
        PrintLine(1, strImports)
        strImports = "            For i = 0 To rowCount - 1"
        PrintLine(1, strImports)
        strImports = "                disp = dv(i)(DisplayMember)"
        PrintLine(1, strImports)
        strImports = "                If display.Equals(disp) Then"
        PrintLine(1, strImports)
        strImports = "                    Return dv(i)(ValueMember)"
        PrintLine(1, strImports)
        strImports = "                End If"
        PrintLine(1, strImports)
        strImports = "            Next i"
        PrintLine(1, strImports)
        strImports = "            Return display"
        PrintLine(1, strImports)
        strImports = "        End Function"
        PrintLine(1, strImports)
        PrintLine(1)
        ' The emitted FindDisplayMember does the reverse scan, returning the first matching row's
        ' display member, or DBNull.Value when no row matches; both lookups cast DataSource to
        ' DataView, so the combo must be bound to a DataView.
        strImports = "        Public Function FindDisplayMember( _"
        PrintLine(1, strImports)
        strImports = "                ByVal value As Object) As Object"
        PrintLine(1, strImports)
        strImports = "            Dim dv As DataView = CType(DataSource, DataView)"
        PrintLine(1, strImports)
        strImports = "            Dim rowCount As Integer = dv.Count"
        PrintLine(1, strImports)
        PrintLine(1)
        strImports = "            Dim val As Object"
        PrintLine(1, strImports)
        strImports = "            Dim i As Integer"
        PrintLine(1, strImports)
        strImports = "            For i = 0 To rowCount - 1"
        PrintLine(1, strImports)
        strImports = "                val = dv(i)(ValueMember)"
        PrintLine(1, strImports)
        strImports = "                If value.Equals(val) Then"
        PrintLine(1, strImports)
        strImports = "                    Return dv(i)(DisplayMember)"
        PrintLine(1, strImports)
        strImports = "                End If"
        PrintLine(1, strImports)
        strImports = "            Next i"
        PrintLine(1, strImports)
        strImports = "            Return DBNull.Value"
        PrintLine(1, strImports)
        strImports = "        End Function"
        PrintLine(1, strImports)
        strImports = "    End Class"
        PrintLine(1, strImports)
        strImports = "End Namespace"
        PrintLine(1, strImports)
        PrintLine(1)
        ' The temporary file must be closed before it is reopened for input under the same file
        ' number 1.
        FileClose(1)

        ' In the second pass, the extensionless file is read back as input while file number 2
        ' writes the .vb file in the same folder.
        If Not MD Then
            FileOpen(1, txtDirPath & "/" & strTableU & "/DataGridComboBox", OpenMode.Input)
            FileOpen(2, txtDirPath & "/" & strTableU & "/DataGridComboBox.vb", OpenMode.Output)
        Else
            FileOpen(1, txtDirPath & "/" & strTableU & strDetailU & "/DataGridComboBox", OpenMode.Input)
            FileOpen(2, txtDirPath & "/" & strTableU & strDetailU & "/DataGridComboBox.vb", OpenMode.Output)
        End If
        ' LineInput returns each line without its terminator and PrintLine adds one back, so line
        ' breaks are kept; an empty temporary file yields an empty .vb file.
        Do Until EOF(1)
            str2 = LineInput(1)
            ' Replace turns every '!@#' in a line into Chr(34), a double quote, so emitted lines
            ' can carry quotes marked with this sequence.
            str4 = Replace(str2, "!@#", Chr(34))
            PrintLine(2, str4)
        Loop
        ' Both files are closed before the delete, so the .vb output is flushed and the temporary
        ' file is released.
        FileClose(1)
        FileClose(2)
        ' Only the extensionless temporary file is deleted; DataGridComboBox.vb stays as the
        ' result, at the same MD-dependent path.
        If Not MD Then
            System.IO.File.Delete(txtDirPath & "/" & strTableU & "/DataGridComboBox")
        Else
            System.IO.File.Delete(txtDirPath & "/" & strTableU & strDetailU & "/DataGridComboBox")
        End If
    End Sub
End Module
