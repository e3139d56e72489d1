<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProcessNow
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
	Public WithEvents lblFolder As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents lblDetails As System.Windows.Forms.Label
	Public WithEvents Picture1 As System.Windows.Forms.Panel
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProcessNow))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.Picture1 = New System.Windows.Forms.Panel
		Me.cmdCancel = New C1.Win.C1Input.C1Button
		Me.cmdOK = New C1.Win.C1Input.C1Button
		Me.cmdProcessNow = New C1.Win.C1Input.C1Button
		Me.lstFolderName = New C1.Win.C1List.C1List
		Me.cmdMultiFolder = New C1.Win.C1Input.C1Button
		Me.cmdSingleFolder = New C1.Win.C1Input.C1Button
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
		Me.lblFolder = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.lblDetails = New System.Windows.Forms.Label
		Me.Frame2.SuspendLayout()
		Me.Picture1.SuspendLayout()
		CType(Me.lstFolderName, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame1.SuspendLayout()
		Me.SuspendLayout()
		Me.Frame2.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
		Me.Frame2.Controls.Add(Me.Picture1)
		Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(5, 9)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(461, 415)
		Me.Frame2.TabIndex = 0
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Save Attachments"
		Me.Picture1.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
		Me.Picture1.Controls.Add(Me.cmdCancel)
		Me.Picture1.Controls.Add(Me.cmdOK)
		Me.Picture1.Controls.Add(Me.cmdProcessNow)
		Me.Picture1.Controls.Add(Me.lstFolderName)
		Me.Picture1.Controls.Add(Me.cmdMultiFolder)
		Me.Picture1.Controls.Add(Me.cmdSingleFolder)
		Me.Picture1.Controls.Add(Me.Frame1)
		Me.Picture1.Controls.Add(Me.Label1)
		Me.Picture1.Controls.Add(Me.Label3)
		Me.Picture1.Controls.Add(Me.lblDetails)
		Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Picture1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Picture1.Location = New System.Drawing.Point(2, 13)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Picture1.Size = New System.Drawing.Size(456, 394)
		Me.Picture1.TabIndex = 1
		Me.Picture1.TabStop = True
		Me.cmdCancel.Enabled = False
		Me.cmdCancel.Location = New System.Drawing.Point(167, 194)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.Size = New System.Drawing.Size(114, 24)
		Me.cmdCancel.TabIndex = 17
		Me.cmdCancel.Text = "Cancel"
		Me.cmdCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		Me.cmdCancel.UseVisualStyleBackColor = True
		Me.cmdCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
		Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
		Me.cmdOK.Location = New System.Drawing.Point(338, 350)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.Size = New System.Drawing.Size(94, 22)
		Me.cmdOK.TabIndex = 3
		Me.cmdOK.Text = "E&xit"
		Me.cmdOK.UseVisualStyleBackColor = True
		Me.cmdOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
		Me.cmdProcessNow.Image = Global.AttachmentSaveProp.My.Resources.Resources.attachmentSave
		Me.cmdProcessNow.Location = New System.Drawing.Point(26, 194)
		Me.cmdProcessNow.Name = "cmdProcessNow"
		Me.cmdProcessNow.Size = New System.Drawing.Size(114, 24)
		Me.cmdProcessNow.TabIndex = 2
		Me.cmdProcessNow.Text = "Process Now"
		Me.cmdProcessNow.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		Me.cmdProcessNow.UseVisualStyleBackColor = True
		Me.cmdProcessNow.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
		Me.lstFolderName.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
		Me.lstFolderName.Caption = "Outlook Folders"
		Me.lstFolderName.DataMode = C1.Win.C1List.DataModeEnum.AddItem
		Me.lstFolderName.DeadAreaBackColor = System.Drawing.SystemColors.ControlDark
		Me.lstFolderName.Images.Add(CType(resources.GetObject("lstFolderName.Images"), System.Drawing.Image))
		Me.lstFolderName.Location = New System.Drawing.Point(12, 78)
		Me.lstFolderName.MatchEntryTimeout = CType(2000, Long)
		Me.lstFolderName.Name = "lstFolderName"
		Me.lstFolderName.PreviewInfo.Location = New System.Drawing.Point(0, 0)
		Me.lstFolderName.PreviewInfo.Size = New System.Drawing.Size(0, 0)
		Me.lstFolderName.PreviewInfo.ZoomFactor = 75
		Me.lstFolderName.PrintInfo.PageSettings = CType(resources.GetObject("lstFolderName.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
		Me.lstFolderName.RowSubDividerColor = System.Drawing.Color.DarkGray
		Me.lstFolderName.ShowHeaderCheckBox = False
		Me.lstFolderName.Size = New System.Drawing.Size(288, 106)
		Me.lstFolderName.TabIndex = 16
		Me.lstFolderName.Text = "C1List1"
		Me.lstFolderName.PropBag = resources.GetString("lstFolderName.PropBag")
		Me.cmdMultiFolder.Location = New System.Drawing.Point(310, 110)
		Me.cmdMultiFolder.Name = "cmdMultiFolder"
		Me.cmdMultiFolder.Size = New System.Drawing.Size(129, 22)
		Me.cmdMultiFolder.TabIndex = 1
		Me.cmdMultiFolder.Text = "Choose Multi Folder..."
		Me.cmdMultiFolder.UseVisualStyleBackColor = True
		Me.cmdMultiFolder.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
		Me.cmdSingleFolder.Location = New System.Drawing.Point(310, 82)
		Me.cmdSingleFolder.Name = "cmdSingleFolder"
		Me.cmdSingleFolder.Size = New System.Drawing.Size(129, 22)
		Me.cmdSingleFolder.TabIndex = 0
		Me.cmdSingleFolder.Text = "Choose Folder..."
		Me.cmdSingleFolder.UseVisualStyleBackColor = True
		Me.cmdSingleFolder.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
		Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
		Me.Frame1.Controls.Add(Me.ProgressBar1)
		Me.Frame1.Controls.Add(Me.lblFolder)
		Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(5, 267)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(445, 62)
		Me.Frame1.TabIndex = 10
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Progress"
		Me.ProgressBar1.Location = New System.Drawing.Point(9, 35)
		Me.ProgressBar1.Name = "ProgressBar1"
		Me.ProgressBar1.Size = New System.Drawing.Size(428, 16)
		Me.ProgressBar1.TabIndex = 11
		Me.lblFolder.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
		Me.lblFolder.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFolder.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblFolder.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFolder.Location = New System.Drawing.Point(10, 17)
		Me.lblFolder.Name = "lblFolder"
		Me.lblFolder.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFolder.Size = New System.Drawing.Size(338, 14)
		Me.lblFolder.TabIndex = 12
		Me.lblFolder.Text = "Folder Progress"
		Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(10, 14)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(443, 55)
		Me.Label1.TabIndex = 8
		Me.Label1.Text = resources.GetString("Label1.Text")
		Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(6, 227)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(228, 13)
		Me.Label3.TabIndex = 4
		Me.Label3.Text = "Note: Click Exit to change any of these settings."
		Me.Label3.Visible = False
		Me.lblDetails.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
		Me.lblDetails.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDetails.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDetails.Location = New System.Drawing.Point(6, 245)
		Me.lblDetails.Name = "lblDetails"
		Me.lblDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDetails.Size = New System.Drawing.Size(389, 14)
		Me.lblDetails.TabIndex = 3
		Me.lblDetails.Text = "Details:"
		Me.lblDetails.Visible = False
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.AutoSize = True
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(477, 439)
		Me.Controls.Add(Me.Frame2)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(198, 224)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmProcessNow"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Save Attachments Now"
		Me.Frame2.ResumeLayout(False)
		Me.Picture1.ResumeLayout(False)
		CType(Me.lstFolderName, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame1.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents cmdProcessNow As C1.Win.C1Input.C1Button
	Friend WithEvents lstFolderName As C1.Win.C1List.C1List
	Friend WithEvents cmdMultiFolder As C1.Win.C1Input.C1Button
	Friend WithEvents cmdSingleFolder As C1.Win.C1Input.C1Button
	Friend WithEvents cmdOK As C1.Win.C1Input.C1Button
	Friend WithEvents cmdCancel As C1.Win.C1Input.C1Button
#End Region 
End Class
