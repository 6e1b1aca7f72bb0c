Partial Class frmOtherMasters
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.Container
	Friend WithEvents gbOtherMasters As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents lblComboLabel As System.Windows.Forms.Label
	Friend WithEvents cmbMasterValues As System.Windows.Forms.ComboBox
	Friend WithEvents lblTextLabel As System.Windows.Forms.Label
	Friend WithEvents gbMasterTitle As System.Windows.Forms.GroupBox
	Friend WithEvents btnSave As System.Windows.Forms.Button
	Friend WithEvents txtNewValue As System.Windows.Forms.TextBox
	Friend WithEvents btnClose As System.Windows.Forms.Button
	Friend WithEvents btnDelete As System.Windows.Forms.Button
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Friend WithEvents OtherMastersHelp As System.Windows.Forms.HelpProvider
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOtherMasters))
		Me.gbOtherMasters = New System.Windows.Forms.GroupBox
		Me.txtNewValue = New System.Windows.Forms.TextBox
		Me.lblTextLabel = New System.Windows.Forms.Label
		Me.cmbMasterValues = New System.Windows.Forms.ComboBox
		Me.lblComboLabel = New System.Windows.Forms.Label
		Me.gbMasterTitle = New System.Windows.Forms.GroupBox
		Me.GroupBox2 = New System.Windows.Forms.GroupBox
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.btnClose = New System.Windows.Forms.Button
		Me.btnDelete = New System.Windows.Forms.Button
		Me.btnSave = New System.Windows.Forms.Button
		Me.OtherMastersHelp = New System.Windows.Forms.HelpProvider
		Me.gbOtherMasters.SuspendLayout()
		Me.gbMasterTitle.SuspendLayout()
		Me.GroupBox1.SuspendLayout()
		Me.SuspendLayout()
		'
		'gbOtherMasters
		'
		Me.gbOtherMasters.Controls.Add(Me.txtNewValue)
		Me.gbOtherMasters.Controls.Add(Me.lblTextLabel)
		Me.gbOtherMasters.Controls.Add(Me.cmbMasterValues)
		Me.gbOtherMasters.Controls.Add(Me.lblComboLabel)
		Me.gbOtherMasters.Controls.Add(Me.gbMasterTitle)
		Me.gbOtherMasters.Controls.Add(Me.GroupBox1)
		Me.gbOtherMasters.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.gbOtherMasters.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.gbOtherMasters.Location = New System.Drawing.Point(280, 184)
		Me.gbOtherMasters.Name = "gbOtherMasters"
		Me.gbOtherMasters.Size = New System.Drawing.Size(417, 160)
		Me.gbOtherMasters.TabIndex = 0
		Me.gbOtherMasters.TabStop = False
		'
		'txtNewValue
		'
		Me.txtNewValue.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtNewValue.Location = New System.Drawing.Point(168, 66)
		Me.txtNewValue.Name = "txtNewValue"
		Me.txtNewValue.Size = New System.Drawing.Size(232, 23)
		Me.txtNewValue.TabIndex = 4
		'
		'lblTextLabel
		'
		Me.lblTextLabel.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTextLabel.Location = New System.Drawing.Point(16, 69)
		Me.lblTextLabel.Name = "lblTextLabel"
		Me.lblTextLabel.Size = New System.Drawing.Size(128, 17)
		Me.lblTextLabel.TabIndex = 3
		Me.lblTextLabel.Text = "New Value"
		'
		'cmbMasterValues
		'
		Me.cmbMasterValues.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbMasterValues.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbMasterValues.Location = New System.Drawing.Point(168, 32)
		Me.cmbMasterValues.Name = "cmbMasterValues"
		Me.cmbMasterValues.Size = New System.Drawing.Size(232, 26)
		Me.cmbMasterValues.TabIndex = 2
		'
		'lblComboLabel
		'
		Me.lblComboLabel.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblComboLabel.Location = New System.Drawing.Point(16, 33)
		Me.lblComboLabel.Name = "lblComboLabel"
		Me.lblComboLabel.Size = New System.Drawing.Size(128, 24)
		Me.lblComboLabel.TabIndex = 1
		Me.lblComboLabel.Text = "Reproducible Status"
		'
		'gbMasterTitle
		'
		Me.gbMasterTitle.Controls.Add(Me.GroupBox2)
		Me.gbMasterTitle.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.gbMasterTitle.Location = New System.Drawing.Point(0, 0)
		Me.gbMasterTitle.Name = "gbMasterTitle"
		Me.gbMasterTitle.Size = New System.Drawing.Size(416, 104)
		Me.gbMasterTitle.TabIndex = 0
		Me.gbMasterTitle.TabStop = False
		'
		'GroupBox2
		'
		Me.GroupBox2.Location = New System.Drawing.Point(155, 0)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Size = New System.Drawing.Size(261, 104)
		Me.GroupBox2.TabIndex = 0
		Me.GroupBox2.TabStop = False
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.btnClose)
		Me.GroupBox1.Controls.Add(Me.btnDelete)
		Me.GroupBox1.Controls.Add(Me.btnSave)
		Me.GroupBox1.Location = New System.Drawing.Point(0, 96)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(416, 64)
		Me.GroupBox1.TabIndex = 5
		Me.GroupBox1.TabStop = False
		'
		'btnClose
		'
		Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnClose.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnClose.Location = New System.Drawing.Point(272, 23)
		Me.btnClose.Name = "btnClose"
		Me.btnClose.Size = New System.Drawing.Size(112, 27)
		Me.btnClose.TabIndex = 8
		Me.btnClose.Text = "&Close"
		'
		'btnDelete
		'
		Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnDelete.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnDelete.Location = New System.Drawing.Point(152, 23)
		Me.btnDelete.Name = "btnDelete"
		Me.btnDelete.Size = New System.Drawing.Size(112, 27)
		Me.btnDelete.TabIndex = 7
		Me.btnDelete.Text = "&Delete"
		'
		'btnSave
		'
		Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnSave.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnSave.Location = New System.Drawing.Point(32, 24)
		Me.btnSave.Name = "btnSave"
		Me.btnSave.Size = New System.Drawing.Size(112, 27)
		Me.btnSave.TabIndex = 6
		Me.btnSave.Text = "&Save"
		'
		'OtherMastersHelp
		'
		Me.OtherMastersHelp.HelpNamespace = System.IO.Path.Combine(System.Windows.Forms.Application.StartupPath, "BugTrail.chm")
		'
		'frmOtherMasters
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
		Me.ClientSize = New System.Drawing.Size(1018, 624)
		Me.Controls.Add(Me.gbOtherMasters)
		Me.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
		Me.OtherMastersHelp.SetHelpKeyword(Me, "Masters\Soltazo_Other_Masters.htm")
		Me.OtherMastersHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
		Me.KeyPreview = True
		Me.Name = "frmOtherMasters"
		Me.OtherMastersHelp.SetShowHelp(Me, True)
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Other Masters - "
		Me.gbOtherMasters.ResumeLayout(False)
		Me.gbOtherMasters.PerformLayout()
		Me.gbMasterTitle.ResumeLayout(False)
		Me.GroupBox1.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
End Class
