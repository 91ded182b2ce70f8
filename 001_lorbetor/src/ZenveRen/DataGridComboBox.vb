' Hosts a drop-down list inside a DataGrid text column, so a cell shows and edits a lookup's
' display text while the bound row stores the matching value. Edit places and focuses the column's
' one combo over the cell and hooks the grid's Scroll event. SelectionChangeCommitted marks an
' edit as pending, and Leave or Commit then writes the combo text back through
' SetColumnValueAtRow, which maps display text to value. GetColumnValueAtRow maps a stored value
' back to display text. DataGridComboBox does both lookups by scanning its DataView, and it
' ignores key-up messages.
Imports lorbetor
Imports System
Imports System.Data
Imports System.Windows.Forms
Imports System.Drawing

Namespace Global.ZenveRen
    Public Class DataGridComboBoxColumn
        Inherits DataGridTextBoxColumn
        ''' <summary>
        ''' One combo is created per column and reused for every cell edited; SetDataGridInColumn
        ''' makes the grid its parent.
        ''' </summary>
        Private _comboBox As DataGridComboBox
        Private _source As CurrencyManager
        Private _rowNumber As Integer
        ''' <summary>
        ''' Set only after the user commits a selection, so Leave and Commit write back only when a
        ''' choice was made; both clear it before writing.
        ''' </summary>
        Private _editing As Boolean

        Public Sub New(ByVal dataSource As DataView, _
                ByVal displayMember As String, _
                ByVal valueMember As String)
            _source = Nothing
            _editing = False

            _comboBox = New DataGridComboBox
            ' DropDownList limits input to listed items, so the text written back comes from the
            ' list.
            _comboBox.DropDownStyle = ComboBoxStyle.DropDownList
            _comboBox.Visible = False
            _comboBox.DataSource = dataSource
            _comboBox.DisplayMember = displayMember
            _comboBox.ValueMember = valueMember

            AddHandler _comboBox.Leave, AddressOf _comboBox_Leave
            AddHandler _comboBox.SelectionChangeCommitted, _
                AddressOf _comboBox_SelectionChangeCommitted
        End Sub

        Public ReadOnly Property ComboBox() As DataGridComboBox
            Get
                Return _comboBox
            End Get
        End Property

        Private Sub _comboBox_Leave(ByVal sender As Object, _
                ByVal e As EventArgs)
            If _editing Then
                _editing = False
                SetColumnValueAtRow(_source, _rowNumber, _
                    _comboBox.Text)
                Invalidate()
            End If
            _comboBox.Visible = False
            ' Pairs with the AddHandler at the end of Edit, so the grid stops hiding the combo on
            ' scroll once the combo loses focus.
            RemoveHandler DataGridTableStyle.DataGrid.Scroll, _
                AddressOf DataGrid_Scroll
        End Sub

        Private Sub DataGrid_Scroll(ByVal sender As Object, _
                ByVal e As EventArgs)
            If _comboBox.Visible Then
                _comboBox.Visible = False
            End If
        End Sub

        Private Sub _comboBox_SelectionChangeCommitted( _
                ByVal sender As Object, ByVal e As EventArgs)
            _editing = True
            MyBase.ColumnStartedEditing(CType(sender, Control))
        End Sub

        Protected Overrides Function GetMinimumHeight() As Integer
            Return _comboBox.PreferredHeight
        End Function

        Protected Overrides Sub SetDataGridInColumn( _
                ByVal value As DataGrid)
            MyBase.SetDataGridInColumn(value)
            _comboBox.Parent = value
        End Sub

        Protected Overrides Sub ConcedeFocus()
            MyBase.ConcedeFocus()
            _comboBox.Visible = False
        End Sub

        Protected Overloads Overrides Sub Edit( _
                ByVal source As CurrencyManager, _
                ByVal rowNum As Integer, _
                ByVal bounds As Rectangle, _
                ByVal [readOnly] As Boolean, _
                ByVal instantText As String, _
                ByVal cellIsVisible As Boolean)
            MyBase.Edit(source, rowNum, bounds, [readOnly], _
                instantText, cellIsVisible)
            ' The hidden base text box still holds the text the base edit loaded for the cell,
            ' which picks the matching combo item below; FindStringExact returns -1 when nothing
            ' matches, which clears the selection.
            Me.TextBox.Visible = False

            _rowNumber = rowNum
            _source = source

            _comboBox.Bounds = bounds
            _comboBox.RightToLeft = _
                Me.DataGridTableStyle.DataGrid.RightToLeft

            If cellIsVisible AndAlso Not [readOnly] Then
                _comboBox.Visible = True
                _comboBox.BringToFront()
                _comboBox.Focus()
            End If

            _comboBox.SelectedIndex = _
                _comboBox.FindStringExact(Me.TextBox.Text)

            AddHandler DataGridTableStyle.DataGrid.Scroll, _
                AddressOf DataGrid_Scroll
        End Sub

        Protected Overrides Function Commit( _
                ByVal dataSource As CurrencyManager, _
                ByVal rowNum As Integer) As Boolean
            If _editing Then
                _editing = False
                SetColumnValueAtRow(dataSource, rowNum, _
                    _comboBox.Text)
            End If

            ' Returns True even when no selection was made, so the grid accepts the edit and the
            ' row keeps its stored value.
            Return True
        End Function

        Protected Overrides Sub SetColumnValueAtRow( _
                ByVal source As CurrencyManager, _
                ByVal rowNum As Integer, ByVal value As Object)
            ' Maps display text to its value member; with rows (1,'Red') and (2,'Blue'), 'Blue'
            ' stores 2, and text not found is stored as given.
            MyBase.SetColumnValueAtRow(source, rowNum, _
                _comboBox.FindValueMember(value))
        End Sub

        Protected Overrides Function GetColumnValueAtRow( _
                ByVal source As CurrencyManager, _
                ByVal rowNum As Integer) As Object
            Dim val As Object = _
                MyBase.GetColumnValueAtRow(source, rowNum)
            ' A value absent from the list yields DBNull.Value, so the cell is treated as null.
            Return _comboBox.FindDisplayMember(val)
        End Function
    End Class

    Public Class DataGridComboBox
        Inherits System.Windows.Forms.ComboBox
        Private WM_KEYUP As Integer = &H101

        Protected Overrides Sub WndProc( _
                ByRef theMessage As System.Windows.Forms.Message)
            ' Key-up messages (0x101) never reach the base ComboBox; every other message passes
            ' through.
            If theMessage.Msg = WM_KEYUP Then
                Return
            End If
            MyBase.WndProc(theMessage)
        End Sub

        Public Function FindValueMember( _
                ByVal display As Object) As Object
            Dim dv As DataView = CType(DataSource, DataView)
            Dim rowCount As Integer = dv.Count

            Dim disp As Object
            Dim i As Integer
            For i = 0 To rowCount - 1
                disp = dv(i)(DisplayMember)
                ' A Nothing argument raises NullReferenceException here; matching uses the
                ' argument's Equals, so a string never equals an Integer column value.
                If display.Equals(disp) Then
                    Return dv(i)(ValueMember)
                End If
            Next i
            Return display
        End Function

        Public Function FindDisplayMember( _
                ByVal value As Object) As Object
            Dim dv As DataView = CType(DataSource, DataView)
            Dim rowCount As Integer = dv.Count

            Dim val As Object
            Dim i As Integer
            For i = 0 To rowCount - 1
                val = dv(i)(ValueMember)
                If value.Equals(val) Then
                    Return dv(i)(DisplayMember)
                End If
            Next i
            Return DBNull.Value
        End Function
    End Class
End Namespace
