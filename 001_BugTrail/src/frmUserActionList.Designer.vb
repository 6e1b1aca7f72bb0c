Partial Class frmUserActionList

	'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.Container

	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents dgInfoItems As System.Windows.Forms.DataGrid
	Friend WithEvents dgActionItems As System.Windows.Forms.DataGrid
	Friend WithEvents cntmUserActionList As System.Windows.Forms.ContextMenu
	Friend WithEvents cntmUserInfoList As System.Windows.Forms.ContextMenu
    Friend WithEvents gbUserActionList As System.Windows.Forms.GroupBox
    Friend WithEvents btnActionDL As System.Windows.Forms.Button
    Friend WithEvents blnActionSC As System.Windows.Forms.Button
    Friend WithEvents btnInfoDL As System.Windows.Forms.Button
    Friend WithEvents btnInfoSC As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnDelAll As System.Windows.Forms.Button
    Friend WithEvents btnDelSelected As System.Windows.Forms.Button
    Friend WithEvents UALHelp As System.Windows.Forms.HelpProvider

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer. 
	'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.gbUserActionList = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnActionDL = New System.Windows.Forms.Button()
        Me.blnActionSC = New System.Windows.Forms.Button()
        Me.btnDelAll = New System.Windows.Forms.Button()
        Me.btnDelSelected = New System.Windows.Forms.Button()
        Me.btnInfoDL = New System.Windows.Forms.Button()
        Me.btnInfoSC = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dgInfoItems = New System.Windows.Forms.DataGrid()
        Me.dgActionItems = New System.Windows.Forms.DataGrid()
        Me.cntmUserActionList = New System.Windows.Forms.ContextMenu()
        Me.cntmUserInfoList = New System.Windows.Forms.ContextMenu()
        Me.UALHelp = New System.Windows.Forms.HelpProvider()
        Me.gbUserActionList.SuspendLayout()
        CType(Me.dgInfoItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgActionItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbUserActionList
        '
        Me.gbUserActionList.Controls.Add(Me.Label1)
        Me.gbUserActionList.Controls.Add(Me.btnClose)
        Me.gbUserActionList.Controls.Add(Me.btnActionDL)
        Me.gbUserActionList.Controls.Add(Me.blnActionSC)
        Me.gbUserActionList.Controls.Add(Me.btnDelAll)
        Me.gbUserActionList.Controls.Add(Me.btnDelSelected)
        Me.gbUserActionList.Controls.Add(Me.btnInfoDL)
        Me.gbUserActionList.Controls.Add(Me.btnInfoSC)
        Me.gbUserActionList.Controls.Add(Me.Label2)
        Me.gbUserActionList.Controls.Add(Me.dgInfoItems)
        Me.gbUserActionList.Controls.Add(Me.dgActionItems)
        Me.gbUserActionList.Location = New System.Drawing.Point(8, 8)
        Me.gbUserActionList.Name = "gbUserActionList"
        Me.gbUserActionList.Size = New System.Drawing.Size(880, 592)
        Me.gbUserActionList.TabIndex = 0
        Me.gbUserActionList.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 18)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Action Items"
        '
        'btnClose
        '
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClose.Location = New System.Drawing.Point(688, 544)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(184, 32)
        Me.btnClose.TabIndex = 8
        Me.btnClose.Text = "&Close"
        '
        'btnActionDL
        '
        Me.btnActionDL.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnActionDL.Location = New System.Drawing.Point(688, 160)
        Me.btnActionDL.Name = "btnActionDL"
        Me.btnActionDL.Size = New System.Drawing.Size(184, 32)
        Me.btnActionDL.TabIndex = 2
        Me.btnActionDL.Text = "Defect Details"
        '
        'blnActionSC
        '
        Me.blnActionSC.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.blnActionSC.Location = New System.Drawing.Point(688, 128)
        Me.blnActionSC.Name = "blnActionSC"
        Me.blnActionSC.Size = New System.Drawing.Size(184, 32)
        Me.blnActionSC.TabIndex = 1
        Me.blnActionSC.Text = "Change Status"
        '
        'btnDelAll
        '
        Me.btnDelAll.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDelAll.Location = New System.Drawing.Point(688, 472)
        Me.btnDelAll.Name = "btnDelAll"
        Me.btnDelAll.Size = New System.Drawing.Size(184, 32)
        Me.btnDelAll.TabIndex = 7
        Me.btnDelAll.Text = "Delete All Info Items"
        '
        'btnDelSelected
        '
        Me.btnDelSelected.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDelSelected.Location = New System.Drawing.Point(688, 440)
        Me.btnDelSelected.Name = "btnDelSelected"
        Me.btnDelSelected.Size = New System.Drawing.Size(184, 32)
        Me.btnDelSelected.TabIndex = 6
        Me.btnDelSelected.Text = "Delete Selected Info Items"
        '
        'btnInfoDL
        '
        Me.btnInfoDL.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnInfoDL.Location = New System.Drawing.Point(688, 408)
        Me.btnInfoDL.Name = "btnInfoDL"
        Me.btnInfoDL.Size = New System.Drawing.Size(184, 32)
        Me.btnInfoDL.TabIndex = 5
        Me.btnInfoDL.Text = "Defect Details"
        '
        'btnInfoSC
        '
        Me.btnInfoSC.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnInfoSC.Location = New System.Drawing.Point(688, 376)
        Me.btnInfoSC.Name = "btnInfoSC"
        Me.btnInfoSC.Size = New System.Drawing.Size(184, 32)
        Me.btnInfoSC.TabIndex = 4
        Me.btnInfoSC.Text = "Change Status"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 304)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(114, 18)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Information Items"
        '
        'dgInfoItems
        '
        Me.dgInfoItems.CaptionVisible = False
        Me.dgInfoItems.DataMember = ""
        Me.dgInfoItems.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgInfoItems.Location = New System.Drawing.Point(0, 328)
        Me.dgInfoItems.Name = "dgInfoItems"
        Me.dgInfoItems.ReadOnly = True
        Me.dgInfoItems.Size = New System.Drawing.Size(680, 248)
        Me.dgInfoItems.TabIndex = 3
        '
        'dgActionItems
        '
        Me.dgActionItems.CaptionVisible = False
        Me.dgActionItems.DataMember = ""
        Me.dgActionItems.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgActionItems.Location = New System.Drawing.Point(0, 40)
        Me.dgActionItems.Name = "dgActionItems"
        Me.dgActionItems.ReadOnly = True
        Me.dgActionItems.Size = New System.Drawing.Size(680, 264)
        Me.dgActionItems.TabIndex = 0
        '
        'UALHelp
        '
        Me.UALHelp.HelpNamespace = "BugTrail.chm"
        '
        'frmUserActionList
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(888, 600)
        Me.Controls.Add(Me.gbUserActionList)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.UALHelp.SetHelpKeyword(Me, "Defects\Soltazo_User_Action_List.htm")
        Me.UALHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.KeyPreview = True
        Me.Name = "frmUserActionList"
        Me.UALHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "User Action List"
        Me.gbUserActionList.ResumeLayout(False)
        Me.gbUserActionList.PerformLayout()
        CType(Me.dgInfoItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgActionItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
