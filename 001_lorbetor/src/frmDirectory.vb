Imports System.IO

''' <summary>
''' Chooses the existing folder the code files are saved in. OK stores it in txtDirPath, which
''' frmHome_Activated then shows in the path box; Cancel leaves txtDirPath as it was.
''' </summary>
Public Class frmDirectory
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtFolder As System.Windows.Forms.TextBox
    Friend WithEvents lstFolders As System.Windows.Forms.ListBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.txtFolder = New System.Windows.Forms.TextBox
        Me.lstFolders = New System.Windows.Forms.ListBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.txtFolder.Location = New System.Drawing.Point(8, 8)
        Me.txtFolder.Size = New System.Drawing.Size(320, 20)
        Me.lstFolders.Location = New System.Drawing.Point(8, 32)
        Me.lstFolders.Size = New System.Drawing.Size(320, 200)
        Me.btnOK.Location = New System.Drawing.Point(172, 240)
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.Text = "OK"
        Me.btnCancel.Location = New System.Drawing.Point(253, 240)
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.Text = "Cancel"
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(336, 272)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtFolder, Me.lstFolders, Me.btnOK, Me.btnCancel})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select the FOLDER to SAVE code files"
    End Sub

    Private Sub frmDirectory_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If txtDirPath <> "" AndAlso Directory.Exists(txtDirPath) Then
            ShowFolder(txtDirPath)
        Else
            ShowFolder(Environment.GetFolderPath(Environment.SpecialFolder.Personal))
        End If
    End Sub

    ''' <summary>Lists the parent ("..") and the subfolders of the given folder.</summary>
    Private Sub ShowFolder(ByVal folder As String)
        txtFolder.Text = folder
        lstFolders.Items.Clear()
        If Directory.GetParent(folder) IsNot Nothing Then lstFolders.Items.Add("..")
        For Each subFolder As String In Directory.GetDirectories(folder)
            lstFolders.Items.Add(Path.GetFileName(subFolder))
        Next
    End Sub

    Private Sub lstFolders_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstFolders.DoubleClick
        If lstFolders.SelectedItem Is Nothing Then Exit Sub
        ShowFolder(Path.GetFullPath(Path.Combine(txtFolder.Text, CStr(lstFolders.SelectedItem))))
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Not Directory.Exists(txtFolder.Text) Then
            MsgBox("Path does not exists", MsgBoxStyle.Critical, "ZenveRen")
            Exit Sub
        End If
        txtDirPath = txtFolder.Text
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
