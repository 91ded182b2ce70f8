' Builds the complete control tree of a settings panel: a header strip, a footer holding one
' button, and a three-page tab control between them. The first page pairs a folder tree and two
' radio groups with a scrolling thumbnail area. The second page holds a fixed connection form with
' mode and level radio groups, server and credential inputs, and a profile picker. The third page
' holds a search toolbar above a list view. BuildLayout assigns every child control field and
' nests them by adding each to its parent's Controls collection, so those fields hold no objects
' until it has run. The toolbar buttons and the list view share the StateImages list, so changing
' an image index affects both.
Partial Public NotInheritable Class ConnectionSettingsPanel
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The DebuggerStepThrough attribute makes the debugger step over this method instead of into
    ''' it. All geometry below is in pixels at design scale, and AutoScaleMode.Font rescales it when
    ''' the control is shown.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub BuildLayout()
        ' Components that are not controls, namely the three image lists and the tooltip, are
        ' created with this container so that disposing it also disposes them.
        Me._components = New System.ComponentModel.Container
        '
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ConnectionSettingsPanel))
        Me.HeaderPanel = New System.Windows.Forms.Panel
        Me.HeaderLabel = New System.Windows.Forms.Label
        Me.HeaderLinkLabel = New System.Windows.Forms.LinkLabel
        ' LargeImages, SmallImages and StateImages are attached to ItemsListView near the end of
        ' this method. StateImages also supplies the icons of ToolbarButton and FilterButton.
        Me.LargeImages = New System.Windows.Forms.ImageList(Me._components)
        Me.SmallImages = New System.Windows.Forms.ImageList(Me._components)
        Me.StateImages = New System.Windows.Forms.ImageList(Me._components)
        Me.FooterPanel = New System.Windows.Forms.Panel
        Me.FooterButton = New System.Windows.Forms.Button
        Me.HintLabel = New System.Windows.Forms.Label
        Me.MainTabControl = New System.Windows.Forms.TabControl
        Me.BrowseTabPage = New System.Windows.Forms.TabPage
        Me.BrowsePanel = New System.Windows.Forms.Panel
        Me.BrowseLayout = New System.Windows.Forms.TableLayoutPanel
        Me.ThumbnailPanel = New System.Windows.Forms.Panel
        Me.ImageButton = New System.Windows.Forms.Button
        Me.InfoLabel = New System.Windows.Forms.Label
        Me.BrowseSplitter = New System.Windows.Forms.Splitter
        Me.TreePanel = New System.Windows.Forms.Panel
        Me.TreeLayout = New System.Windows.Forms.TableLayoutPanel
        Me.FolderTreeView = New System.Windows.Forms.TreeView
        Me.OptionsGroupBox1 = New System.Windows.Forms.GroupBox
        Me.OptionsLayout1 = New System.Windows.Forms.TableLayoutPanel
        Me.OptionOneRadioButton = New System.Windows.Forms.RadioButton
        Me.OptionTwoRadioButton = New System.Windows.Forms.RadioButton
        Me.OptionsGroupBox2 = New System.Windows.Forms.GroupBox
        Me.OptionsLayout2 = New System.Windows.Forms.TableLayoutPanel
        Me.ChoiceOneRadioButton = New System.Windows.Forms.RadioButton
        Me.ChoiceTwoRadioButton = New System.Windows.Forms.RadioButton
        Me.ChoiceThreeRadioButton = New System.Windows.Forms.RadioButton
        Me.ConnectionTabPage = New System.Windows.Forms.TabPage
        Me.ConnectionPanel = New System.Windows.Forms.Panel
        Me.ConnectionFooterLayout = New System.Windows.Forms.TableLayoutPanel
        Me.FooterNoteLabel = New System.Windows.Forms.Label
        Me.StatusLabel = New System.Windows.Forms.Label
        Me.ConnectionGroupBox = New System.Windows.Forms.GroupBox
        Me.LevelGroupBox = New System.Windows.Forms.GroupBox
        Me.LevelRadioButton5 = New System.Windows.Forms.RadioButton
        Me.LevelRadioButton4 = New System.Windows.Forms.RadioButton
        Me.LevelRadioButton3 = New System.Windows.Forms.RadioButton
        Me.LevelRadioButton1 = New System.Windows.Forms.RadioButton
        Me.LevelRadioButton2 = New System.Windows.Forms.RadioButton
        Me.ModeGroupBox = New System.Windows.Forms.GroupBox
        Me.ModeRadioButton2 = New System.Windows.Forms.RadioButton
        Me.ModeRadioButton1 = New System.Windows.Forms.RadioButton
        Me.CredentialsGroupBox = New System.Windows.Forms.GroupBox
        Me.CredentialsButton = New System.Windows.Forms.Button
        Me.UserNameTextBox = New System.Windows.Forms.TextBox
        Me.PasswordTextBox = New System.Windows.Forms.TextBox
        Me.PasswordLabel = New System.Windows.Forms.Label
        Me.UserNameLabel = New System.Windows.Forms.Label
        Me.ServerComboBox = New System.Windows.Forms.ComboBox
        Me.ProfileGroupBox = New System.Windows.Forms.GroupBox
        Me.ProfileButton = New System.Windows.Forms.Button
        Me.ProfileComboBox = New System.Windows.Forms.ComboBox
        Me.ListTabPage = New System.Windows.Forms.TabPage
        Me.ListPanel = New System.Windows.Forms.Panel
        Me.ToolbarPanel = New System.Windows.Forms.Panel
        Me.ToolbarLayout = New System.Windows.Forms.TableLayoutPanel
        Me.ToolbarButton = New System.Windows.Forms.Button
        Me.SearchLayout = New System.Windows.Forms.TableLayoutPanel
        Me.SearchTextBox = New System.Windows.Forms.TextBox
        Me.SearchButton = New System.Windows.Forms.Button
        Me.FilterButton = New System.Windows.Forms.Button
        Me.ViewComboBox = New System.Windows.Forms.ComboBox
        Me.ItemsListView = New System.Windows.Forms.ListView
        ' One ToolTip instance serves the whole panel. Per-control text is attached through
        ' SetToolTip, as done for ImageButton below.
        Me.MainToolTip = New System.Windows.Forms.ToolTip(Me._components)
        ' Suspending layout on every container before setting any property means each Dock, Size
        ' and Controls.Add change below does not trigger its own layout pass. The matching
        ' ResumeLayout calls come at the end of the method, after every property is set.
        Me.HeaderPanel.SuspendLayout()
        Me.FooterPanel.SuspendLayout()
        Me.MainTabControl.SuspendLayout()
        Me.BrowseTabPage.SuspendLayout()
        Me.BrowsePanel.SuspendLayout()
        Me.BrowseLayout.SuspendLayout()
        Me.TreePanel.SuspendLayout()
        Me.TreeLayout.SuspendLayout()
        Me.OptionsGroupBox1.SuspendLayout()
        Me.OptionsLayout1.SuspendLayout()
        Me.OptionsGroupBox2.SuspendLayout()
        Me.OptionsLayout2.SuspendLayout()
        Me.ConnectionTabPage.SuspendLayout()
        Me.ConnectionPanel.SuspendLayout()
        Me.ConnectionFooterLayout.SuspendLayout()
        Me.ConnectionGroupBox.SuspendLayout()
        Me.LevelGroupBox.SuspendLayout()
        Me.ModeGroupBox.SuspendLayout()
        Me.CredentialsGroupBox.SuspendLayout()
        Me.ProfileGroupBox.SuspendLayout()
        Me.ListTabPage.SuspendLayout()
        Me.ListPanel.SuspendLayout()
        Me.ToolbarPanel.SuspendLayout()
        Me.ToolbarLayout.SuspendLayout()
        Me.SearchLayout.SuspendLayout()
        ' The panel itself is suspended last, after all of its descendants.
        Me.SuspendLayout()
        '
        'HeaderPanel
        '
        Me.HeaderPanel.BackColor = System.Drawing.Color.White
        ' The FixedSingle border takes one pixel on each side. This leaves a 1006 by 44 client
        ' area inside the 1008 by 46 panel, and the header children are sized to that area.
        Me.HeaderPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HeaderPanel.Controls.Add(Me.HeaderLabel)
        Me.HeaderPanel.Controls.Add(Me.HeaderLinkLabel)
        Me.HeaderPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.HeaderPanel.Location = New System.Drawing.Point(0, 0)
        ' Each control's Name, and most Text values and font family names, come from
        ' StringTable.bla with a numeric argument. To trace a control, match it by field name
        ' rather than by a literal string.
        Me.HeaderPanel.Name = StringTable.bla(311896583)
        Me.HeaderPanel.Size = New System.Drawing.Size(1008, 46)
        Me.HeaderPanel.TabIndex = 58
        '
        'HeaderLabel
        '
        Me.HeaderLabel.Dock = System.Windows.Forms.DockStyle.Left
        ' The font family returned by StringTable.bla(311896154) is reused by most controls in
        ' this method. Only the point size and style change between them.
        Me.HeaderLabel.Font = New System.Drawing.Font(StringTable.bla(311896154), 11.25!)
        Me.HeaderLabel.Location = New System.Drawing.Point(0, 0)
        Me.HeaderLabel.Name = StringTable.bla(311896594)
        Me.HeaderLabel.Size = New System.Drawing.Size(600, 44)
        Me.HeaderLabel.TabIndex = 2
        Me.HeaderLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'HeaderLinkLabel
        '
        Me.HeaderLinkLabel.Dock = System.Windows.Forms.DockStyle.Right
        Me.HeaderLinkLabel.Font = New System.Drawing.Font(StringTable.bla(311896608), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ' X is 844 because the 162-pixel-wide link is docked to the right of the 1006-pixel client
        ' width (1006 - 162 = 844).
        Me.HeaderLinkLabel.Location = New System.Drawing.Point(844, 0)
        Me.HeaderLinkLabel.Name = StringTable.bla(311896626)
        Me.HeaderLinkLabel.Size = New System.Drawing.Size(162, 44)
        Me.HeaderLinkLabel.TabIndex = 0
        Me.HeaderLinkLabel.TabStop = True
        Me.HeaderLinkLabel.Text = StringTable.bla(311895490)
        Me.HeaderLinkLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LargeImages
        '
        Me.LargeImages.ImageStream = CType(resources.GetObject(StringTable.bla(311892924)), System.Windows.Forms.ImageListStreamer)
        Me.LargeImages.TransparentColor = System.Drawing.Color.Transparent
        ' Indexes 0 and 1 get the same key string. A lookup by that key finds only index 0, so
        ' index 1 can only be reached by its number.
        Me.LargeImages.Images.SetKeyName(0, StringTable.bla(311886055))
        Me.LargeImages.Images.SetKeyName(1, StringTable.bla(311886055))
        Me.LargeImages.Images.SetKeyName(2, StringTable.bla(311885917))
        '
        'SmallImages
        '
        Me.SmallImages.ImageStream = CType(resources.GetObject(StringTable.bla(311892829)), System.Windows.Forms.ImageListStreamer)
        Me.SmallImages.TransparentColor = System.Drawing.Color.Transparent
        Me.SmallImages.Images.SetKeyName(0, StringTable.bla(311892860))
        Me.SmallImages.Images.SetKeyName(1, StringTable.bla(311892747))
        Me.SmallImages.Images.SetKeyName(2, StringTable.bla(311885917))
        '
        'StateImages
        '
        Me.StateImages.ImageStream = CType(resources.GetObject(StringTable.bla(311892760)), System.Windows.Forms.ImageListStreamer)
        Me.StateImages.TransparentColor = System.Drawing.Color.Transparent
        Me.StateImages.Images.SetKeyName(0, StringTable.bla(311886055))
        Me.StateImages.Images.SetKeyName(1, StringTable.bla(311886055))
        Me.StateImages.Images.SetKeyName(2, StringTable.bla(311885917))
        ' Indexes 3 and 4 exist only in StateImages. ToolbarButton uses index 3 and FilterButton
        ' uses index 4, so reordering or removing these images changes those buttons.
        Me.StateImages.Images.SetKeyName(3, StringTable.bla(311892788))
        Me.StateImages.Images.SetKeyName(4, StringTable.bla(311892679))
        '
        'FooterPanel
        '
        Me.FooterPanel.BackColor = System.Drawing.Color.White
        Me.FooterPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FooterPanel.Controls.Add(Me.FooterButton)
        Me.FooterPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        ' Y is 588 because the panel is 642 high and this footer, 54 high, is docked to the bottom
        ' (642 - 54 = 588).
        Me.FooterPanel.Location = New System.Drawing.Point(0, 588)
        Me.FooterPanel.Name = StringTable.bla(311894037)
        Me.FooterPanel.Size = New System.Drawing.Size(1008, 54)
        Me.FooterPanel.TabIndex = 60
        '
        'FooterButton
        '
        Me.FooterButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.FooterButton.BackColor = System.Drawing.SystemColors.Control
        ' The button starts disabled, and nothing in this method enables it.
        Me.FooterButton.Enabled = False
        Me.FooterButton.Font = New System.Drawing.Font(StringTable.bla(311896154), 11.25!)
        Me.FooterButton.Location = New System.Drawing.Point(415, 9)
        Me.FooterButton.Name = StringTable.bla(311892694)
        Me.FooterButton.Size = New System.Drawing.Size(175, 35)
        Me.FooterButton.TabIndex = 3
        Me.FooterButton.Text = StringTable.bla(311894912)
        Me.FooterButton.UseVisualStyleBackColor = False
        '
        'HintLabel
        '
        Me.HintLabel.AutoSize = True
        Me.HintLabel.BackColor = System.Drawing.Color.LightYellow
        Me.HintLabel.Dock = System.Windows.Forms.DockStyle.Fill
        ' Y is 469 because the rows above it in BrowseLayout are 40 + 5 + 419 + 5 pixels tall. The
        ' label's default margin has no top inset, so it starts exactly at the row's top edge.
        Me.HintLabel.Location = New System.Drawing.Point(3, 469)
        Me.HintLabel.Name = StringTable.bla(311889897)
        Me.HintLabel.Size = New System.Drawing.Size(742, 40)
        Me.HintLabel.TabIndex = 47
        Me.HintLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MainTabControl
        '
        Me.MainTabControl.Controls.Add(Me.BrowseTabPage)
        Me.MainTabControl.Controls.Add(Me.ConnectionTabPage)
        Me.MainTabControl.Controls.Add(Me.ListTabPage)
        Me.MainTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainTabControl.Font = New System.Drawing.Font(StringTable.bla(311896154), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ' Pages begin at (4, 29), just below the 25-pixel-high tab headers. The tab control is 542
        ' high because 642 - 46 (header) - 54 (footer) = 542.
        Me.MainTabControl.ItemSize = New System.Drawing.Size(170, 25)
        Me.MainTabControl.Location = New System.Drawing.Point(0, 46)
        Me.MainTabControl.Name = StringTable.bla(311892708)
        ' Index 0 selects BrowseTabPage, the first page added, when the panel is first shown.
        Me.MainTabControl.SelectedIndex = 0
        Me.MainTabControl.Size = New System.Drawing.Size(1008, 542)
        Me.MainTabControl.TabIndex = 61
        '
        'BrowseTabPage
        '
        Me.BrowseTabPage.Controls.Add(Me.BrowsePanel)
        Me.BrowseTabPage.Location = New System.Drawing.Point(4, 29)
        Me.BrowseTabPage.Name = StringTable.bla(311892723)
        Me.BrowseTabPage.Size = New System.Drawing.Size(1000, 509)
        ' This TabIndex of 2 only sets keyboard focus order. It does not move the page within the
        ' tab strip.
        Me.BrowseTabPage.TabIndex = 2
        Me.BrowseTabPage.Text = StringTable.bla(311892619)
        Me.BrowseTabPage.UseVisualStyleBackColor = True
        '
        'BrowsePanel
        '
        Me.BrowsePanel.BackColor = System.Drawing.SystemColors.Control
        ' Docked controls are laid out in reverse order of addition. TreePanel, added last, takes
        ' the left edge first, width 202. BrowseSplitter then takes the next 7 pixels, and
        ' BrowseLayout fills the remaining 1000 - 209 = 791. Changing the order of these Add calls
        ' changes which control gets which edge.
        Me.BrowsePanel.Controls.Add(Me.BrowseLayout)
        Me.BrowsePanel.Controls.Add(Me.BrowseSplitter)
        Me.BrowsePanel.Controls.Add(Me.TreePanel)
        Me.BrowsePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BrowsePanel.Location = New System.Drawing.Point(0, 0)
        Me.BrowsePanel.Name = StringTable.bla(311889583)
        Me.BrowsePanel.Size = New System.Drawing.Size(1000, 509)
        Me.BrowsePanel.TabIndex = 62
        '
        'BrowseLayout
        '
        Me.BrowseLayout.ColumnCount = 2
        ' The first column absorbs all spare width and the second stays fixed at 43. With a width
        ' of 791 the first column is 748 pixels wide.
        Me.BrowseLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.BrowseLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 43.0!))
        ' Cells are given as (column, row). Row 0 holds InfoLabel, row 2 ThumbnailPanel, and row 4
        ' holds HintLabel with ImageButton beside it. Rows 1 and 3 stay empty as 5-pixel gaps.
        Me.BrowseLayout.Controls.Add(Me.HintLabel, 0, 4)
        Me.BrowseLayout.Controls.Add(Me.ThumbnailPanel, 0, 2)
        Me.BrowseLayout.Controls.Add(Me.ImageButton, 1, 4)
        Me.BrowseLayout.Controls.Add(Me.InfoLabel, 0, 0)
        Me.BrowseLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BrowseLayout.Location = New System.Drawing.Point(209, 0)
        Me.BrowseLayout.Name = StringTable.bla(311897060)
        Me.BrowseLayout.RowCount = 5
        ' The four fixed rows total 40 + 5 + 5 + 40 = 90 pixels, so the percent row gets 509 - 90
        ' = 419 pixels at the design height. Only that row grows or shrinks when the page is
        ' resized.
        Me.BrowseLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.BrowseLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.BrowseLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.BrowseLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.BrowseLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.BrowseLayout.Size = New System.Drawing.Size(791, 509)
        Me.BrowseLayout.TabIndex = 9
        '
        'ThumbnailPanel
        '
        Me.ThumbnailPanel.AutoScroll = True
        Me.ThumbnailPanel.BackColor = System.Drawing.Color.White
        ' Spanning both columns lets the thumbnail area cover the full 791-pixel width, not just
        ' the 748-pixel first column.
        Me.BrowseLayout.SetColumnSpan(Me.ThumbnailPanel, 2)
        Me.ThumbnailPanel.Dock = System.Windows.Forms.DockStyle.Fill
        ' The values follow from the 419-pixel middle row and the default 3-pixel margins. The top
        ' is 40 + 5 + 3 = 48, the height is 419 - 6 = 413, and the width is 791 - 6 = 785.
        Me.ThumbnailPanel.Location = New System.Drawing.Point(3, 48)
        Me.ThumbnailPanel.Name = StringTable.bla(311892653)
        Me.ThumbnailPanel.Size = New System.Drawing.Size(785, 413)
        Me.ThumbnailPanel.TabIndex = 1
        ' TabStop lets the panel receive focus through the Tab key even though a Panel is not
        ' normally a tab stop.
        Me.ThumbnailPanel.TabStop = True
        '
        'ImageButton
        '
        Me.ImageButton.Dock = System.Windows.Forms.DockStyle.Fill
        ' The button's image comes from the panel's resource set, not from any of the image lists.
        Me.ImageButton.Image = CType(resources.GetObject(StringTable.bla(311892670)), System.Drawing.Image)
        ' X is 751 because the fixed 43-pixel column starts at 748 and the margin adds 3. The
        ' width is 43 - 6 = 37 and the height is 40 - 6 = 34.
        Me.ImageButton.Location = New System.Drawing.Point(751, 472)
        Me.ImageButton.Name = StringTable.bla(311892565)
        Me.ImageButton.Size = New System.Drawing.Size(37, 34)
        Me.ImageButton.TabIndex = 48
        ' The tooltip text is stored on MainToolTip for this button, not on the button itself.
        Me.MainToolTip.SetToolTip(Me.ImageButton, StringTable.bla(311892578))
        Me.ImageButton.UseVisualStyleBackColor = False
        '
        'InfoLabel
        '
        Me.InfoLabel.AutoSize = True
        Me.InfoLabel.BackColor = System.Drawing.Color.LightYellow
        ' As with ThumbnailPanel, the span makes the top message strip 785 pixels wide across both
        ' columns.
        Me.BrowseLayout.SetColumnSpan(Me.InfoLabel, 2)
        Me.InfoLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.InfoLabel.Location = New System.Drawing.Point(3, 0)
        Me.InfoLabel.Name = StringTable.bla(311892590)
        Me.InfoLabel.Size = New System.Drawing.Size(785, 40)
        Me.InfoLabel.TabIndex = 49
        '
        'BrowseSplitter
        '
        Me.BrowseSplitter.BackColor = System.Drawing.SystemColors.ControlLight
        Me.BrowseSplitter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        ' A Splitter resizes the control docked immediately before it in layout order, here
        ' TreePanel. Dragging it changes TreePanel's width, and BrowseLayout, being docked Fill,
        ' takes up whatever is left.
        Me.BrowseSplitter.Location = New System.Drawing.Point(202, 0)
        Me.BrowseSplitter.Name = StringTable.bla(311889681)
        Me.BrowseSplitter.Size = New System.Drawing.Size(7, 509)
        Me.BrowseSplitter.TabIndex = 8
        Me.BrowseSplitter.TabStop = False
        '
        'TreePanel
        '
        Me.TreePanel.BackColor = System.Drawing.SystemColors.Window
        Me.TreePanel.Controls.Add(Me.TreeLayout)
        ' TreePanel is 202 wide while TreeLayout inside it is docked Left at 200 wide, which
        ' leaves a 2-pixel strip of the panel's Window background on its right.
        Me.TreePanel.Dock = System.Windows.Forms.DockStyle.Left
        Me.TreePanel.Location = New System.Drawing.Point(0, 0)
        Me.TreePanel.Name = StringTable.bla(311889659)
        Me.TreePanel.Size = New System.Drawing.Size(202, 509)
        Me.TreePanel.TabIndex = 0
        '
        'TreeLayout
        '
        Me.TreeLayout.BackColor = System.Drawing.SystemColors.Window
        Me.TreeLayout.ColumnCount = 1
        Me.TreeLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        ' The tree sits in row 0, the two option group boxes sit below it in rows 1 and 2, and the
        ' single column fills the width.
        Me.TreeLayout.Controls.Add(Me.FolderTreeView, 0, 0)
        Me.TreeLayout.Controls.Add(Me.OptionsGroupBox1, 0, 1)
        Me.TreeLayout.Controls.Add(Me.OptionsGroupBox2, 0, 2)
        Me.TreeLayout.Dock = System.Windows.Forms.DockStyle.Left
        Me.TreeLayout.Location = New System.Drawing.Point(0, 0)
        Me.TreeLayout.Name = StringTable.bla(311895076)
        Me.TreeLayout.RowCount = 3
        ' The fixed rows take 70 + 100 = 170 pixels, so the tree row gets 509 - 170 = 339. That is
        ' why OptionsGroupBox1 starts at y 339 and OptionsGroupBox2 at 339 + 70 = 409.
        Me.TreeLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TreeLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TreeLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TreeLayout.Size = New System.Drawing.Size(200, 509)
        Me.TreeLayout.TabIndex = 0
        '
        'FolderTreeView
        '
        Me.FolderTreeView.BorderStyle = System.Windows.Forms.BorderStyle.None
        ' With CausesValidation off, clicking into the tree does not raise validation on the
        ' control that had focus before.
        Me.FolderTreeView.CausesValidation = False
        Me.FolderTreeView.Dock = System.Windows.Forms.DockStyle.Left
        Me.FolderTreeView.Font = New System.Drawing.Font(StringTable.bla(311896154), 8.25!)
        ' With HideSelection off, the selected node stays highlighted after focus moves to another
        ' control.
        Me.FolderTreeView.HideSelection = False
        Me.FolderTreeView.ItemHeight = 22
        Me.FolderTreeView.Location = New System.Drawing.Point(3, 3)
        Me.FolderTreeView.Name = StringTable.bla(311895270)
        ' The height is 339 - 6 = 333, the tree row minus the default 3-pixel top and bottom
        ' margins.
        Me.FolderTreeView.Size = New System.Drawing.Size(194, 333)
        Me.FolderTreeView.TabIndex = 0
        '
        'OptionsGroupBox1
        '
        Me.OptionsGroupBox1.BackColor = System.Drawing.SystemColors.Window
        Me.OptionsGroupBox1.Controls.Add(Me.OptionsLayout1)
        Me.OptionsGroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OptionsGroupBox1.Location = New System.Drawing.Point(3, 339)
        ' Zero top and bottom margins let the group box fill its 70-pixel row exactly, so its Size
        ' height equals the row height.
        Me.OptionsGroupBox1.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.OptionsGroupBox1.Name = StringTable.bla(311892480)
        Me.OptionsGroupBox1.Size = New System.Drawing.Size(194, 70)
        Me.OptionsGroupBox1.TabIndex = 1
        Me.OptionsGroupBox1.TabStop = False
        '
        'OptionsLayout1
        '
        Me.OptionsLayout1.ColumnCount = 2
        ' The fixed 10-pixel first column stays empty and indents the radio buttons. Each radio
        ' starts at x = 10 + 3 = 13 and is 188 - 10 - 6 = 172 wide.
        Me.OptionsLayout1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.OptionsLayout1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.OptionsLayout1.Controls.Add(Me.OptionOneRadioButton, 1, 0)
        Me.OptionsLayout1.Controls.Add(Me.OptionTwoRadioButton, 1, 1)
        Me.OptionsLayout1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OptionsLayout1.Location = New System.Drawing.Point(3, 17)
        Me.OptionsLayout1.Name = StringTable.bla(311892494)
        Me.OptionsLayout1.RowCount = 2
        ' Two 50 % rows of the 50-pixel layout give 25 pixels each. Each radio is 25 - 6 = 19
        ' high, at y 3 and 28.
        Me.OptionsLayout1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.OptionsLayout1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.OptionsLayout1.Size = New System.Drawing.Size(188, 50)
        Me.OptionsLayout1.TabIndex = 0
        '
        'OptionOneRadioButton
        '
        Me.OptionOneRadioButton.AutoSize = True
        ' Radio buttons that share a parent are mutually exclusive. This button and
        ' OptionTwoRadioButton form one group, independent of the other radio groups, and this one
        ' starts selected.
        Me.OptionOneRadioButton.Checked = True
        Me.OptionOneRadioButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OptionOneRadioButton.Location = New System.Drawing.Point(13, 3)
        Me.OptionOneRadioButton.Name = StringTable.bla(311892508)
        Me.OptionOneRadioButton.Size = New System.Drawing.Size(172, 19)
        Me.OptionOneRadioButton.TabIndex = 0
        ' Only the checked radio in a group is a tab stop, so Tab lands on the current choice and
        ' the arrow keys move within the group.
        Me.OptionOneRadioButton.TabStop = True
        Me.OptionOneRadioButton.Text = StringTable.bla(311892521)
        Me.OptionOneRadioButton.UseVisualStyleBackColor = True
        '
        'OptionTwoRadioButton
        '
        Me.OptionTwoRadioButton.AutoSize = True
        Me.OptionTwoRadioButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OptionTwoRadioButton.Location = New System.Drawing.Point(13, 28)
        Me.OptionTwoRadioButton.Name = StringTable.bla(311892538)
        Me.OptionTwoRadioButton.Size = New System.Drawing.Size(172, 19)
        Me.OptionTwoRadioButton.TabIndex = 1
        Me.OptionTwoRadioButton.Text = StringTable.bla(311891399)
        Me.OptionTwoRadioButton.UseVisualStyleBackColor = True
        '
        'OptionsGroupBox2
        '
        Me.OptionsGroupBox2.BackColor = System.Drawing.SystemColors.Window
        Me.OptionsGroupBox2.Controls.Add(Me.OptionsLayout2)
        Me.OptionsGroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OptionsGroupBox2.Location = New System.Drawing.Point(3, 409)
        Me.OptionsGroupBox2.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.OptionsGroupBox2.Name = StringTable.bla(311891415)
        Me.OptionsGroupBox2.Size = New System.Drawing.Size(194, 100)
        Me.OptionsGroupBox2.TabIndex = 2
        Me.OptionsGroupBox2.TabStop = False
        '
        'OptionsLayout2
        '
        Me.OptionsLayout2.ColumnCount = 2
        Me.OptionsLayout2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.OptionsLayout2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.OptionsLayout2.Controls.Add(Me.ChoiceOneRadioButton, 1, 0)
        Me.OptionsLayout2.Controls.Add(Me.ChoiceTwoRadioButton, 1, 1)
        Me.OptionsLayout2.Controls.Add(Me.ChoiceThreeRadioButton, 1, 2)
        Me.OptionsLayout2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OptionsLayout2.Location = New System.Drawing.Point(3, 17)
        Me.OptionsLayout2.Name = StringTable.bla(311891431)
        Me.OptionsLayout2.RowCount = 3
        ' The 33 / 33 / 34 split of 80 pixels yields rows of about 26, 26 and 28. Subtracting 6
        ' pixels of margin explains the radio heights of 20, 20 and 22 and their tops at 3, 29 and
        ' 55.
        Me.OptionsLayout2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.OptionsLayout2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.OptionsLayout2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.OptionsLayout2.Size = New System.Drawing.Size(188, 80)
        Me.OptionsLayout2.TabIndex = 0
        '
        'ChoiceOneRadioButton
        '
        Me.ChoiceOneRadioButton.AutoSize = True
        ' ChoiceOneRadioButton is the default of its three-way group. Its group is separate from
        ' the OptionOne and OptionTwo pair because they have different parents.
        Me.ChoiceOneRadioButton.Checked = True
        Me.ChoiceOneRadioButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChoiceOneRadioButton.Location = New System.Drawing.Point(13, 3)
        Me.ChoiceOneRadioButton.Name = StringTable.bla(311891447)
        Me.ChoiceOneRadioButton.Size = New System.Drawing.Size(172, 20)
        Me.ChoiceOneRadioButton.TabIndex = 0
        Me.ChoiceOneRadioButton.TabStop = True
        Me.ChoiceOneRadioButton.Text = StringTable.bla(311891337)
        Me.ChoiceOneRadioButton.UseVisualStyleBackColor = True
        '
        'ChoiceTwoRadioButton
        '
        Me.ChoiceTwoRadioButton.AutoSize = True
        Me.ChoiceTwoRadioButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChoiceTwoRadioButton.Location = New System.Drawing.Point(13, 29)
        Me.ChoiceTwoRadioButton.Name = StringTable.bla(311891365)
        Me.ChoiceTwoRadioButton.Size = New System.Drawing.Size(172, 20)
        Me.ChoiceTwoRadioButton.TabIndex = 1
        Me.ChoiceTwoRadioButton.Text = StringTable.bla(311891383)
        Me.ChoiceTwoRadioButton.UseVisualStyleBackColor = True
        '
        'ChoiceThreeRadioButton
        '
        Me.ChoiceThreeRadioButton.AutoSize = True
        Me.ChoiceThreeRadioButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChoiceThreeRadioButton.Location = New System.Drawing.Point(13, 55)
        Me.ChoiceThreeRadioButton.Name = StringTable.bla(311891280)
        Me.ChoiceThreeRadioButton.Size = New System.Drawing.Size(172, 22)
        Me.ChoiceThreeRadioButton.TabIndex = 2
        Me.ChoiceThreeRadioButton.Text = StringTable.bla(311899421)
        Me.ChoiceThreeRadioButton.UseVisualStyleBackColor = True
        '
        'ConnectionTabPage
        '
        Me.ConnectionTabPage.Controls.Add(Me.ConnectionPanel)
        Me.ConnectionTabPage.Location = New System.Drawing.Point(4, 29)
        Me.ConnectionTabPage.Name = StringTable.bla(311891297)
        ' The 3-pixel padding only affects docked children. ConnectionPanel is positioned by
        ' Location and anchors, so the padding does not shift it.
        Me.ConnectionTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.ConnectionTabPage.Size = New System.Drawing.Size(1000, 509)
        Me.ConnectionTabPage.TabIndex = 0
        Me.ConnectionTabPage.Text = StringTable.bla(311891312)
        Me.ConnectionTabPage.UseVisualStyleBackColor = True
        '
        'ConnectionPanel
        '
        Me.ConnectionPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ' Because all four anchors are set just above, the panel keeps its distance to every edge
        ' of the page and stretches with it. At design size those distances are 112 left, 1000 -
        ' 112 - 786 = 102 right, 25 top and 509 - 25 - 483 = 1 bottom.
        Me.ConnectionPanel.Controls.Add(Me.ConnectionFooterLayout)
        Me.ConnectionPanel.Controls.Add(Me.ConnectionGroupBox)
        Me.ConnectionPanel.Location = New System.Drawing.Point(112, 25)
        Me.ConnectionPanel.Name = StringTable.bla(311891221)
        Me.ConnectionPanel.Size = New System.Drawing.Size(786, 483)
        Me.ConnectionPanel.TabIndex = 38
        '
        'ConnectionFooterLayout
        '
        Me.ConnectionFooterLayout.ColumnCount = 1
        Me.ConnectionFooterLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        ' The status text sits in row 0 and the note in row 1. The layout is docked to the bottom
        ' of ConnectionPanel, so it stays pinned beneath the connection form when the panel grows.
        Me.ConnectionFooterLayout.Controls.Add(Me.FooterNoteLabel, 0, 1)
        Me.ConnectionFooterLayout.Controls.Add(Me.StatusLabel, 0, 0)
        Me.ConnectionFooterLayout.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ConnectionFooterLayout.Location = New System.Drawing.Point(0, 434)
        Me.ConnectionFooterLayout.Name = StringTable.bla(311895193)
        Me.ConnectionFooterLayout.RowCount = 2
        ' Each row is a fixed 30 pixels, but the layout is only 49 high. Row 1, which starts at y
        ' 30, therefore has 19 visible pixels at design size.
        Me.ConnectionFooterLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.ConnectionFooterLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.ConnectionFooterLayout.Size = New System.Drawing.Size(786, 49)
        Me.ConnectionFooterLayout.TabIndex = 13
        '
        'FooterNoteLabel
        '
        Me.FooterNoteLabel.Dock = System.Windows.Forms.DockStyle.Top
        ' Y is 30 because this label is in row 1, directly below the first 30-pixel row.
        Me.FooterNoteLabel.Location = New System.Drawing.Point(3, 30)
        Me.FooterNoteLabel.Name = StringTable.bla(311896247)
        Me.FooterNoteLabel.Size = New System.Drawing.Size(780, 13)
        Me.FooterNoteLabel.TabIndex = 0
        Me.FooterNoteLabel.Text = StringTable.bla(311891232)
        Me.FooterNoteLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusLabel.Location = New System.Drawing.Point(3, 0)
        Me.StatusLabel.Name = StringTable.bla(311897084)
        Me.StatusLabel.Size = New System.Drawing.Size(780, 13)
        Me.StatusLabel.TabIndex = 4
        Me.StatusLabel.Text = StringTable.bla(311891193)
        Me.StatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ConnectionGroupBox
        '
        Me.ConnectionGroupBox.Anchor = System.Windows.Forms.AnchorStyles.Top
        ' The four inner group boxes are stacked vertically: Mode at y 17, Level at y 75,
        ' Credentials at y 133 and Profile at y 286. Each is 455 wide at x 16.
        Me.ConnectionGroupBox.Controls.Add(Me.LevelGroupBox)
        Me.ConnectionGroupBox.Controls.Add(Me.ModeGroupBox)
        Me.ConnectionGroupBox.Controls.Add(Me.CredentialsGroupBox)
        Me.ConnectionGroupBox.Controls.Add(Me.ProfileGroupBox)
        Me.ConnectionGroupBox.Location = New System.Drawing.Point(148, 41)
        Me.ConnectionGroupBox.Name = StringTable.bla(311891107)
        Me.ConnectionGroupBox.Size = New System.Drawing.Size(486, 401)
        Me.ConnectionGroupBox.TabIndex = 12
        Me.ConnectionGroupBox.TabStop = False
        '
        'LevelGroupBox
        '
        Me.LevelGroupBox.Controls.Add(Me.LevelRadioButton5)
        Me.LevelGroupBox.Controls.Add(Me.LevelRadioButton4)
        Me.LevelGroupBox.Controls.Add(Me.LevelRadioButton3)
        Me.LevelGroupBox.Controls.Add(Me.LevelRadioButton1)
        Me.LevelGroupBox.Controls.Add(Me.LevelRadioButton2)
        ' A group box's bold font carries over to its caption. Each child radio sets its own
        ' regular 8.25-point font so that only the caption is bold.
        Me.LevelGroupBox.Font = New System.Drawing.Font(StringTable.bla(311896154), 8.25!, System.Drawing.FontStyle.Bold)
        Me.LevelGroupBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LevelGroupBox.Location = New System.Drawing.Point(16, 75)
        Me.LevelGroupBox.Name = StringTable.bla(311891123)
        Me.LevelGroupBox.Size = New System.Drawing.Size(455, 51)
        Me.LevelGroupBox.TabIndex = 1
        Me.LevelGroupBox.TabStop = False
        Me.LevelGroupBox.Text = StringTable.bla(311891012)
        '
        'LevelRadioButton5
        '
        Me.LevelRadioButton5.Font = New System.Drawing.Font(StringTable.bla(311896154), 8.25!)
        Me.LevelRadioButton5.ForeColor = System.Drawing.SystemColors.ControlText
        ' The five level radios are spaced 87 pixels apart from x 13: 13, 100, 187, 274 and 361.
        ' Each is 60 wide.
        Me.LevelRadioButton5.Location = New System.Drawing.Point(361, 25)
        Me.LevelRadioButton5.Name = StringTable.bla(311891030)
        Me.LevelRadioButton5.Size = New System.Drawing.Size(60, 23)
        Me.LevelRadioButton5.TabIndex = 4
        Me.LevelRadioButton5.Text = StringTable.bla(311891046)
        '
        'LevelRadioButton4
        '
        Me.LevelRadioButton4.Font = New System.Drawing.Font(StringTable.bla(311896154), 8.25!)
        Me.LevelRadioButton4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LevelRadioButton4.Location = New System.Drawing.Point(274, 25)
        Me.LevelRadioButton4.Name = StringTable.bla(311891059)
        Me.LevelRadioButton4.Size = New System.Drawing.Size(60, 23)
        Me.LevelRadioButton4.TabIndex = 3
        Me.LevelRadioButton4.Text = StringTable.bla(311890947)
        '
        'LevelRadioButton3
        '
        Me.LevelRadioButton3.Font = New System.Drawing.Font(StringTable.bla(311896154), 8.25!)
        Me.LevelRadioButton3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LevelRadioButton3.Location = New System.Drawing.Point(187, 25)
        Me.LevelRadioButton3.Name = StringTable.bla(311890956)
        Me.LevelRadioButton3.Size = New System.Drawing.Size(60, 23)
        Me.LevelRadioButton3.TabIndex = 2
        Me.LevelRadioButton3.Text = StringTable.bla(311890972)
        '
        'LevelRadioButton1
        '
        Me.LevelRadioButton1.Checked = True
        Me.LevelRadioButton1.Font = New System.Drawing.Font(StringTable.bla(311896154), 8.25!)
        Me.LevelRadioButton1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LevelRadioButton1.Location = New System.Drawing.Point(13, 25)
        Me.LevelRadioButton1.Name = StringTable.bla(311890985)
        Me.LevelRadioButton1.Size = New System.Drawing.Size(60, 23)
        Me.LevelRadioButton1.TabIndex = 0
        Me.LevelRadioButton1.TabStop = True
        Me.LevelRadioButton1.Text = StringTable.bla(311891001)
        '
        'LevelRadioButton2
        '
        Me.LevelRadioButton2.Font = New System.Drawing.Font(StringTable.bla(311896154), 8.25!)
        Me.LevelRadioButton2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LevelRadioButton2.Location = New System.Drawing.Point(100, 25)
        Me.LevelRadioButton2.Name = StringTable.bla(311891906)
        Me.LevelRadioButton2.Size = New System.Drawing.Size(60, 23)
        Me.LevelRadioButton2.TabIndex = 1
        Me.LevelRadioButton2.Text = StringTable.bla(311891922)
        '
        'ModeGroupBox
        '
        Me.ModeGroupBox.Controls.Add(Me.ModeRadioButton2)
        Me.ModeGroupBox.Controls.Add(Me.ModeRadioButton1)
        Me.ModeGroupBox.Font = New System.Drawing.Font(StringTable.bla(311896154), 8.25!, System.Drawing.FontStyle.Bold)
        Me.ModeGroupBox.ForeColor = System.Drawing.SystemColors.ControlText
        ' The mode group sits at the top of the connection form. Its two radios are at x 14 and x
        ' 187 with different widths, 87 and 117.
        Me.ModeGroupBox.Location = New System.Drawing.Point(16, 17)
        Me.ModeGroupBox.Name = StringTable.bla(311891935)
        Me.ModeGroupBox.Size = New System.Drawing.Size(455, 51)
        Me.ModeGroupBox.TabIndex = 0
        Me.ModeGroupBox.TabStop = False
        Me.ModeGroupBox.Text = StringTable.bla(311891951)
        '
        'ModeRadioButton2
        '
        Me.ModeRadioButton2.Font = New System.Drawing.Font(StringTable.bla(311896154), 8.25!)
        Me.ModeRadioButton2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ModeRadioButton2.Location = New System.Drawing.Point(187, 25)
        Me.ModeRadioButton2.Name = StringTable.bla(311891843)
        Me.ModeRadioButton2.Size = New System.Drawing.Size(117, 23)
        Me.ModeRadioButton2.TabIndex = 1
        Me.ModeRadioButton2.Text = StringTable.bla(311891861)
        '
        'ModeRadioButton1
        '
        Me.ModeRadioButton1.Checked = True
        Me.ModeRadioButton1.Font = New System.Drawing.Font(StringTable.bla(311896154), 8.25!)
        Me.ModeRadioButton1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ModeRadioButton1.Location = New System.Drawing.Point(14, 25)
        Me.ModeRadioButton1.Name = StringTable.bla(311891876)
        Me.ModeRadioButton1.Size = New System.Drawing.Size(87, 23)
        Me.ModeRadioButton1.TabIndex = 0
        Me.ModeRadioButton1.TabStop = True
        Me.ModeRadioButton1.Text = StringTable.bla(311891892)
        '
        'CredentialsGroupBox
        '
        Me.CredentialsGroupBox.Controls.Add(Me.CredentialsButton)
        Me.CredentialsGroupBox.Controls.Add(Me.UserNameTextBox)
        Me.CredentialsGroupBox.Controls.Add(Me.PasswordTextBox)
        Me.CredentialsGroupBox.Controls.Add(Me.PasswordLabel)
        Me.CredentialsGroupBox.Controls.Add(Me.UserNameLabel)
        Me.CredentialsGroupBox.Controls.Add(Me.ServerComboBox)
        ' The credentials box holds, from top to bottom, the server combo at y 25, the user-name
        ' and password labels and boxes side by side at y 49 to 90, and a full-width button at y
        ' 96.
        Me.CredentialsGroupBox.Font = New System.Drawing.Font(StringTable.bla(311896154), 8.25!, System.Drawing.FontStyle.Bold)
        Me.CredentialsGroupBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CredentialsGroupBox.Location = New System.Drawing.Point(16, 133)
        Me.CredentialsGroupBox.Name = StringTable.bla(311891778)
        Me.CredentialsGroupBox.Size = New System.Drawing.Size(455, 147)
        Me.CredentialsGroupBox.TabIndex = 2
        Me.CredentialsGroupBox.TabStop = False
        Me.CredentialsGroupBox.Text = StringTable.bla(311891794)
        '
        'CredentialsButton
        '
        Me.CredentialsButton.BackColor = System.Drawing.SystemColors.Control
        Me.CredentialsButton.Font = New System.Drawing.Font(StringTable.bla(311896154), 8.25!)
        Me.CredentialsButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CredentialsButton.Location = New System.Drawing.Point(14, 96)
        Me.CredentialsButton.Name = StringTable.bla(311891808)
        Me.CredentialsButton.Size = New System.Drawing.Size(429, 35)
        Me.CredentialsButton.TabIndex = 3
        Me.CredentialsButton.Text = StringTable.bla(311891831)
        Me.CredentialsButton.UseVisualStyleBackColor = False
        '
        'UserNameTextBox
        '
        Me.UserNameTextBox.BackColor = System.Drawing.Color.LightGray
        ' The user-name and password boxes and their labels start disabled with a light-gray
        ' background. Nothing in this method enables them.
        Me.UserNameTextBox.Enabled = False
        Me.UserNameTextBox.Font = New System.Drawing.Font(StringTable.bla(311896154), 8.25!)
        Me.UserNameTextBox.Location = New System.Drawing.Point(14, 69)
        Me.UserNameTextBox.Name = StringTable.bla(311891731)
        Me.UserNameTextBox.Size = New System.Drawing.Size(203, 21)
        Me.UserNameTextBox.TabIndex = 1
        '
        'PasswordTextBox
        '
        Me.PasswordTextBox.BackColor = System.Drawing.Color.LightGray
        Me.PasswordTextBox.Enabled = False
        Me.PasswordTextBox.Font = New System.Drawing.Font(StringTable.bla(311896154), 8.25!)
        Me.PasswordTextBox.Location = New System.Drawing.Point(239, 69)
        Me.PasswordTextBox.Name = StringTable.bla(311891744)
        ' Character code 42 is the asterisk, so every typed character is shown as '*'.
        Me.PasswordTextBox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.PasswordTextBox.Size = New System.Drawing.Size(203, 21)
        Me.PasswordTextBox.TabIndex = 2
        '
        'PasswordLabel
        '
        Me.PasswordLabel.Enabled = False
        Me.PasswordLabel.Font = New System.Drawing.Font(StringTable.bla(311896154), 8.25!)
        Me.PasswordLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PasswordLabel.Location = New System.Drawing.Point(239, 49)
        Me.PasswordLabel.Name = StringTable.bla(311895691)
        Me.PasswordLabel.Size = New System.Drawing.Size(204, 21)
        Me.PasswordLabel.TabIndex = 35
        Me.PasswordLabel.Text = StringTable.bla(311891762)
        '
        'UserNameLabel
        '
        Me.UserNameLabel.Enabled = False
        Me.UserNameLabel.Font = New System.Drawing.Font(StringTable.bla(311896154), 8.25!)
        Me.UserNameLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UserNameLabel.Location = New System.Drawing.Point(14, 51)
        Me.UserNameLabel.Name = StringTable.bla(311895959)
        Me.UserNameLabel.Size = New System.Drawing.Size(204, 18)
        Me.UserNameLabel.TabIndex = 36
        Me.UserNameLabel.Text = StringTable.bla(311891651)
        '
        'ServerComboBox
        '
        Me.ServerComboBox.BackColor = System.Drawing.SystemColors.Window
        Me.ServerComboBox.Font = New System.Drawing.Font(StringTable.bla(311896154), 8.25!)
        Me.ServerComboBox.Location = New System.Drawing.Point(14, 25)
        Me.ServerComboBox.Name = StringTable.bla(311891663)
        Me.ServerComboBox.Size = New System.Drawing.Size(429, 21)
        ' With Sorted on, items are kept in alphabetical order as they are added. An item's index
        ' can therefore differ from the order in which the code added it.
        Me.ServerComboBox.Sorted = True
        Me.ServerComboBox.TabIndex = 0
        '
        'ProfileGroupBox
        '
        Me.ProfileGroupBox.Controls.Add(Me.ProfileButton)
        Me.ProfileGroupBox.Controls.Add(Me.ProfileComboBox)
        Me.ProfileGroupBox.Font = New System.Drawing.Font(StringTable.bla(311896154), 8.25!, System.Drawing.FontStyle.Bold)
        Me.ProfileGroupBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ProfileGroupBox.Location = New System.Drawing.Point(16, 286)
        Me.ProfileGroupBox.Name = StringTable.bla(311891679)
        Me.ProfileGroupBox.Size = New System.Drawing.Size(455, 101)
        Me.ProfileGroupBox.TabIndex = 3
        Me.ProfileGroupBox.TabStop = False
        Me.ProfileGroupBox.Text = StringTable.bla(311891697)
        '
        'ProfileButton
        '
        Me.ProfileButton.BackColor = System.Drawing.SystemColors.Control
        ' The profile button starts disabled, and nothing in this method enables it.
        Me.ProfileButton.Enabled = False
        Me.ProfileButton.Font = New System.Drawing.Font(StringTable.bla(311896154), 8.25!)
        Me.ProfileButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ProfileButton.Location = New System.Drawing.Point(13, 52)
        Me.ProfileButton.Name = StringTable.bla(311891585)
        Me.ProfileButton.Size = New System.Drawing.Size(429, 35)
        Me.ProfileButton.TabIndex = 3
        Me.ProfileButton.Text = StringTable.bla(311891603)
        Me.ProfileButton.UseVisualStyleBackColor = False
        '
        'ProfileComboBox
        '
        Me.ProfileComboBox.BackColor = System.Drawing.SystemColors.Window
        Me.ProfileComboBox.Font = New System.Drawing.Font(StringTable.bla(311896154), 8.25!)
        Me.ProfileComboBox.Location = New System.Drawing.Point(14, 25)
        Me.ProfileComboBox.Name = StringTable.bla(311891622)
        Me.ProfileComboBox.Size = New System.Drawing.Size(429, 21)
        ' This box is also sorted, so item indexes reflect alphabetical order rather than
        ' insertion order.
        Me.ProfileComboBox.Sorted = True
        Me.ProfileComboBox.TabIndex = 0
        '
        'ListTabPage
        '
        Me.ListTabPage.Controls.Add(Me.ListPanel)
        Me.ListTabPage.Location = New System.Drawing.Point(4, 29)
        Me.ListTabPage.Name = StringTable.bla(311891640)
        Me.ListTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.ListTabPage.Size = New System.Drawing.Size(1000, 509)
        Me.ListTabPage.TabIndex = 1
        Me.ListTabPage.Text = StringTable.bla(311891530)
        Me.ListTabPage.UseVisualStyleBackColor = True
        '
        'ListPanel
        '
        Me.ListPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListPanel.BackColor = System.Drawing.Color.Transparent
        Me.ListPanel.Controls.Add(Me.ToolbarPanel)
        Me.ListPanel.Controls.Add(Me.ItemsListView)
        ' The list page uses the same (112, 24) inset as ConnectionPanel, and its all-sides
        ' anchors make it stretch with the page in the same way.
        Me.ListPanel.Location = New System.Drawing.Point(112, 24)
        Me.ListPanel.Name = StringTable.bla(311891568)
        Me.ListPanel.Size = New System.Drawing.Size(786, 486)
        Me.ListPanel.TabIndex = 51
        '
        'ToolbarPanel
        '
        Me.ToolbarPanel.Controls.Add(Me.ToolbarLayout)
        Me.ToolbarPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolbarPanel.Location = New System.Drawing.Point(0, 0)
        Me.ToolbarPanel.Name = StringTable.bla(311894466)
        Me.ToolbarPanel.Size = New System.Drawing.Size(786, 29)
        Me.ToolbarPanel.TabIndex = 5
        '
        'ToolbarLayout
        '
        Me.ToolbarLayout.BackColor = System.Drawing.Color.Transparent
        ' The fixed columns total 12 + 117 + 362 + 117 + 117 + 12 = 737, so the percent column 3
        ' gets 786 - 737 = 49 pixels. Only that column grows when the toolbar widens.
        Me.ToolbarLayout.ColumnCount = 7
        Me.ToolbarLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 12.0!))
        Me.ToolbarLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 117.0!))
        Me.ToolbarLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 362.0!))
        Me.ToolbarLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ToolbarLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 117.0!))
        Me.ToolbarLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 117.0!))
        Me.ToolbarLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 12.0!))
        ' ToolbarButton goes in column 1, SearchLayout in column 2 and ViewComboBox in column 5.
        ' Columns 0 and 6 act as 12-pixel side gutters, and columns 3 and 4 stay empty.
        Me.ToolbarLayout.Controls.Add(Me.ToolbarButton, 1, 0)
        Me.ToolbarLayout.Controls.Add(Me.SearchLayout, 2, 0)
        ' X is 657 because the column widths before column 5 add up to 12 + 117 + 362 + 49 + 117 =
        ' 657.
        Me.ToolbarLayout.Controls.Add(Me.ViewComboBox, 5, 0)
        Me.ToolbarLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolbarLayout.Location = New System.Drawing.Point(0, 0)
        Me.ToolbarLayout.Name = StringTable.bla(311896223)
        Me.ToolbarLayout.RowCount = 1
        Me.ToolbarLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.ToolbarLayout.Size = New System.Drawing.Size(786, 29)
        Me.ToolbarLayout.TabIndex = 4
        '
        'ToolbarButton
        '
        Me.ToolbarButton.AutoSize = True
        Me.ToolbarButton.BackColor = System.Drawing.SystemColors.Control
        Me.ToolbarButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolbarButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        ' The icon is the image at index 3 of StateImages, the list assigned on the next line. It
        ' is drawn at the left of the button with the text beside it.
        Me.ToolbarButton.ImageIndex = 3
        Me.ToolbarButton.ImageList = Me.StateImages
        Me.ToolbarButton.Location = New System.Drawing.Point(12, 0)
        ' A zero margin makes the button fill its 117 by 29 cell exactly, starting at x 12 just
        ' past the gutter column.
        Me.ToolbarButton.Margin = New System.Windows.Forms.Padding(0)
        Me.ToolbarButton.Name = StringTable.bla(311891582)
        Me.ToolbarButton.Size = New System.Drawing.Size(117, 29)
        Me.ToolbarButton.TabIndex = 0
        Me.ToolbarButton.Text = StringTable.bla(311891479)
        Me.ToolbarButton.UseVisualStyleBackColor = False
        '
        'SearchLayout
        '
        Me.SearchLayout.ColumnCount = 3
        ' The three fixed columns total 117 + 198 + 47 = 362, exactly the width of the toolbar
        ' column that holds this layout. FilterButton goes in column 0, SearchTextBox in column 1
        ' and SearchButton in column 2.
        Me.SearchLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 117.0!))
        Me.SearchLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 198.0!))
        Me.SearchLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 47.0!))
        Me.SearchLayout.Controls.Add(Me.SearchTextBox, 1, 0)
        Me.SearchLayout.Controls.Add(Me.SearchButton, 2, 0)
        Me.SearchLayout.Controls.Add(Me.FilterButton, 0, 0)
        Me.SearchLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SearchLayout.Location = New System.Drawing.Point(129, 0)
        Me.SearchLayout.Margin = New System.Windows.Forms.Padding(0)
        Me.SearchLayout.Name = StringTable.bla(311896130)
        Me.SearchLayout.RowCount = 1
        Me.SearchLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.SearchLayout.Size = New System.Drawing.Size(362, 29)
        Me.SearchLayout.TabIndex = 1
        '
        'SearchTextBox
        '
        Me.SearchTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.SearchTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SearchTextBox.Font = New System.Drawing.Font(StringTable.bla(311896154), 8.25!)
        ' X is 117 + 3 = 120 and the width is 198 - 6 = 192. The default margins are kept here,
        ' while the two buttons beside it use zero margins.
        Me.SearchTextBox.Location = New System.Drawing.Point(120, 3)
        ' Input is limited to 256 characters, counted by the TextBox as typed or pasted.
        Me.SearchTextBox.MaxLength = 256
        Me.SearchTextBox.Name = StringTable.bla(311891490)
        Me.SearchTextBox.Size = New System.Drawing.Size(192, 21)
        Me.SearchTextBox.TabIndex = 6
        '
        'SearchButton
        '
        Me.SearchButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SearchButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SearchButton.Location = New System.Drawing.Point(315, 0)
        Me.SearchButton.Margin = New System.Windows.Forms.Padding(0)
        Me.SearchButton.Name = StringTable.bla(311891515)
        Me.SearchButton.Size = New System.Drawing.Size(47, 29)
        Me.SearchButton.TabIndex = 3
        Me.SearchButton.Text = StringTable.bla(311890380)
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'FilterButton
        '
        Me.FilterButton.BackColor = System.Drawing.SystemColors.Control
        Me.FilterButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FilterButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        ' Index 4 of StateImages is the filter icon. It is the last of the five keyed images
        ' loaded into that list.
        Me.FilterButton.ImageIndex = 4
        Me.FilterButton.ImageList = Me.StateImages
        Me.FilterButton.Location = New System.Drawing.Point(0, 0)
        Me.FilterButton.Margin = New System.Windows.Forms.Padding(0)
        Me.FilterButton.Name = StringTable.bla(311890391)
        Me.FilterButton.Size = New System.Drawing.Size(117, 29)
        Me.FilterButton.TabIndex = 1
        Me.FilterButton.Text = StringTable.bla(311890412)
        Me.FilterButton.UseVisualStyleBackColor = False
        '
        'ViewComboBox
        '
        Me.ViewComboBox.BackColor = System.Drawing.Color.White
        ' Docking to Bottom inside its 29-pixel cell puts the 21-pixel combo at y 29 - 21 = 8,
        ' aligned to the lower edge.
        Me.ViewComboBox.Dock = System.Windows.Forms.DockStyle.Bottom
        ' DropDownList allows only picking one of the listed items, not typing free text.
        ' SelectedIndex stays -1 until code or the user picks an item.
        Me.ViewComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ViewComboBox.FormattingEnabled = True
        ' Exactly three items are added, so valid selected indexes are 0 to 2.
        Me.ViewComboBox.Items.AddRange(New Object() {StringTable.bla(311890429), StringTable.bla(311890316), StringTable.bla(311890329)})
        Me.ViewComboBox.Location = New System.Drawing.Point(657, 8)
        Me.ViewComboBox.Margin = New System.Windows.Forms.Padding(0)
        Me.ViewComboBox.Name = StringTable.bla(311890343)
        Me.ViewComboBox.Size = New System.Drawing.Size(117, 21)
        Me.ViewComboBox.TabIndex = 2
        '
        'ItemsListView
        '
        Me.ItemsListView.Alignment = System.Windows.Forms.ListViewAlignment.SnapToGrid
        Me.ItemsListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ItemsListView.Font = New System.Drawing.Font(StringTable.bla(311896154), 8.25!)
        Me.ItemsListView.FullRowSelect = True
        Me.ItemsListView.LargeImageList = Me.LargeImages
        ' The list starts at y 36, 7 pixels below the 29-pixel toolbar. Its all-sides anchors keep
        ' 9 pixels on the left, 786 - 9 - 767 = 10 on the right, and 486 - 36 - 443 = 7 at the
        ' bottom as the panel resizes.
        Me.ItemsListView.Location = New System.Drawing.Point(9, 36)
        ' With MultiSelect off, at most one item is selected at a time, and FullRowSelect
        ' highlights the whole row in detail view.
        Me.ItemsListView.MultiSelect = False
        Me.ItemsListView.Name = StringTable.bla(311890357)
        Me.ItemsListView.ShowItemToolTips = True
        Me.ItemsListView.Size = New System.Drawing.Size(767, 443)
        Me.ItemsListView.SmallImageList = Me.SmallImages
        ' The state images come from StateImages, the same list the toolbar buttons draw from.
        ' Image indexes used for item states therefore refer to the same five images.
        Me.ItemsListView.StateImageList = Me.StateImages
        Me.ItemsListView.TabIndex = 4
        ' The 400 by 400 tile size applies only when the list view is shown in Tile view.
        Me.ItemsListView.TileSize = New System.Drawing.Size(400, 400)
        ' With UseCompatibleStateImageBehavior off, state images are drawn through the list view's
        ' own state-image handling rather than the compatibility behavior.
        Me.ItemsListView.UseCompatibleStateImageBehavior = False
        '
        'ConnectionSettingsPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        ' Docking runs in reverse order of addition. HeaderPanel, added last, takes the top 46
        ' pixels first, FooterPanel takes the bottom 54, and MainTabControl fills the 542 pixels
        ' between them at y 46.
        Me.Controls.Add(Me.MainTabControl)
        Me.Controls.Add(Me.FooterPanel)
        Me.Controls.Add(Me.HeaderPanel)
        ' This sets the panel's ambient font. Child controls that set no Font of their own inherit
        ' it.
        Me.Font = New System.Drawing.Font(StringTable.bla(311895368), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = StringTable.bla(311890245)
        ' Every child size and position above is worked out from this 1008 by 642 design size.
        Me.Size = New System.Drawing.Size(1008, 642)
        ' ResumeLayout(False) re-enables layout without forcing an immediate pass. The panel's own
        ' final ResumeLayout then lays out the tree once.
        Me.HeaderPanel.ResumeLayout(False)
        Me.FooterPanel.ResumeLayout(False)
        Me.MainTabControl.ResumeLayout(False)
        Me.BrowseTabPage.ResumeLayout(False)
        Me.BrowsePanel.ResumeLayout(False)
        Me.BrowseLayout.ResumeLayout(False)
        ' PerformLayout is called only on table layouts and on the credentials box. These are the
        ' containers whose AutoSize children or computed cells must be arranged before the panel's
        ' final layout pass.
        Me.BrowseLayout.PerformLayout()
        Me.TreePanel.ResumeLayout(False)
        Me.TreeLayout.ResumeLayout(False)
        Me.OptionsGroupBox1.ResumeLayout(False)
        Me.OptionsLayout1.ResumeLayout(False)
        Me.OptionsLayout1.PerformLayout()
        Me.OptionsGroupBox2.ResumeLayout(False)
        Me.OptionsLayout2.ResumeLayout(False)
        Me.OptionsLayout2.PerformLayout()
        Me.ConnectionTabPage.ResumeLayout(False)
        Me.ConnectionPanel.ResumeLayout(False)
        Me.ConnectionFooterLayout.ResumeLayout(False)
        Me.ConnectionFooterLayout.PerformLayout()
        Me.ConnectionGroupBox.ResumeLayout(False)
        Me.LevelGroupBox.ResumeLayout(False)
        Me.ModeGroupBox.ResumeLayout(False)
        Me.CredentialsGroupBox.ResumeLayout(False)
        Me.CredentialsGroupBox.PerformLayout()
        Me.ProfileGroupBox.ResumeLayout(False)
        Me.ListTabPage.ResumeLayout(False)
        Me.ListPanel.ResumeLayout(False)
        Me.ToolbarPanel.ResumeLayout(False)
        Me.ToolbarLayout.ResumeLayout(False)
        Me.ToolbarLayout.PerformLayout()
        Me.SearchLayout.ResumeLayout(False)
        Me.SearchLayout.PerformLayout()
        ' The panel itself is resumed last, after every descendant, so the single layout pass sees
        ' the fully built tree.
        Me.ResumeLayout(False)

    End Sub
End Class
