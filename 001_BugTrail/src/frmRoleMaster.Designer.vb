Partial Class frmRoleMaster
    Inherits System.Windows.Forms.Form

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Friend WithEvents gbRoleMaster As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblRoleName As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbRoles As System.Windows.Forms.ComboBox
    Friend WithEvents txtRoleName As System.Windows.Forms.TextBox
    Friend WithEvents txtRemarks As System.Windows.Forms.TextBox
    Friend WithEvents lblFunction1 As System.Windows.Forms.Label
    Friend WithEvents cmbDNew As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents cmbMCust As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMConts As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMProjs As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMMods As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMProgs As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMPrios As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMSevs As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMReps As System.Windows.Forms.ComboBox
    Friend WithEvents cmbHR As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbOSPs As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbOPrefs As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmbRDA As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmbRDL As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmbMRoles As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmbMUsers As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmbMDSs As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cmbDTs As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents pnlRoleFunctions As System.Windows.Forms.Panel
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents RolesHelp As System.Windows.Forms.HelpProvider
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.gbRoleMaster = New System.Windows.Forms.GroupBox()
        Me.pnlRoleFunctions = New System.Windows.Forms.Panel()
        Me.cmbHR = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbOSPs = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmbOPrefs = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmbRDA = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmbRDL = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmbMRoles = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmbMUsers = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cmbMDSs = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cmbDTs = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbMReps = New System.Windows.Forms.ComboBox()
        Me.cmbMSevs = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbMPrios = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbMProgs = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbMMods = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbMProjs = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbMConts = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbMCust = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbDNew = New System.Windows.Forms.ComboBox()
        Me.lblFunction1 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtRemarks = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtRoleName = New System.Windows.Forms.TextBox()
        Me.cmbRoles = New System.Windows.Forms.ComboBox()
        Me.lblRoleName = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RolesHelp = New System.Windows.Forms.HelpProvider()
        Me.gbRoleMaster.SuspendLayout()
        Me.pnlRoleFunctions.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbRoleMaster
        '
        Me.gbRoleMaster.Controls.Add(Me.pnlRoleFunctions)
        Me.gbRoleMaster.Controls.Add(Me.GroupBox3)
        Me.gbRoleMaster.Controls.Add(Me.GroupBox2)
        Me.gbRoleMaster.Controls.Add(Me.GroupBox1)
        Me.gbRoleMaster.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.gbRoleMaster.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbRoleMaster.Location = New System.Drawing.Point(56, 24)
        Me.gbRoleMaster.Name = "gbRoleMaster"
        Me.gbRoleMaster.Size = New System.Drawing.Size(656, 456)
        Me.gbRoleMaster.TabIndex = 0
        Me.gbRoleMaster.TabStop = False
        '
        'pnlRoleFunctions
        '
        Me.pnlRoleFunctions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlRoleFunctions.Controls.Add(Me.cmbHR)
        Me.pnlRoleFunctions.Controls.Add(Me.Label10)
        Me.pnlRoleFunctions.Controls.Add(Me.cmbOSPs)
        Me.pnlRoleFunctions.Controls.Add(Me.Label11)
        Me.pnlRoleFunctions.Controls.Add(Me.cmbOPrefs)
        Me.pnlRoleFunctions.Controls.Add(Me.Label12)
        Me.pnlRoleFunctions.Controls.Add(Me.cmbRDA)
        Me.pnlRoleFunctions.Controls.Add(Me.Label13)
        Me.pnlRoleFunctions.Controls.Add(Me.cmbRDL)
        Me.pnlRoleFunctions.Controls.Add(Me.Label14)
        Me.pnlRoleFunctions.Controls.Add(Me.cmbMRoles)
        Me.pnlRoleFunctions.Controls.Add(Me.Label15)
        Me.pnlRoleFunctions.Controls.Add(Me.cmbMUsers)
        Me.pnlRoleFunctions.Controls.Add(Me.Label16)
        Me.pnlRoleFunctions.Controls.Add(Me.cmbMDSs)
        Me.pnlRoleFunctions.Controls.Add(Me.Label17)
        Me.pnlRoleFunctions.Controls.Add(Me.cmbDTs)
        Me.pnlRoleFunctions.Controls.Add(Me.Label18)
        Me.pnlRoleFunctions.Controls.Add(Me.Label9)
        Me.pnlRoleFunctions.Controls.Add(Me.cmbMReps)
        Me.pnlRoleFunctions.Controls.Add(Me.cmbMSevs)
        Me.pnlRoleFunctions.Controls.Add(Me.Label8)
        Me.pnlRoleFunctions.Controls.Add(Me.cmbMPrios)
        Me.pnlRoleFunctions.Controls.Add(Me.Label7)
        Me.pnlRoleFunctions.Controls.Add(Me.cmbMProgs)
        Me.pnlRoleFunctions.Controls.Add(Me.Label6)
        Me.pnlRoleFunctions.Controls.Add(Me.cmbMMods)
        Me.pnlRoleFunctions.Controls.Add(Me.Label5)
        Me.pnlRoleFunctions.Controls.Add(Me.cmbMProjs)
        Me.pnlRoleFunctions.Controls.Add(Me.Label4)
        Me.pnlRoleFunctions.Controls.Add(Me.cmbMConts)
        Me.pnlRoleFunctions.Controls.Add(Me.Label3)
        Me.pnlRoleFunctions.Controls.Add(Me.cmbMCust)
        Me.pnlRoleFunctions.Controls.Add(Me.Label2)
        Me.pnlRoleFunctions.Controls.Add(Me.cmbDNew)
        Me.pnlRoleFunctions.Controls.Add(Me.lblFunction1)
        Me.pnlRoleFunctions.Controls.Add(Me.GroupBox4)
        Me.pnlRoleFunctions.Location = New System.Drawing.Point(0, 96)
        Me.pnlRoleFunctions.Name = "pnlRoleFunctions"
        Me.pnlRoleFunctions.Size = New System.Drawing.Size(656, 296)
        Me.pnlRoleFunctions.TabIndex = 2
        '
        'cmbHR
        '
        Me.cmbHR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHR.Items.AddRange(New Object() {"None", "View", "Full"})
        Me.cmbHR.Location = New System.Drawing.Point(520, 258)
        Me.cmbHR.Name = "cmbHR"
        Me.cmbHR.Size = New System.Drawing.Size(128, 26)
        Me.cmbHR.TabIndex = 53
        Me.cmbHR.Tag = "Help-Registration"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Location = New System.Drawing.Point(336, 260)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(176, 22)
        Me.Label10.TabIndex = 52
        Me.Label10.Text = "Help-Registration"
        '
        'cmbOSPs
        '
        Me.cmbOSPs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOSPs.Items.AddRange(New Object() {"None", "View", "Full"})
        Me.cmbOSPs.Location = New System.Drawing.Point(520, 227)
        Me.cmbOSPs.Name = "cmbOSPs"
        Me.cmbOSPs.Size = New System.Drawing.Size(128, 26)
        Me.cmbOSPs.TabIndex = 51
        Me.cmbOSPs.Tag = "Options-SystemParameters"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.Location = New System.Drawing.Point(336, 229)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(176, 22)
        Me.Label11.TabIndex = 50
        Me.Label11.Text = "Options-System Parameters"
        '
        'cmbOPrefs
        '
        Me.cmbOPrefs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOPrefs.Items.AddRange(New Object() {"None", "View", "Full"})
        Me.cmbOPrefs.Location = New System.Drawing.Point(520, 196)
        Me.cmbOPrefs.Name = "cmbOPrefs"
        Me.cmbOPrefs.Size = New System.Drawing.Size(128, 26)
        Me.cmbOPrefs.TabIndex = 49
        Me.cmbOPrefs.Tag = "Options-Preferences"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Location = New System.Drawing.Point(336, 198)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(176, 22)
        Me.Label12.TabIndex = 48
        Me.Label12.Text = "Options-Preferences"
        '
        'cmbRDA
        '
        Me.cmbRDA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRDA.Items.AddRange(New Object() {"None", "View", "Full"})
        Me.cmbRDA.Location = New System.Drawing.Point(520, 165)
        Me.cmbRDA.Name = "cmbRDA"
        Me.cmbRDA.Size = New System.Drawing.Size(128, 26)
        Me.cmbRDA.TabIndex = 47
        Me.cmbRDA.Tag = "Reports-Analysis"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Location = New System.Drawing.Point(336, 167)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(176, 22)
        Me.Label13.TabIndex = 46
        Me.Label13.Text = "Reports-Analysis"
        '
        'cmbRDL
        '
        Me.cmbRDL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRDL.Items.AddRange(New Object() {"None", "View", "Full"})
        Me.cmbRDL.Location = New System.Drawing.Point(520, 134)
        Me.cmbRDL.Name = "cmbRDL"
        Me.cmbRDL.Size = New System.Drawing.Size(128, 26)
        Me.cmbRDL.TabIndex = 45
        Me.cmbRDL.Tag = "Reports-DefectList"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.Location = New System.Drawing.Point(336, 136)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(176, 22)
        Me.Label14.TabIndex = 44
        Me.Label14.Text = "Reports-Defect List"
        '
        'cmbMRoles
        '
        Me.cmbMRoles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMRoles.Items.AddRange(New Object() {"None", "View", "Full"})
        Me.cmbMRoles.Location = New System.Drawing.Point(520, 103)
        Me.cmbMRoles.Name = "cmbMRoles"
        Me.cmbMRoles.Size = New System.Drawing.Size(128, 26)
        Me.cmbMRoles.TabIndex = 43
        Me.cmbMRoles.Tag = "Masters-RoleMaster"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label15.Location = New System.Drawing.Point(336, 105)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(176, 22)
        Me.Label15.TabIndex = 42
        Me.Label15.Text = "Masters-Role Master"
        '
        'cmbMUsers
        '
        Me.cmbMUsers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMUsers.Items.AddRange(New Object() {"None", "View", "Full"})
        Me.cmbMUsers.Location = New System.Drawing.Point(520, 72)
        Me.cmbMUsers.Name = "cmbMUsers"
        Me.cmbMUsers.Size = New System.Drawing.Size(128, 26)
        Me.cmbMUsers.TabIndex = 41
        Me.cmbMUsers.Tag = "Masters-UserMaster"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label16.Location = New System.Drawing.Point(336, 74)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(176, 22)
        Me.Label16.TabIndex = 40
        Me.Label16.Text = "Masters-User Master"
        '
        'cmbMDSs
        '
        Me.cmbMDSs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMDSs.Items.AddRange(New Object() {"None", "View", "Full"})
        Me.cmbMDSs.Location = New System.Drawing.Point(520, 41)
        Me.cmbMDSs.Name = "cmbMDSs"
        Me.cmbMDSs.Size = New System.Drawing.Size(128, 26)
        Me.cmbMDSs.TabIndex = 39
        Me.cmbMDSs.Tag = "Masters-DefectStatus"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label17.Location = New System.Drawing.Point(336, 43)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(176, 22)
        Me.Label17.TabIndex = 38
        Me.Label17.Text = "Masters-Defect Status"
        '
        'cmbDTs
        '
        Me.cmbDTs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDTs.Items.AddRange(New Object() {"None", "View", "Full"})
        Me.cmbDTs.Location = New System.Drawing.Point(520, 10)
        Me.cmbDTs.Name = "cmbDTs"
        Me.cmbDTs.Size = New System.Drawing.Size(128, 26)
        Me.cmbDTs.TabIndex = 37
        Me.cmbDTs.Tag = "Masters-DefectTypes"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label18.Location = New System.Drawing.Point(336, 12)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(176, 22)
        Me.Label18.TabIndex = 36
        Me.Label18.Text = "Masters-Defect Types"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label9.Location = New System.Drawing.Point(8, 258)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(176, 22)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Masters-Reproducible Types"
        '
        'cmbMReps
        '
        Me.cmbMReps.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMReps.Items.AddRange(New Object() {"None", "View", "Full"})
        Me.cmbMReps.Location = New System.Drawing.Point(192, 256)
        Me.cmbMReps.Name = "cmbMReps"
        Me.cmbMReps.Size = New System.Drawing.Size(128, 26)
        Me.cmbMReps.TabIndex = 17
        Me.cmbMReps.Tag = "Masters-Reproducibles"
        '
        'cmbMSevs
        '
        Me.cmbMSevs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMSevs.Items.AddRange(New Object() {"None", "View", "Full"})
        Me.cmbMSevs.Location = New System.Drawing.Point(192, 225)
        Me.cmbMSevs.Name = "cmbMSevs"
        Me.cmbMSevs.Size = New System.Drawing.Size(128, 26)
        Me.cmbMSevs.TabIndex = 15
        Me.cmbMSevs.Tag = "Masters-Severities"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label8.Location = New System.Drawing.Point(8, 227)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(176, 22)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Masters-Severities"
        '
        'cmbMPrios
        '
        Me.cmbMPrios.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMPrios.Items.AddRange(New Object() {"None", "View", "Full"})
        Me.cmbMPrios.Location = New System.Drawing.Point(192, 194)
        Me.cmbMPrios.Name = "cmbMPrios"
        Me.cmbMPrios.Size = New System.Drawing.Size(128, 26)
        Me.cmbMPrios.TabIndex = 13
        Me.cmbMPrios.Tag = "Masters-Priorities"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label7.Location = New System.Drawing.Point(8, 196)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(176, 22)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Masters-Priorities"
        '
        'cmbMProgs
        '
        Me.cmbMProgs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMProgs.Items.AddRange(New Object() {"None", "View", "Full"})
        Me.cmbMProgs.Location = New System.Drawing.Point(192, 163)
        Me.cmbMProgs.Name = "cmbMProgs"
        Me.cmbMProgs.Size = New System.Drawing.Size(128, 26)
        Me.cmbMProgs.TabIndex = 11
        Me.cmbMProgs.Tag = "Masters-Programs"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label6.Location = New System.Drawing.Point(8, 165)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(176, 22)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Masters-Programs"
        '
        'cmbMMods
        '
        Me.cmbMMods.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMMods.Items.AddRange(New Object() {"None", "View", "Full"})
        Me.cmbMMods.Location = New System.Drawing.Point(192, 132)
        Me.cmbMMods.Name = "cmbMMods"
        Me.cmbMMods.Size = New System.Drawing.Size(128, 26)
        Me.cmbMMods.TabIndex = 9
        Me.cmbMMods.Tag = "Masters-Modules"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label5.Location = New System.Drawing.Point(8, 134)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(176, 22)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Masters-Modules"
        '
        'cmbMProjs
        '
        Me.cmbMProjs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMProjs.Items.AddRange(New Object() {"None", "View", "Full"})
        Me.cmbMProjs.Location = New System.Drawing.Point(192, 101)
        Me.cmbMProjs.Name = "cmbMProjs"
        Me.cmbMProjs.Size = New System.Drawing.Size(128, 26)
        Me.cmbMProjs.TabIndex = 8
        Me.cmbMProjs.Tag = "Masters-Projects"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label4.Location = New System.Drawing.Point(8, 103)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(176, 22)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Masters-Projects"
        '
        'cmbMConts
        '
        Me.cmbMConts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMConts.Items.AddRange(New Object() {"None", "View", "Full"})
        Me.cmbMConts.Location = New System.Drawing.Point(192, 70)
        Me.cmbMConts.Name = "cmbMConts"
        Me.cmbMConts.Size = New System.Drawing.Size(128, 26)
        Me.cmbMConts.TabIndex = 7
        Me.cmbMConts.Tag = "Masters-Contacts"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.Location = New System.Drawing.Point(8, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(176, 22)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Masters-Contacts"
        '
        'cmbMCust
        '
        Me.cmbMCust.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMCust.Items.AddRange(New Object() {"None", "View", "Full"})
        Me.cmbMCust.Location = New System.Drawing.Point(192, 39)
        Me.cmbMCust.Name = "cmbMCust"
        Me.cmbMCust.Size = New System.Drawing.Size(128, 26)
        Me.cmbMCust.TabIndex = 6
        Me.cmbMCust.Tag = "Masters-Customers"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label2.Location = New System.Drawing.Point(8, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(176, 22)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Masters-Customers"
        '
        'cmbDNew
        '
        Me.cmbDNew.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDNew.Items.AddRange(New Object() {"None", "View", "Full"})
        Me.cmbDNew.Location = New System.Drawing.Point(192, 8)
        Me.cmbDNew.Name = "cmbDNew"
        Me.cmbDNew.Size = New System.Drawing.Size(128, 26)
        Me.cmbDNew.TabIndex = 5
        Me.cmbDNew.Tag = "Defects-New"
        '
        'lblFunction1
        '
        Me.lblFunction1.BackColor = System.Drawing.SystemColors.Control
        Me.lblFunction1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFunction1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblFunction1.Location = New System.Drawing.Point(8, 10)
        Me.lblFunction1.Name = "lblFunction1"
        Me.lblFunction1.Size = New System.Drawing.Size(176, 22)
        Me.lblFunction1.TabIndex = 0
        Me.lblFunction1.Text = "Defects-New"
        '
        'GroupBox4
        '
        Me.GroupBox4.Location = New System.Drawing.Point(328, -8)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(328, 304)
        Me.GroupBox4.TabIndex = 54
        Me.GroupBox4.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.txtRemarks)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox3.Location = New System.Drawing.Point(328, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(328, 97)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'Label19
        '
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(8, 8)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(104, 16)
        Me.Label19.TabIndex = 5
        Me.Label19.Text = "Remarks"
        '
        'txtRemarks
        '
        Me.txtRemarks.AcceptsReturn = True
        Me.txtRemarks.Location = New System.Drawing.Point(8, 24)
        Me.txtRemarks.Multiline = True
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRemarks.Size = New System.Drawing.Size(312, 56)
        Me.txtRemarks.TabIndex = 4
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnClose)
        Me.GroupBox2.Controls.Add(Me.btnDelete)
        Me.GroupBox2.Controls.Add(Me.btnSave)
        Me.GroupBox2.Location = New System.Drawing.Point(84, 392)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(488, 56)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        '
        'btnClose
        '
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClose.Location = New System.Drawing.Point(336, 16)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(136, 30)
        Me.btnClose.TabIndex = 56
        Me.btnClose.Text = "&Close"
        '
        'btnDelete
        '
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDelete.Location = New System.Drawing.Point(176, 16)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(136, 32)
        Me.btnDelete.TabIndex = 55
        Me.btnDelete.Text = "&Delete Role"
        '
        'btnSave
        '
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSave.Location = New System.Drawing.Point(16, 16)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(136, 30)
        Me.btnSave.TabIndex = 54
        Me.btnSave.Text = "&Save Role"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtRoleName)
        Me.GroupBox1.Controls.Add(Me.cmbRoles)
        Me.GroupBox1.Controls.Add(Me.lblRoleName)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(656, 97)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'txtRoleName
        '
        Me.txtRoleName.Location = New System.Drawing.Point(96, 56)
        Me.txtRoleName.Name = "txtRoleName"
        Me.txtRoleName.Size = New System.Drawing.Size(224, 23)
        Me.txtRoleName.TabIndex = 3
        '
        'cmbRoles
        '
        Me.cmbRoles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRoles.Location = New System.Drawing.Point(96, 24)
        Me.cmbRoles.Name = "cmbRoles"
        Me.cmbRoles.Size = New System.Drawing.Size(224, 26)
        Me.cmbRoles.TabIndex = 2
        '
        'lblRoleName
        '
        Me.lblRoleName.AutoSize = True
        Me.lblRoleName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRoleName.Location = New System.Drawing.Point(24, 58)
        Me.lblRoleName.Name = "lblRoleName"
        Me.lblRoleName.Size = New System.Drawing.Size(70, 18)
        Me.lblRoleName.TabIndex = 1
        Me.lblRoleName.Text = "Role Name"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(24, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Roles"
        '
        'RolesHelp
        '
        Me.RolesHelp.HelpNamespace = "BugTrail.chm"
        '
        'frmRoleMaster
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(1018, 624)
        Me.Controls.Add(Me.gbRoleMaster)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.RolesHelp.SetHelpKeyword(Me, "Masters\Soltazo_Roles.htm")
        Me.RolesHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.KeyPreview = True
        Me.Name = "frmRoleMaster"
        Me.RolesHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Roles Master"
        Me.gbRoleMaster.ResumeLayout(False)
        Me.pnlRoleFunctions.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
