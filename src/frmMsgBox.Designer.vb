Partial Friend Class frmMsgBox
#Region "Windows Form Designer generated code "
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents Timer1 As System.Windows.Forms.Timer
	Public WithEvents picInformation As System.Windows.Forms.PictureBox
	Public WithEvents picWarning As System.Windows.Forms.PictureBox
	Public WithEvents picCritical As System.Windows.Forms.PictureBox
	Public WithEvents cmdComments As System.Windows.Forms.Button
	Public WithEvents cmdOk As System.Windows.Forms.Button
	Public WithEvents cmdDetails As System.Windows.Forms.Button
	Public WithEvents imgErrorType As System.Windows.Forms.PictureBox
	Public WithEvents Label1 As System.Windows.Forms.Label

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
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager
		resources = New System.ComponentModel.ComponentResourceManager(GetType(frmMsgBox))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Timer1 = New System.Windows.Forms.Timer(components)
		Me.picInformation = New System.Windows.Forms.PictureBox
		Me.picWarning = New System.Windows.Forms.PictureBox
		Me.picCritical = New System.Windows.Forms.PictureBox
		Me.cmdComments = New System.Windows.Forms.Button
		Me.cmdOk = New System.Windows.Forms.Button
		Me.cmdDetails = New System.Windows.Forms.Button
		Me.imgErrorType = New System.Windows.Forms.PictureBox
		Me.Label1 = New System.Windows.Forms.Label
		CType(Me.picInformation, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picWarning, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picCritical, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.imgErrorType, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Timer1
		'
		Me.Timer1.Enabled = True
		'
		'picInformation
		'
		Me.picInformation.BackColor = System.Drawing.SystemColors.Control
		Me.picInformation.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picInformation.Cursor = System.Windows.Forms.Cursors.Default
		Me.picInformation.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picInformation.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picInformation.Image = CType(resources.GetObject("picInformation.Image"), System.Drawing.Image)
		Me.picInformation.Location = New System.Drawing.Point(105, 84)
		Me.picInformation.Name = "picInformation"
		Me.picInformation.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picInformation.Size = New System.Drawing.Size(45, 41)
		Me.picInformation.TabIndex = 6
		Me.picInformation.TabStop = False
		Me.picInformation.Visible = False
		'
		'picWarning
		'
		Me.picWarning.BackColor = System.Drawing.SystemColors.Control
		Me.picWarning.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picWarning.Cursor = System.Windows.Forms.Cursors.Default
		Me.picWarning.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picWarning.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picWarning.Image = CType(resources.GetObject("picWarning.Image"), System.Drawing.Image)
		Me.picWarning.Location = New System.Drawing.Point(53, 84)
		Me.picWarning.Name = "picWarning"
		Me.picWarning.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picWarning.Size = New System.Drawing.Size(49, 41)
		Me.picWarning.TabIndex = 5
		Me.picWarning.TabStop = False
		Me.picWarning.Visible = False
		'
		'picCritical
		'
		Me.picCritical.BackColor = System.Drawing.SystemColors.Control
		Me.picCritical.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picCritical.Cursor = System.Windows.Forms.Cursors.Default
		Me.picCritical.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picCritical.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picCritical.Image = CType(resources.GetObject("picCritical.Image"), System.Drawing.Image)
		Me.picCritical.Location = New System.Drawing.Point(1, 83)
		Me.picCritical.Name = "picCritical"
		Me.picCritical.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picCritical.Size = New System.Drawing.Size(49, 44)
		Me.picCritical.TabIndex = 4
		Me.picCritical.TabStop = False
		Me.picCritical.Visible = False
		'
		'cmdComments
		'
		Me.cmdComments.BackColor = System.Drawing.SystemColors.Control
		Me.cmdComments.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdComments.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdComments.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdComments.Location = New System.Drawing.Point(232, 144)
		Me.cmdComments.Name = "cmdComments"
		Me.cmdComments.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdComments.Size = New System.Drawing.Size(102, 25)
		Me.cmdComments.TabIndex = 2
		Me.cmdComments.Text = "&Comments"
		Me.cmdComments.UseVisualStyleBackColor = False
		'
		'cmdOk
		'
		Me.cmdOk.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOk.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOk.Location = New System.Drawing.Point(344, 144)
		Me.cmdOk.Name = "cmdOk"
		Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOk.Size = New System.Drawing.Size(70, 25)
		Me.cmdOk.TabIndex = 0
		Me.cmdOk.Text = "&OK"
		Me.cmdOk.UseVisualStyleBackColor = False
		'
		'cmdDetails
		'
		Me.cmdDetails.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDetails.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDetails.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdDetails.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDetails.Location = New System.Drawing.Point(120, 144)
		Me.cmdDetails.Name = "cmdDetails"
		Me.cmdDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDetails.Size = New System.Drawing.Size(102, 25)
		Me.cmdDetails.TabIndex = 1
		Me.cmdDetails.Text = "&Details"
		Me.cmdDetails.UseVisualStyleBackColor = False
		'
		'imgErrorType
		'
		Me.imgErrorType.Cursor = System.Windows.Forms.Cursors.Default
		Me.imgErrorType.Location = New System.Drawing.Point(8, 8)
		Me.imgErrorType.Name = "imgErrorType"
		Me.imgErrorType.Size = New System.Drawing.Size(40, 40)
		Me.imgErrorType.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
		Me.imgErrorType.TabIndex = 7
		Me.imgErrorType.TabStop = False
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(64, 24)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(289, 89)
		Me.Label1.TabIndex = 3
		Me.Label1.Text = "Label1"
		'
		'frmMsgBox
		'
		Me.AcceptButton = Me.cmdOk
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 15)
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(419, 185)
		Me.ControlBox = False
		Me.Controls.Add(Me.picInformation)
		Me.Controls.Add(Me.picWarning)
		Me.Controls.Add(Me.picCritical)
		Me.Controls.Add(Me.cmdComments)
		Me.Controls.Add(Me.cmdOk)
		Me.Controls.Add(Me.cmdDetails)
		Me.Controls.Add(Me.imgErrorType)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(210, 131)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmMsgBox"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Error"
		CType(Me.picInformation, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picWarning, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picCritical, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.imgErrorType, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
