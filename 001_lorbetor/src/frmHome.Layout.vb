' Handlers on the home form that check or clear all items in the master and detail checked lists
' and react to a layout being chosen. On a layout change, the handler picks a preview bitmap from
' the combination of entry or view mode, master or detail mode and the layout name, then passes it
' to ShowMyImage. It then decides whether the generate button is enabled. ShowMyImage owns the
' form's single MyImage bitmap, which is shared across calls and replaced on each preview. The
' fields limit, limitDetail and limitPKey are read here as list item counts and as a primary-key
' count.
Partial Public Class frmHome
    Inherits System.Windows.Forms.Form

    Private Sub btnClearAllM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearAllM.Click
        ' Indexes run from 0 to limit - 1, so limit must not exceed chkMaster's item count or
        ' SetItemChecked throws; a limit of 0 leaves the loop empty.
        For x = 0 To limit - 1
            chkMaster.SetItemChecked(x, False)
        Next
    End Sub
    Private Sub btnSelectAllD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAllD.Click
        ' Same bound rule as the master loop, applied to limitDetail and chkDetail.
        For x = 0 To limitDetail - 1
            chkDetail.SetItemChecked(x, True)
        Next
    End Sub
    Private Sub btnClearAllD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearAllD.Click
        ' Mirrors the select-all loop but unchecks every item in the range.
        For x = 0 To limitDetail - 1
            chkDetail.SetItemChecked(x, False)
        Next
    End Sub

    Private Sub cmbLayout_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLayout.SelectedIndexChanged
        ' With no layout text there is nothing to preview, so the label and help icon are hidden
        ' and the default logo is shown instead.
        If cmbLayout.Text = "" Then
            lblL.Visible = False
            PBHelp.Visible = False
            'modification ## added on 09/06/09 for Layout selection help
            On Error GoTo L0
            ShowMyImage(Application.StartupPath & "/images/logo.bmp")
L0:
            ' A missing file makes the Bitmap constructor throw ArgumentException, which surfaces
            ' as Err.Number 5; in that case a critical-style message (style 16) is shown and End
            ' terminates the whole application. Other error numbers fall through without a
            ' message.
            If Err.Number = 5 Then
                MsgBox("ZenveRen's installation folder is tempered..." & vbCrLf & _
                "Image File Missing:" & _
                Application.StartupPath & "/images/logo.bmp" & vbCrLf & "To restore the missing file - contact: support@codegen.example.", 16, "File Missing")
                End
            End If
        End If
        'MASTER - FORM - PANELS
        'modification ## added on 09/06/09 for Layout selection help
        If rbEntry.Checked And rbMaster.Checked And cmbLayout.SelectedItem = "Classic - Wide" Then
            PBHelp.Visible = False
            ShowMyImage(Application.StartupPath & "/images/MClassicWide.bmp")
        End If
        If rbEntry.Checked And rbMaster.Checked And cmbLayout.SelectedItem = "Classic - Trim" Then
            PBHelp.Visible = False
            ShowMyImage(Application.StartupPath & "/images/MClassicTrim.bmp")
        End If
        If rbEntry.Checked And rbMaster.Checked And cmbLayout.SelectedItem = "Delux - Wide" Then
            PBHelp.Visible = False
            ShowMyImage(Application.StartupPath & "/images/MDeluxWide.bmp")
        End If
        If rbEntry.Checked And rbMaster.Checked And cmbLayout.SelectedItem = "Delux - Trim" Then
            PBHelp.Visible = False
            ShowMyImage(Application.StartupPath & "/images/MDeluxTrim.bmp")
        End If
        If rbEntry.Checked And rbMaster.Checked And cmbLayout.SelectedItem = "Spirit - Wide" Then
            PBHelp.Visible = False
            ShowMyImage(Application.StartupPath & "/images/MSpiritWide.bmp")
        End If
        If rbEntry.Checked And rbMaster.Checked And cmbLayout.SelectedItem = "Spirit - Trim" Then
            PBHelp.Visible = False
            ShowMyImage(Application.StartupPath & "/images/MSpiritTrim.bmp")
        End If
        'modification ## added on 20/03/10 for Layout selection help
        If rbEntry.Checked And rbMaster.Checked And cmbLayout.SelectedItem = "ZenveRen Grid" Then
            PBHelp.Visible = False
            ShowMyImage(Application.StartupPath & "/images/MZenveRenGrid.bmp")
        End If

        'DETAIL - FORM - PANELS
        'modification ## added on 09/06/09 for Layout selection help
        If rbEntry.Checked And rbDetail.Checked And cmbLayout.SelectedItem = "Classic - Wide" Then
            PBHelp.Visible = False
            ShowMyImage(Application.StartupPath & "/images/MDClassicWide.bmp")
        End If
        ' Only the two "Classic Plus" detail layouts show the help icon; every other preview hides
        ' it.
        If rbEntry.Checked And rbDetail.Checked And cmbLayout.SelectedItem = "Classic Plus - Trim" Then
            PBHelp.Visible = True
            ShowMyImage(Application.StartupPath & "/images/MDClassicPlusTrim.bmp")
        End If
        If rbEntry.Checked And rbDetail.Checked And cmbLayout.SelectedItem = "Classic Plus - Wide" Then
            PBHelp.Visible = True
            ShowMyImage(Application.StartupPath & "/images/MDClassicPlusWide.bmp")
        End If
        If rbEntry.Checked And rbDetail.Checked And cmbLayout.SelectedItem = "Classic - Trim" Then
            PBHelp.Visible = False
            ShowMyImage(Application.StartupPath & "/images/MDClassicTrim.bmp")
        End If
        If rbEntry.Checked And rbDetail.Checked And cmbLayout.SelectedItem = "Delux - Wide" Then
            PBHelp.Visible = False
            ShowMyImage(Application.StartupPath & "/images/MDDeluxWide.bmp")
        End If
        If rbEntry.Checked And rbDetail.Checked And cmbLayout.SelectedItem = "Delux - Trim" Then
            PBHelp.Visible = False
            ShowMyImage(Application.StartupPath & "/images/MDDeluxTrim.bmp")
        End If
        If rbEntry.Checked And rbDetail.Checked And cmbLayout.SelectedItem = "Spirit - Wide" Then
            PBHelp.Visible = False
            ShowMyImage(Application.StartupPath & "/images/MDSpiritWide.bmp")
        End If
        If rbEntry.Checked And rbDetail.Checked And cmbLayout.SelectedItem = "Spirit - Trim" Then
            PBHelp.Visible = False
            ShowMyImage(Application.StartupPath & "/images/MDSpiritTrim.bmp")
        End If

        'VIEW - MASTER
        'modification ## added on 06/02/10 for Layout selection help
        If rbView.Checked And rbMaster.Checked And cmbLayout.SelectedItem = "Standard" Then
            PBHelp.Visible = False
            ShowMyImage(Application.StartupPath & "/images/VMStandard.bmp")
        End If

        'VIEW - DETAIL
        'modification ## added on 06/02/10 for Layout selection help
        If rbView.Checked And rbDetail.Checked And cmbLayout.SelectedItem = "Standard" Then
            PBHelp.Visible = False
            ShowMyImage(Application.StartupPath & "/images/VMDStandard.bmp")
        End If
        'modification ## added on 06/02/10 for Layout selection help
        If rbView.Checked And rbDetail.Checked And cmbLayout.SelectedItem = "Super" Then
            PBHelp.Visible = False
            ShowMyImage(Application.StartupPath & "/images/VMDSuper.bmp")
        End If

        'MASTER MODIFICATION
        If (rbEntry.Checked Or rbView.Checked) And rbMaster.Checked And cmbMaster.Text <> "" Then
            btnGenerate.Enabled = True
        End If
        'DETAIL MODIFICATION
        If (rbEntry.Checked Or rbView.Checked) And rbDetail.Checked And cmbMaster.Text <> "" And cmbDetail.Text <> "" Then
            btnGenerate.Enabled = True
        End If
        ' This check runs after the enabling steps, so it overrides them. For example, with
        ' limitPKey = 2 the button is disabled and the message is shown, while with limitPKey = 1
        ' it stays as set above.
        If rbEntry.Checked And rbMaster.Checked And cmbLayout.SelectedItem = "ZenveRen Grid" Then
            If limitPKey > 1 Then
                btnGenerate.Enabled = False

                MsgBox("'ZenveRen Grid' template do not support code-generation for master-table having multiple primary-key fields.", MsgBoxStyle.Information, "ZenveRen")
                Exit Sub

            End If
        End If
    End Sub
    'modification ## added on 09/06/09 for Layout selection help
    Public Sub ShowMyImage(ByVal fileToDisplay As String)
        ' Display the image using the PictureBox.
        If Not (MyImage Is Nothing) Then
            ' Dispose of the previous Bitmap.

            MyImage.Dispose()
        End If

        ' CenterImage draws the bitmap at its natural size in the middle of the fixed 377x296 box,
        ' so a larger image is cropped rather than scaled.
        Picture.SizeMode = PictureBoxSizeMode.CenterImage
        ' A Bitmap built from a file keeps that file locked until it is disposed, which is why the
        ' previous MyImage is disposed before the next load.
        MyImage = New Bitmap(fileToDisplay)
        Picture.Size = New Size(377, 296)
        Picture.Image = MyImage
    End Sub
End Class
