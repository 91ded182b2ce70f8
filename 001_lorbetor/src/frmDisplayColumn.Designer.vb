Partial Class frmDisplayColumn
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	
	Friend WithEvents cmbDisplayColumn As System.Windows.Forms.ComboBox
	Friend WithEvents lblColumnName As System.Windows.Forms.Label
	Friend WithEvents btnOK As System.Windows.Forms.Button
	Friend WithEvents lblHeading As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents clbDisplayColumn As System.Windows.Forms.CheckedListBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmDisplayColumn))
		Me.lblColumnName = New System.Windows.Forms.Label
		Me.cmbDisplayColumn = New System.Windows.Forms.ComboBox
		Me.btnOK = New System.Windows.Forms.Button
		Me.lblHeading = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.clbDisplayColumn = New System.Windows.Forms.CheckedListBox
		Me.SuspendLayout()
		Me.lblColumnName.Anchor = System.Windows.Forms.AnchorStyles.Top
		Me.lblColumnName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblColumnName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblColumnName.Location = New System.Drawing.Point(40, 48)
		Me.lblColumnName.Name = "lblColumnName"
		Me.lblColumnName.Size = New System.Drawing.Size(168, 24)
		Me.lblColumnName.TabIndex = 0
		Me.lblColumnName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.cmbDisplayColumn.Anchor = System.Windows.Forms.AnchorStyles.Top
		Me.cmbDisplayColumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbDisplayColumn.Location = New System.Drawing.Point(40, 80)
		Me.cmbDisplayColumn.Name = "cmbDisplayColumn"
		Me.cmbDisplayColumn.Size = New System.Drawing.Size(168, 21)
		Me.cmbDisplayColumn.TabIndex = 1
		Me.btnOK.Anchor = System.Windows.Forms.AnchorStyles.Top
		Me.btnOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.btnOK.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnOK.Location = New System.Drawing.Point(88, 304)
		Me.btnOK.Name = "btnOK"
		Me.btnOK.Size = New System.Drawing.Size(72, 20)
		Me.btnOK.TabIndex = 3
		Me.btnOK.Text = "&OK"
		Me.lblHeading.Anchor = System.Windows.Forms.AnchorStyles.Top
		Me.lblHeading.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblHeading.Location = New System.Drawing.Point(8, 8)
		Me.lblHeading.Name = "lblHeading"
		Me.lblHeading.Size = New System.Drawing.Size(232, 32)
		Me.lblHeading.TabIndex = 4
		Me.lblHeading.Text = "Select 'DisplayMember' for the following Foreign-Field, 'Related to' Master-Tabl" & _
		"e"
		Me.lblHeading.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Top
		Me.Label1.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.Location = New System.Drawing.Point(8, 120)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(232, 32)
		Me.Label1.TabIndex = 5
		Me.Label1.Text = "Select Additional Fields for 'display' from the Foreign-Table."
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.clbDisplayColumn.Anchor = System.Windows.Forms.AnchorStyles.Top
		Me.clbDisplayColumn.CheckOnClick = True
		Me.clbDisplayColumn.Location = New System.Drawing.Point(40, 160)
		Me.clbDisplayColumn.Name = "clbDisplayColumn"
		Me.clbDisplayColumn.Size = New System.Drawing.Size(168, 139)
		Me.clbDisplayColumn.TabIndex = 6
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.SystemColors.ActiveCaptionText
		Me.ClientSize = New System.Drawing.Size(248, 333)
		Me.Controls.Add(Me.clbDisplayColumn)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.lblHeading)
		Me.Controls.Add(Me.btnOK)
		Me.Controls.Add(Me.cmbDisplayColumn)
		Me.Controls.Add(Me.lblColumnName)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmDisplayColumn"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "frmDisplayName"
		Me.ResumeLayout(False)

	End Sub

End Class
