' A contact form that first checks internet reachability, then validates name, email, subject and
' message in that order, and passes the trimmed values to AppUtilities.SendNotificationEmail. Each
' failed check shows a message box, focuses the offending control, restores the cursor and
' returns.
Imports System.Text.RegularExpressions

Public Class frmMail

    Private cm As New AppUtilities

#Region " Contact Us "

    ''' <summary>
    ''' SEND CONTACT US
    ''' </summary>
    Private Sub SendContactUs(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendButton.Click
        Me.Cursor = Cursors.WaitCursor

        ' check internet Connection
        Dim checkInternet As Boolean = cm.IsInternetReachable()
        ' Reachability is checked before any input, so an offline user gets only the connection
        ' message and no field prompts.
        If checkInternet = True Then
            ' Check Input data
            If (NameTextBox.Text.Trim() = String.Empty) Then
                ' Focus on input
                MsgBox("Please Enter your Name", MsgBoxStyle.Critical)
                NameTextBox.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            ElseIf (EmailTextBox.Text.Trim() = String.Empty) Then
                ' Focus on input
                MsgBox("Please Enter your Email Address", MsgBoxStyle.Critical)
                EmailTextBox.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            ElseIf (EmailAddressCheck(EmailTextBox.Text.Trim()) = False) Then
                ' Focus on input
                MsgBox("Please Enter your Valid Email Address", MsgBoxStyle.Critical)
                EmailTextBox.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            ElseIf (SubjectComboBox.SelectedItem Is Nothing OrElse SubjectComboBox.SelectedItem.ToString() = String.Empty) Then
                ' Focus on input
                MsgBox("Please Enter your Subject", MsgBoxStyle.Critical)
                SubjectComboBox.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            ElseIf (MessageTextBox.Text.Trim() = String.Empty) Then
                ' Focus on input
                MsgBox("Please Enter your Message", MsgBoxStyle.Critical)
                MessageTextBox.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' send Contact Us
            Dim SendMail As Boolean = cm.SendNotificationEmail(NameTextBox.Text.Trim(), EmailTextBox.Text.Trim(), SubjectComboBox.SelectedItem.ToString(), MessageTextBox.Text.Trim())
            ' When sending returns False no message is shown and control falls through to the
            ' final cursor reset.
            If SendMail = True Then
                ' Success
                MsgBox("Successfully Send Mail" + vbNewLine + "We'll be in contact soon..!", MsgBoxStyle.Information)
                ' Focus on Close Button 
                CloseButton.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        Else
            ' No Internet
            MsgBox("No Internet Connection" + vbNewLine + vbNewLine + "You have no internet connection available", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' Reset cursor
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' CLOSE FORM
    ''' </summary>
    Private Sub CloseForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub

#End Region ' Contact Us

    ''' <summary>
    ''' CHECK EMAIL ADDRESS
    ''' </summary>
    Public Function EmailAddressCheck(ByVal emailAddress As String) As Boolean
        ' This sets the cursor itself, so when SendContactUs calls it, the cursor is back to
        ' default before the mail is sent.
        Me.Cursor = Cursors.WaitCursor

        Dim pattern As String = "^[a-zA-Z][\w\.-]*[a-zA-Z0-9]@[a-zA-Z0-9][\w\.-]*[a-zA-Z0-9]\.[a-zA-Z][a-zA-Z\.]*[a-zA-Z]$"
        Dim emailAddressMatch As Match = Regex.Match(emailAddress, pattern)

        ' The ^ and $ anchors make success mean the whole string matched, not just a substring.
        If emailAddressMatch.Success Then
            EmailAddressCheck = True
        Else
            EmailAddressCheck = False
        End If

        Me.Cursor = Cursors.Default
    End Function

End Class
