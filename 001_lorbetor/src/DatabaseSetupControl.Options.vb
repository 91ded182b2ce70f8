' Prepares the options control when it loads. It sets the title and label, builds the tree, and
' leaves TabPage1 as the only tab. It then checks a fixed list of subfolders on disk to enable the
' check boxes whose features are present, and restores each option from stored settings with
' defaults. Last, it clears any box that is still disabled and applies overrides driven by
' AppSettings.qh and AppSettings.pe. The folder checks must run before the restore and the
' clearing, because the clearing depends on the Enabled state they set. Tree check changes are
' pushed down to every descendant node.
Imports System.IO

Partial Public NotInheritable Class DatabaseSetupControl
	Inherits System.Windows.Forms.UserControl

#Region "listError"

	''' <summary>
	''' Handles the control's Load event. When AppSettings.nr equals 1, the title joins three table
	''' strings around AppSettings.nn and AppSettings.pf; any other value uses AppSettings.pf alone.
	''' </summary>
	Private Sub RefreshControls(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		If AppSettings.nr = 1 Then
			Me.Text = StringTable.bla(311902144) + AppSettings.nn + StringTable.bla(311902152) + AppSettings.pf + StringTable.bla(311902162)
		Else
			Me.Text = AppSettings.pf
		End If

		Me.GetLabel7().Text = AppSettings.pf
		LoadTree()
		Me.GetRichTextBox1().Text = StringTable.bla(311902170)
		' Removing all four pages and re-adding only TabPage1 leaves it as the single tab,
		' whatever order the pages had before.
		Me.GetTabControl1().TabPages.Remove(Me.GetTabPage1())
		Me.GetTabControl1().TabPages.Remove(Me.GetTabPage3())
		Me.GetTabControl1().TabPages.Remove(Me.GetTabPage2())
		Me.GetTabControl1().TabPages.Remove(Me.GetTabPage4())
		Me.GetTabControl1().TabPages.Add(Me.GetTabPage1())
		Me.GetTabControl1().SelectedTab = Me.GetTabPage1()
		Me.GetButton2().Visible = True
		' X is half the control width minus half the button width. For example, a width of 401 and
		' a button width of 100 give 150.5, and CInt rounds half to even, giving 150.
		Me.GetButton2().Location = New Drawing.Point(CInt(Me.Width / 2 - Me.GetButton2().Width / 2), 5)
		Me.GetButton1().Visible = False
		Me.GetButton3().Visible = False
		' Each call can only set a box's Enabled to True, never False. The result is therefore the
		' union of everything found across all these folders.
		CheckFolderFeatures(StringTable.bla(311902005))
		CheckFolderFeatures(StringTable.bla(311901890))
		CheckFolderFeatures(StringTable.bla(311901907))
		CheckFolderFeatures(StringTable.bla(311901920))
		CheckFolderFeatures(StringTable.bla(311901937))
		CheckFolderFeatures(StringTable.bla(311901827))
		CheckFolderFeatures(StringTable.bla(311901845))
		CheckFolderFeatures(StringTable.bla(311901863))
		CheckFolderFeatures(StringTable.bla(311901881))
		CheckFolderFeatures(StringTable.bla(311901770))
		CheckFolderFeatures(StringTable.bla(311901791))
		CheckFolderFeatures(StringTable.bla(311901808))
		CheckFolderFeatures(StringTable.bla(311901701))
		CheckFolderFeatures(StringTable.bla(311901723))
		CheckFolderFeatures(StringTable.bla(311901745))
		CheckFolderFeatures(StringTable.bla(311900615))
		CheckFolderFeatures(StringTable.bla(311900637))
		CheckFolderFeatures(StringTable.bla(311900651))
		CheckFolderFeatures(StringTable.bla(311900665))
		CheckFolderFeatures(StringTable.bla(311900552))
		CheckFolderFeatures(StringTable.bla(311900571))
		CheckFolderFeatures(StringTable.bla(311900589))
		CheckFolderFeatures(StringTable.bla(311900607))
		CheckFolderFeatures(StringTable.bla(311900498))
		' Each option is read twice from GetSetting, with AppSettings.nl as the application and
		' AppState.any as the section, because IIf evaluates both branches. An empty value selects
		' the default; otherwise the stored string is converted to Boolean on assignment.
		' CheckBox6 defaults to True and the others to False.
		Me.GetCheckBox6().Checked = IIf(GetSetting(AppSettings.nl, AppState.any, StringTable.bla(311901685), String.Empty) = String.Empty, True, GetSetting(AppSettings.nl, AppState.any, StringTable.bla(311901685), String.Empty))
		Me.GetCheckBox2().Checked = IIf(GetSetting(AppSettings.nl, AppState.any, StringTable.bla(311901663), String.Empty) = String.Empty, False, GetSetting(AppSettings.nl, AppState.any, StringTable.bla(311901663), String.Empty))
		' TextBox2 falls back to the user's Desktop folder and TextBox3 to a separate table
		' string. TextBox5, TextBox4 and TextBox6 each fall back to the same string that serves as
		' their key.
		Me.GetTextBox2().Text = IIf(GetSetting(AppSettings.nl, AppState.any, StringTable.bla(311894605), String.Empty) = String.Empty, System.Environment.GetFolderPath(System.Environment.SpecialFolder.Desktop), GetSetting(AppSettings.nl, AppState.any, StringTable.bla(311894605), String.Empty))
		Me.GetTextBox3().Text = IIf(GetSetting(AppSettings.nl, AppState.any, StringTable.bla(311894614), String.Empty) = String.Empty, StringTable.bla(311894658), GetSetting(AppSettings.nl, AppState.any, StringTable.bla(311894614), String.Empty))
		Me.GetTextBox5().Text = IIf(GetSetting(AppSettings.nl, AppState.any, StringTable.bla(311894674), String.Empty) = String.Empty, StringTable.bla(311894674), GetSetting(AppSettings.nl, AppState.any, StringTable.bla(311894674), String.Empty))
		Me.GetTextBox4().Text = IIf(GetSetting(AppSettings.nl, AppState.any, StringTable.bla(311894691), String.Empty) = String.Empty, StringTable.bla(311894691), GetSetting(AppSettings.nl, AppState.any, StringTable.bla(311894691), String.Empty))
		Me.GetTextBox6().Text = IIf(GetSetting(AppSettings.nl, AppState.any, StringTable.bla(311894700), String.Empty) = String.Empty, StringTable.bla(311894700), GetSetting(AppSettings.nl, AppState.any, StringTable.bla(311894700), String.Empty))
		Me.GetCheckBox5().Checked = IIf(GetSetting(AppSettings.nl, AppState.any, StringTable.bla(311894632), String.Empty) = String.Empty, False, GetSetting(AppSettings.nl, AppState.any, StringTable.bla(311894632), String.Empty))
		Me.GetCheckBox1().Checked = IIf(GetSetting(AppSettings.nl, AppState.any, StringTable.bla(311894642), String.Empty) = String.Empty, False, GetSetting(AppSettings.nl, AppState.any, StringTable.bla(311894642), String.Empty))
		Me.GetCheckBox3().Checked = IIf(GetSetting(AppSettings.nl, AppState.any, StringTable.bla(311894535), String.Empty) = String.Empty, False, GetSetting(AppSettings.nl, AppState.any, StringTable.bla(311894535), String.Empty))
		Me.GetCheckBox4().Checked = IIf(GetSetting(AppSettings.nl, AppState.any, StringTable.bla(311894552), String.Empty) = String.Empty, False, GetSetting(AppSettings.nl, AppState.any, StringTable.bla(311894552), String.Empty))
		Me.GetRadioButton1().Checked = IIf(GetSetting(AppSettings.nl, AppState.any, StringTable.bla(311894571), String.Empty) = String.Empty, False, GetSetting(AppSettings.nl, AppState.any, StringTable.bla(311894571), String.Empty))
		Me.GetRadioButton3().Checked = IIf(GetSetting(AppSettings.nl, AppState.any, StringTable.bla(311894582), String.Empty) = String.Empty, False, GetSetting(AppSettings.nl, AppState.any, StringTable.bla(311894582), String.Empty))
		Me.GetRadioButton2().Checked = IIf(GetSetting(AppSettings.nl, AppState.any, StringTable.bla(311901637), String.Empty) = String.Empty, False, GetSetting(AppSettings.nl, AppState.any, StringTable.bla(311901637), String.Empty))
		Me.GetRadioButton4().Checked = IIf(GetSetting(AppSettings.nl, AppState.any, StringTable.bla(311901648), String.Empty) = String.Empty, False, GetSetting(AppSettings.nl, AppState.any, StringTable.bla(311901648), String.Empty))
		' If none of the four radio buttons was restored as checked, RadioButton1 is selected, so
		' at least one choice is set.
		If Me.GetRadioButton1().Checked = False And Me.GetRadioButton3().Checked = False And Me.GetRadioButton2().Checked = False And Me.GetRadioButton4().Checked = False Then
			Me.GetRadioButton1().Checked = True
		End If
		' This runs after the folder checks, so an option that was saved as checked is cleared
		' when its box was not enabled by any folder found.
		If Me.GetCheckBox2().Enabled = False Then Me.GetCheckBox2().Checked = False
		If Me.GetCheckBox5().Enabled = False Then Me.GetCheckBox5().Checked = False
		If Me.GetCheckBox4().Enabled = False Then Me.GetCheckBox4().Checked = False
		' If AppSettings.qh matches this value, CheckBox4 is disabled and cleared. CheckBox5 is
		' also disabled and cleared when AppSettings.pe contains any of seven table strings. For
		' any other qh value, those same substrings enable CheckBox5 but leave it unchecked.
		If AppSettings.qh = StringTable.bla(311901592) Then
			Me.GetCheckBox4().Enabled = False
			Me.GetCheckBox4().Checked = False
			If InStr(AppSettings.pe, StringTable.bla(311900521)) > 0 Or InStr(AppSettings.pe, StringTable.bla(311900538)) > 0 Or InStr(AppSettings.pe, StringTable.bla(311900431)) > 0 Or InStr(AppSettings.pe, StringTable.bla(311900448)) > 0 Or InStr(AppSettings.pe, StringTable.bla(311900469)) > 0 Or InStr(AppSettings.pe, StringTable.bla(311900358)) > 0 Or InStr(AppSettings.pe, StringTable.bla(311900380)) > 0 Then
				Me.GetCheckBox5().Enabled = False
				Me.GetCheckBox5().Checked = False
			End If
		Else
			If InStr(AppSettings.pe, StringTable.bla(311900521)) > 0 Or InStr(AppSettings.pe, StringTable.bla(311900538)) > 0 Or InStr(AppSettings.pe, StringTable.bla(311900431)) > 0 Or InStr(AppSettings.pe, StringTable.bla(311900448)) > 0 Or InStr(AppSettings.pe, StringTable.bla(311900469)) > 0 Or InStr(AppSettings.pe, StringTable.bla(311900358)) > 0 Or InStr(AppSettings.pe, StringTable.bla(311900380)) > 0 Then
				Me.GetCheckBox5().Enabled = True
			End If
		End If
		' This match also disables and clears CheckBox4. The match below re-enables CheckBox4 even
		' if no folder enabled it, but a checked state cleared earlier stays cleared.
		If AppSettings.qh = StringTable.bla(311901615) Then
			Me.GetCheckBox4().Enabled = False
			Me.GetCheckBox4().Checked = False
		End If
		If AppSettings.qh = StringTable.bla(311901509) Then
			Me.GetCheckBox4().Enabled = True
		End If

	End Sub


	Private Sub CheckFolderFeatures(ByVal folderName As String)
		' The path is AppSettings.om, then AppSettings.pe with every occurrence of a table string
		' removed, then a separator string, then folderName. Replace starts at position 1, uses
		' count -1 (all occurrences) and compares case-sensitively.
		Dim folderPath As String = AppSettings.om + Replace(AppSettings.pe, StringTable.bla(311901494), String.Empty, 1, -1, CompareMethod.Binary) + StringTable.bla(311897200) + folderName

		If Directory.Exists(folderPath) Then
			' The tests look at the whole path, not just folderName, so a match inside om or pe
			' also counts. One folder can enable more than one box. The CheckBox5 test reuses the
			' string that serves as CheckBox5's settings key.
			If InStr(folderPath, StringTable.bla(311900397)) > 0 Then
				Me.GetCheckBox2().Enabled = True
			End If
			If InStr(folderPath, StringTable.bla(311900404)) > 0 Then
				Me.GetCheckBox4().Enabled = True
			End If
			If InStr(folderPath, StringTable.bla(311894632)) > 0 Then
				Me.GetCheckBox5().Enabled = True
			End If
		End If

	End Sub
	''' <summary>
	''' بروز نمودن نودهای پایینی
	''' </summary>
	Private Sub PropagateNodeCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)
		' The new checked state is read once from the changed node. That value is then applied to
		' each child and, through SetNodeChecked, to all deeper descendants.
		Dim node As TreeNode = e.Node, isChecked As Boolean = node.Checked

		For i As Integer = 0 To e.Node.Nodes.Count - 1
			SetNodeChecked(node.Nodes(i), isChecked)
		Next


	End Sub

	''' <summary>
	''' Sets the node first, then recurses depth-first into its children. The recursion depth equals
	''' the depth of the subtree.
	''' </summary>
	Private Sub SetNodeChecked(ByVal node As TreeNode, ByVal value As Boolean)
		node.Checked = value

		For i As Integer = 0 To node.Nodes.Count - 1
			SetNodeChecked(node.Nodes(i), value)
		Next

	End Sub


	''' <summary>
	''' Disables Button2 and Button1 together; EnableOptions below re-enables both.
	''' </summary>
	Private Sub DisableOptions()
		Me.GetButton2().Enabled = False
		Me.GetButton1().Enabled = False
	End Sub

	Private Sub EnableOptions()
		Me.GetButton2().Enabled = True
		Me.GetButton1().Enabled = True
	End Sub
	''' <summary>
	''' Centers Button3 horizontally at Y 10, using the same formula that places Button2 at Y 5
	''' during load.
	''' </summary>
	Private Sub CenterPanel()
		Me.GetButton3().Location = New Drawing.Point(CInt(Me.Width / 2 - Me.GetButton3().Width / 2), 10)
	End Sub
#End Region
End Class
