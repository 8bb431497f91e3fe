<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmMain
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
	Public WithEvents txtCurrent As System.Windows.Forms.TextBox
	Public WithEvents cmbLicense As System.Windows.Forms.ComboBox
    Public WithEvents cmdHelp As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents OKButton As System.Windows.Forms.Button
    Public WithEvents lblCurrent As System.Windows.Forms.Label
    Public WithEvents lblLicense As System.Windows.Forms.Label
    Public WithEvents Image1 As System.Windows.Forms.PictureBox
    Public WithEvents Line1 As System.Windows.Forms.Label
    Public WithEvents Line2 As System.Windows.Forms.Label

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()

		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.txtCurrent = New System.Windows.Forms.TextBox
		Me.cmbLicense = New System.Windows.Forms.ComboBox
		Me.cmdHelp = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.OKButton = New System.Windows.Forms.Button
		Me.lblCurrent = New System.Windows.Forms.Label
		Me.lblLicense = New System.Windows.Forms.Label
		Me.Image1 = New System.Windows.Forms.PictureBox
		Me.Line1 = New System.Windows.Forms.Label
		Me.Line2 = New System.Windows.Forms.Label
		CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me.txtCurrent.AcceptsReturn = True
		Me.txtCurrent.BackColor = System.Drawing.SystemColors.Window
		Me.txtCurrent.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCurrent.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtCurrent.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCurrent.Location = New System.Drawing.Point(245, 139)
		Me.txtCurrent.MaxLength = 0
		Me.txtCurrent.Name = "txtCurrent"
		Me.txtCurrent.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCurrent.Size = New System.Drawing.Size(267, 21)
		Me.txtCurrent.TabIndex = 3
		Me.txtCurrent.Text = "Text1"
		Me.cmbLicense.BackColor = System.Drawing.SystemColors.Window
		Me.cmbLicense.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbLicense.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbLicense.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbLicense.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbLicense.Location = New System.Drawing.Point(245, 108)
		Me.cmbLicense.Name = "cmbLicense"
		Me.cmbLicense.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbLicense.Size = New System.Drawing.Size(267, 24)
		Me.cmbLicense.TabIndex = 1
		Me.cmdHelp.BackColor = System.Drawing.SystemColors.Control
		Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdHelp.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdHelp.Location = New System.Drawing.Point(8, 324)
		Me.cmdHelp.Name = "cmdHelp"
		Me.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdHelp.Size = New System.Drawing.Size(73, 21)
		Me.cmdHelp.TabIndex = 4
		Me.cmdHelp.Text = "&help"
		Me.cmdHelp.UseVisualStyleBackColor = False
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(438, 324)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(73, 21)
		Me.cmdCancel.TabIndex = 6
		Me.cmdCancel.Text = "&cancel"
		Me.cmdCancel.UseVisualStyleBackColor = False
		Me.OKButton.BackColor = System.Drawing.SystemColors.Control
		Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
		Me.OKButton.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OKButton.Location = New System.Drawing.Point(347, 324)
		Me.OKButton.Name = "OKButton"
		Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OKButton.Size = New System.Drawing.Size(73, 21)
		Me.OKButton.TabIndex = 5
		Me.OKButton.Text = "&ok"
		Me.OKButton.UseVisualStyleBackColor = False
		Me.lblCurrent.BackColor = System.Drawing.SystemColors.Control
		Me.lblCurrent.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCurrent.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCurrent.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCurrent.Location = New System.Drawing.Point(131, 143)
		Me.lblCurrent.Name = "lblCurrent"
		Me.lblCurrent.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCurrent.Size = New System.Drawing.Size(106, 13)
		Me.lblCurrent.TabIndex = 2
		Me.lblCurrent.Text = "current license"
		Me.lblCurrent.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblLicense.BackColor = System.Drawing.SystemColors.Control
		Me.lblLicense.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblLicense.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLicense.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblLicense.Location = New System.Drawing.Point(128, 112)
		Me.lblLicense.Name = "lblLicense"
		Me.lblLicense.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblLicense.Size = New System.Drawing.Size(109, 13)
		Me.lblLicense.TabIndex = 0
		Me.lblLicense.Text = "select a license"
		Me.lblLicense.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Image1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Image1.Location = New System.Drawing.Point(8, 17)
		Me.Image1.Name = "Image1"
		Me.Image1.Size = New System.Drawing.Size(121, 278)
		Me.Image1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.Image1.TabIndex = 7
		Me.Image1.TabStop = False
		Me.Line1.BackColor = System.Drawing.SystemColors.ControlDark
		Me.Line1.Location = New System.Drawing.Point(7, 312)
		Me.Line1.Name = "Line1"
		Me.Line1.Size = New System.Drawing.Size(502, 1)
		Me.Line1.TabIndex = 8
		Me.Line2.BackColor = System.Drawing.SystemColors.ControlLight
		Me.Line2.Location = New System.Drawing.Point(7, 313)
		Me.Line2.Name = "Line2"
		Me.Line2.Size = New System.Drawing.Size(502, 1)
		Me.Line2.TabIndex = 9
		Me.AcceptButton = Me.OKButton
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(517, 357)
		Me.Controls.Add(txtCurrent)
		Me.Controls.Add(cmbLicense)
		Me.Controls.Add(cmdHelp)
		Me.Controls.Add(cmdCancel)
		Me.Controls.Add(OKButton)
		Me.Controls.Add(lblCurrent)
		Me.Controls.Add(lblLicense)
		Me.Controls.Add(Image1)
		Me.Controls.Add(Line1)
		Me.Controls.Add(Line2)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(2, 18)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmMain"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "set in code"
		CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
	End Sub
#End Region 
End Class
