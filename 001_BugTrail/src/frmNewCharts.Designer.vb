Partial Class frmNewCharts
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

    Friend WithEvents btnShowGraphs As System.Windows.Forms.Button
    Friend WithEvents gbDocument As System.Windows.Forms.GroupBox
    Friend WithEvents lblDefectStatus As System.Windows.Forms.Label
    Friend WithEvents cmbDefectStatus As System.Windows.Forms.ComboBox
    Friend WithEvents lblRaisedby As System.Windows.Forms.Label
    Friend WithEvents cmbRaisedby As System.Windows.Forms.ComboBox
    Friend WithEvents cmbReproducible As System.Windows.Forms.ComboBox
    Friend WithEvents lblReproducible As System.Windows.Forms.Label
    Friend WithEvents cmbDefectPriority As System.Windows.Forms.ComboBox
    Friend WithEvents lblDefectPriority As System.Windows.Forms.Label
    Friend WithEvents cmbDefectSeverity As System.Windows.Forms.ComboBox
    Friend WithEvents lblDefectseverity As System.Windows.Forms.Label
    Friend WithEvents lblDefecttype As System.Windows.Forms.Label
    Friend WithEvents cmbDefecttype As System.Windows.Forms.ComboBox
    Friend WithEvents dtpToDt As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblToDt As System.Windows.Forms.Label
    Friend WithEvents dtpFromDt As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblFromDt As System.Windows.Forms.Label
    Friend WithEvents lblProgram As System.Windows.Forms.Label
    Friend WithEvents cmbProgram As System.Windows.Forms.ComboBox
    Friend WithEvents lblModule As System.Windows.Forms.Label
    Friend WithEvents cmbModule As System.Windows.Forms.ComboBox
    Friend WithEvents lblProject As System.Windows.Forms.Label
    Friend WithEvents cmbProject As System.Windows.Forms.ComboBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents AnalysisHelp As System.Windows.Forms.HelpProvider
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblDTT10 As System.Windows.Forms.Label
    Friend WithEvents lblDTT9 As System.Windows.Forms.Label
    Friend WithEvents lblDTC10 As System.Windows.Forms.Label
    Friend WithEvents lblDTC9 As System.Windows.Forms.Label
    Friend WithEvents lblDTT8 As System.Windows.Forms.Label
    Friend WithEvents lblDTC8 As System.Windows.Forms.Label
    Friend WithEvents lblDTT7 As System.Windows.Forms.Label
    Friend WithEvents lblDTC7 As System.Windows.Forms.Label
    Friend WithEvents lblDTT6 As System.Windows.Forms.Label
    Friend WithEvents lblDTC6 As System.Windows.Forms.Label
    Friend WithEvents lblDTT5 As System.Windows.Forms.Label
    Friend WithEvents lblDTT4 As System.Windows.Forms.Label
    Friend WithEvents lblDTC5 As System.Windows.Forms.Label
    Friend WithEvents lblDTC4 As System.Windows.Forms.Label
    Friend WithEvents lblDTT3 As System.Windows.Forms.Label
    Friend WithEvents lblDTC3 As System.Windows.Forms.Label
    Friend WithEvents lblDTT2 As System.Windows.Forms.Label
    Friend WithEvents lblDTC2 As System.Windows.Forms.Label
    Friend WithEvents lblDTT1 As System.Windows.Forms.Label
    Friend WithEvents lblDTC1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents lblDST5 As System.Windows.Forms.Label
    Friend WithEvents lblDSC5 As System.Windows.Forms.Label
    Friend WithEvents lblDST4 As System.Windows.Forms.Label
    Friend WithEvents lblDSC4 As System.Windows.Forms.Label
    Friend WithEvents lblDST3 As System.Windows.Forms.Label
    Friend WithEvents lblDSC3 As System.Windows.Forms.Label
    Friend WithEvents lblDST2 As System.Windows.Forms.Label
    Friend WithEvents lblDSC2 As System.Windows.Forms.Label
    Friend WithEvents lblDST1 As System.Windows.Forms.Label
    Friend WithEvents lblDSC1 As System.Windows.Forms.Label
    Friend WithEvents lblDST10 As System.Windows.Forms.Label
    Friend WithEvents lblDSC10 As System.Windows.Forms.Label
    Friend WithEvents lblDST9 As System.Windows.Forms.Label
    Friend WithEvents lblDSC9 As System.Windows.Forms.Label
    Friend WithEvents lblDST8 As System.Windows.Forms.Label
    Friend WithEvents lblDSC8 As System.Windows.Forms.Label
    Friend WithEvents lblDST7 As System.Windows.Forms.Label
    Friend WithEvents lblDSC7 As System.Windows.Forms.Label
    Friend WithEvents lblDST6 As System.Windows.Forms.Label
    Friend WithEvents lblDSC6 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents lblSevT5 As System.Windows.Forms.Label
    Friend WithEvents lblSevC5 As System.Windows.Forms.Label
    Friend WithEvents lblSevT4 As System.Windows.Forms.Label
    Friend WithEvents lblSevC4 As System.Windows.Forms.Label
    Friend WithEvents lblSevT3 As System.Windows.Forms.Label
    Friend WithEvents lblSevC3 As System.Windows.Forms.Label
    Friend WithEvents lblSevT2 As System.Windows.Forms.Label
    Friend WithEvents lblSevC2 As System.Windows.Forms.Label
    Friend WithEvents lblSevT1 As System.Windows.Forms.Label
    Friend WithEvents lblSevC1 As System.Windows.Forms.Label
    Friend WithEvents lblSevT10 As System.Windows.Forms.Label
    Friend WithEvents lblSevC10 As System.Windows.Forms.Label
    Friend WithEvents lblSevT9 As System.Windows.Forms.Label
    Friend WithEvents lblSevC9 As System.Windows.Forms.Label
    Friend WithEvents lblSevT8 As System.Windows.Forms.Label
    Friend WithEvents lblSevC8 As System.Windows.Forms.Label
    Friend WithEvents lblSevT7 As System.Windows.Forms.Label
    Friend WithEvents lblSevC7 As System.Windows.Forms.Label
    Friend WithEvents lblSevT6 As System.Windows.Forms.Label
    Friend WithEvents lblSevC6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDTT15 As System.Windows.Forms.Label
    Friend WithEvents lblDTT14 As System.Windows.Forms.Label
    Friend WithEvents lblDTC15 As System.Windows.Forms.Label
    Friend WithEvents lblDTC14 As System.Windows.Forms.Label
    Friend WithEvents lblDTT13 As System.Windows.Forms.Label
    Friend WithEvents lblDTC13 As System.Windows.Forms.Label
    Friend WithEvents lblDTT12 As System.Windows.Forms.Label
    Friend WithEvents lblDTC12 As System.Windows.Forms.Label
    Friend WithEvents lblDTT11 As System.Windows.Forms.Label
    Friend WithEvents lblDTC11 As System.Windows.Forms.Label
    Friend WithEvents lblSevT15 As System.Windows.Forms.Label
    Friend WithEvents lblSevC15 As System.Windows.Forms.Label
    Friend WithEvents lblSevT14 As System.Windows.Forms.Label
    Friend WithEvents lblSevC14 As System.Windows.Forms.Label
    Friend WithEvents lblSevT13 As System.Windows.Forms.Label
    Friend WithEvents lblSevC13 As System.Windows.Forms.Label
    Friend WithEvents lblSevT12 As System.Windows.Forms.Label
    Friend WithEvents lblSevC12 As System.Windows.Forms.Label
    Friend WithEvents lblSevT11 As System.Windows.Forms.Label
    Friend WithEvents lblSevC11 As System.Windows.Forms.Label
    Friend WithEvents lblDST15 As System.Windows.Forms.Label
    Friend WithEvents lblDSC15 As System.Windows.Forms.Label
    Friend WithEvents lblDST14 As System.Windows.Forms.Label
    Friend WithEvents lblDSC14 As System.Windows.Forms.Label
    Friend WithEvents lblDST13 As System.Windows.Forms.Label
    Friend WithEvents lblDSC13 As System.Windows.Forms.Label
    Friend WithEvents lblDST12 As System.Windows.Forms.Label
    Friend WithEvents lblDSC12 As System.Windows.Forms.Label
    Friend WithEvents lblDST11 As System.Windows.Forms.Label
    Friend WithEvents lblDSC11 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.btnShowGraphs = New System.Windows.Forms.Button
        Me.gbDocument = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblDefectStatus = New System.Windows.Forms.Label
        Me.cmbDefectStatus = New System.Windows.Forms.ComboBox
        Me.btnClose = New System.Windows.Forms.Button
        Me.lblRaisedby = New System.Windows.Forms.Label
        Me.cmbRaisedby = New System.Windows.Forms.ComboBox
        Me.cmbReproducible = New System.Windows.Forms.ComboBox
        Me.lblReproducible = New System.Windows.Forms.Label
        Me.cmbDefectPriority = New System.Windows.Forms.ComboBox
        Me.lblDefectPriority = New System.Windows.Forms.Label
        Me.cmbDefectSeverity = New System.Windows.Forms.ComboBox
        Me.lblDefectseverity = New System.Windows.Forms.Label
        Me.lblDefecttype = New System.Windows.Forms.Label
        Me.cmbDefecttype = New System.Windows.Forms.ComboBox
        Me.dtpToDt = New System.Windows.Forms.DateTimePicker
        Me.lblToDt = New System.Windows.Forms.Label
        Me.dtpFromDt = New System.Windows.Forms.DateTimePicker
        Me.lblFromDt = New System.Windows.Forms.Label
        Me.lblProgram = New System.Windows.Forms.Label
        Me.cmbProgram = New System.Windows.Forms.ComboBox
        Me.lblModule = New System.Windows.Forms.Label
        Me.cmbModule = New System.Windows.Forms.ComboBox
        Me.lblProject = New System.Windows.Forms.Label
        Me.cmbProject = New System.Windows.Forms.ComboBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.AnalysisHelp = New System.Windows.Forms.HelpProvider
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblDTT15 = New System.Windows.Forms.Label
        Me.lblDTT14 = New System.Windows.Forms.Label
        Me.lblDTC15 = New System.Windows.Forms.Label
        Me.lblDTC14 = New System.Windows.Forms.Label
        Me.lblDTT13 = New System.Windows.Forms.Label
        Me.lblDTC13 = New System.Windows.Forms.Label
        Me.lblDTT12 = New System.Windows.Forms.Label
        Me.lblDTC12 = New System.Windows.Forms.Label
        Me.lblDTT11 = New System.Windows.Forms.Label
        Me.lblDTC11 = New System.Windows.Forms.Label
        Me.lblDTT10 = New System.Windows.Forms.Label
        Me.lblDTT9 = New System.Windows.Forms.Label
        Me.lblDTC10 = New System.Windows.Forms.Label
        Me.lblDTC9 = New System.Windows.Forms.Label
        Me.lblDTT8 = New System.Windows.Forms.Label
        Me.lblDTC8 = New System.Windows.Forms.Label
        Me.lblDTT7 = New System.Windows.Forms.Label
        Me.lblDTC7 = New System.Windows.Forms.Label
        Me.lblDTT6 = New System.Windows.Forms.Label
        Me.lblDTC6 = New System.Windows.Forms.Label
        Me.lblDTT5 = New System.Windows.Forms.Label
        Me.lblDTT4 = New System.Windows.Forms.Label
        Me.lblDTC5 = New System.Windows.Forms.Label
        Me.lblDTC4 = New System.Windows.Forms.Label
        Me.lblDTT3 = New System.Windows.Forms.Label
        Me.lblDTC3 = New System.Windows.Forms.Label
        Me.lblDTT2 = New System.Windows.Forms.Label
        Me.lblDTC2 = New System.Windows.Forms.Label
        Me.lblDTT1 = New System.Windows.Forms.Label
        Me.lblDTC1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lblSevT15 = New System.Windows.Forms.Label
        Me.lblSevC15 = New System.Windows.Forms.Label
        Me.lblSevT14 = New System.Windows.Forms.Label
        Me.lblSevC14 = New System.Windows.Forms.Label
        Me.lblSevT13 = New System.Windows.Forms.Label
        Me.lblSevC13 = New System.Windows.Forms.Label
        Me.lblSevT12 = New System.Windows.Forms.Label
        Me.lblSevC12 = New System.Windows.Forms.Label
        Me.lblSevT11 = New System.Windows.Forms.Label
        Me.lblSevC11 = New System.Windows.Forms.Label
        Me.lblSevT10 = New System.Windows.Forms.Label
        Me.lblSevC10 = New System.Windows.Forms.Label
        Me.lblSevT9 = New System.Windows.Forms.Label
        Me.lblSevC9 = New System.Windows.Forms.Label
        Me.lblSevT8 = New System.Windows.Forms.Label
        Me.lblSevC8 = New System.Windows.Forms.Label
        Me.lblSevT7 = New System.Windows.Forms.Label
        Me.lblSevC7 = New System.Windows.Forms.Label
        Me.lblSevT6 = New System.Windows.Forms.Label
        Me.lblSevC6 = New System.Windows.Forms.Label
        Me.lblSevT5 = New System.Windows.Forms.Label
        Me.lblSevC5 = New System.Windows.Forms.Label
        Me.lblSevT4 = New System.Windows.Forms.Label
        Me.lblSevC4 = New System.Windows.Forms.Label
        Me.lblSevT3 = New System.Windows.Forms.Label
        Me.lblSevC3 = New System.Windows.Forms.Label
        Me.lblSevT2 = New System.Windows.Forms.Label
        Me.lblSevC2 = New System.Windows.Forms.Label
        Me.lblSevT1 = New System.Windows.Forms.Label
        Me.lblSevC1 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.lblDST15 = New System.Windows.Forms.Label
        Me.lblDSC15 = New System.Windows.Forms.Label
        Me.lblDST14 = New System.Windows.Forms.Label
        Me.lblDSC14 = New System.Windows.Forms.Label
        Me.lblDST13 = New System.Windows.Forms.Label
        Me.lblDSC13 = New System.Windows.Forms.Label
        Me.lblDST12 = New System.Windows.Forms.Label
        Me.lblDSC12 = New System.Windows.Forms.Label
        Me.lblDST11 = New System.Windows.Forms.Label
        Me.lblDSC11 = New System.Windows.Forms.Label
        Me.lblDST10 = New System.Windows.Forms.Label
        Me.lblDSC10 = New System.Windows.Forms.Label
        Me.lblDST9 = New System.Windows.Forms.Label
        Me.lblDSC9 = New System.Windows.Forms.Label
        Me.lblDST8 = New System.Windows.Forms.Label
        Me.lblDSC8 = New System.Windows.Forms.Label
        Me.lblDST7 = New System.Windows.Forms.Label
        Me.lblDSC7 = New System.Windows.Forms.Label
        Me.lblDST6 = New System.Windows.Forms.Label
        Me.lblDSC6 = New System.Windows.Forms.Label
        Me.lblDST5 = New System.Windows.Forms.Label
        Me.lblDSC5 = New System.Windows.Forms.Label
        Me.lblDST4 = New System.Windows.Forms.Label
        Me.lblDSC4 = New System.Windows.Forms.Label
        Me.lblDST3 = New System.Windows.Forms.Label
        Me.lblDSC3 = New System.Windows.Forms.Label
        Me.lblDST2 = New System.Windows.Forms.Label
        Me.lblDSC2 = New System.Windows.Forms.Label
        Me.lblDST1 = New System.Windows.Forms.Label
        Me.lblDSC1 = New System.Windows.Forms.Label
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.gbDocument.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnShowGraphs
        '
        Me.btnShowGraphs.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnShowGraphs.Location = New System.Drawing.Point(688, 128)
        Me.btnShowGraphs.Name = "btnShowGraphs"
        Me.btnShowGraphs.Size = New System.Drawing.Size(128, 27)
        Me.btnShowGraphs.TabIndex = 11
        Me.btnShowGraphs.Text = "&Show"
        '
        'gbDocument
        '
        Me.gbDocument.Controls.Add(Me.Label1)
        Me.gbDocument.Controls.Add(Me.Label3)
        Me.gbDocument.Controls.Add(Me.Label2)
        Me.gbDocument.Controls.Add(Me.lblDefectStatus)
        Me.gbDocument.Controls.Add(Me.cmbDefectStatus)
        Me.gbDocument.Controls.Add(Me.btnClose)
        Me.gbDocument.Controls.Add(Me.lblRaisedby)
        Me.gbDocument.Controls.Add(Me.cmbRaisedby)
        Me.gbDocument.Controls.Add(Me.cmbReproducible)
        Me.gbDocument.Controls.Add(Me.lblReproducible)
        Me.gbDocument.Controls.Add(Me.cmbDefectPriority)
        Me.gbDocument.Controls.Add(Me.lblDefectPriority)
        Me.gbDocument.Controls.Add(Me.cmbDefectSeverity)
        Me.gbDocument.Controls.Add(Me.lblDefectseverity)
        Me.gbDocument.Controls.Add(Me.lblDefecttype)
        Me.gbDocument.Controls.Add(Me.cmbDefecttype)
        Me.gbDocument.Controls.Add(Me.dtpToDt)
        Me.gbDocument.Controls.Add(Me.lblToDt)
        Me.gbDocument.Controls.Add(Me.dtpFromDt)
        Me.gbDocument.Controls.Add(Me.lblFromDt)
        Me.gbDocument.Controls.Add(Me.lblProgram)
        Me.gbDocument.Controls.Add(Me.cmbProgram)
        Me.gbDocument.Controls.Add(Me.lblModule)
        Me.gbDocument.Controls.Add(Me.cmbModule)
        Me.gbDocument.Controls.Add(Me.lblProject)
        Me.gbDocument.Controls.Add(Me.cmbProject)
        Me.gbDocument.Controls.Add(Me.btnShowGraphs)
        Me.gbDocument.Controls.Add(Me.GroupBox4)
        Me.gbDocument.Controls.Add(Me.GroupBox5)
        Me.gbDocument.Controls.Add(Me.GroupBox8)
        Me.gbDocument.Controls.Add(Me.ComboBox2)
        Me.gbDocument.Controls.Add(Me.ComboBox3)
        Me.gbDocument.Controls.Add(Me.DateTimePicker1)
        Me.gbDocument.Controls.Add(Me.GroupBox6)
        Me.gbDocument.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbDocument.Location = New System.Drawing.Point(18, 0)
        Me.gbDocument.Name = "gbDocument"
        Me.gbDocument.Size = New System.Drawing.Size(982, 613)
        Me.gbDocument.TabIndex = 16
        Me.gbDocument.TabStop = False
        Me.gbDocument.Text = "Defect Type"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(32, 168)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(232, 16)
        Me.Label1.TabIndex = 166
        Me.Label1.Text = "Defect Type"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(664, 168)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(232, 16)
        Me.Label3.TabIndex = 168
        Me.Label3.Text = "Defect Status"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(352, 168)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(232, 16)
        Me.Label2.TabIndex = 167
        Me.Label2.Text = "Severity"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDefectStatus
        '
        Me.lblDefectStatus.AutoSize = True
        Me.lblDefectStatus.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDefectStatus.Location = New System.Drawing.Point(336, 121)
        Me.lblDefectStatus.Name = "lblDefectStatus"
        Me.lblDefectStatus.Size = New System.Drawing.Size(87, 18)
        Me.lblDefectStatus.TabIndex = 22
        Me.lblDefectStatus.Text = "Defect Status"
        '
        'cmbDefectStatus
        '
        Me.cmbDefectStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDefectStatus.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDefectStatus.Location = New System.Drawing.Point(424, 120)
        Me.cmbDefectStatus.Name = "cmbDefectStatus"
        Me.cmbDefectStatus.Size = New System.Drawing.Size(216, 26)
        Me.cmbDefectStatus.TabIndex = 10
        '
        'btnClose
        '
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClose.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(816, 128)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(128, 27)
        Me.btnClose.TabIndex = 12
        Me.btnClose.Text = "&Close"
        '
        'lblRaisedby
        '
        Me.lblRaisedby.AutoSize = True
        Me.lblRaisedby.Location = New System.Drawing.Point(664, 59)
        Me.lblRaisedby.Name = "lblRaisedby"
        Me.lblRaisedby.Size = New System.Drawing.Size(64, 18)
        Me.lblRaisedby.TabIndex = 20
        Me.lblRaisedby.Text = "Raised By"
        '
        'cmbRaisedby
        '
        Me.cmbRaisedby.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRaisedby.Location = New System.Drawing.Point(760, 56)
        Me.cmbRaisedby.Name = "cmbRaisedby"
        Me.cmbRaisedby.Size = New System.Drawing.Size(208, 26)
        Me.cmbRaisedby.TabIndex = 5
        '
        'cmbReproducible
        '
        Me.cmbReproducible.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReproducible.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbReproducible.Location = New System.Drawing.Point(104, 120)
        Me.cmbReproducible.Name = "cmbReproducible"
        Me.cmbReproducible.Size = New System.Drawing.Size(211, 26)
        Me.cmbReproducible.TabIndex = 9
        '
        'lblReproducible
        '
        Me.lblReproducible.AutoSize = True
        Me.lblReproducible.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReproducible.Location = New System.Drawing.Point(8, 121)
        Me.lblReproducible.Name = "lblReproducible"
        Me.lblReproducible.Size = New System.Drawing.Size(83, 18)
        Me.lblReproducible.TabIndex = 18
        Me.lblReproducible.Text = "Reproducible"
        '
        'cmbDefectPriority
        '
        Me.cmbDefectPriority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDefectPriority.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDefectPriority.Location = New System.Drawing.Point(104, 88)
        Me.cmbDefectPriority.Name = "cmbDefectPriority"
        Me.cmbDefectPriority.Size = New System.Drawing.Size(211, 26)
        Me.cmbDefectPriority.TabIndex = 6
        '
        'lblDefectPriority
        '
        Me.lblDefectPriority.AutoSize = True
        Me.lblDefectPriority.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDefectPriority.Location = New System.Drawing.Point(8, 90)
        Me.lblDefectPriority.Name = "lblDefectPriority"
        Me.lblDefectPriority.Size = New System.Drawing.Size(51, 18)
        Me.lblDefectPriority.TabIndex = 12
        Me.lblDefectPriority.Text = "Priority"
        '
        'cmbDefectSeverity
        '
        Me.cmbDefectSeverity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDefectSeverity.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDefectSeverity.Location = New System.Drawing.Point(424, 87)
        Me.cmbDefectSeverity.Name = "cmbDefectSeverity"
        Me.cmbDefectSeverity.Size = New System.Drawing.Size(216, 26)
        Me.cmbDefectSeverity.TabIndex = 7
        '
        'lblDefectseverity
        '
        Me.lblDefectseverity.AutoSize = True
        Me.lblDefectseverity.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDefectseverity.Location = New System.Drawing.Point(336, 90)
        Me.lblDefectseverity.Name = "lblDefectseverity"
        Me.lblDefectseverity.Size = New System.Drawing.Size(56, 18)
        Me.lblDefectseverity.TabIndex = 14
        Me.lblDefectseverity.Text = "Severity"
        '
        'lblDefecttype
        '
        Me.lblDefecttype.AutoSize = True
        Me.lblDefecttype.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDefecttype.Location = New System.Drawing.Point(664, 90)
        Me.lblDefecttype.Name = "lblDefecttype"
        Me.lblDefecttype.Size = New System.Drawing.Size(78, 18)
        Me.lblDefecttype.TabIndex = 16
        Me.lblDefecttype.Text = "Defect Type"
        '
        'cmbDefecttype
        '
        Me.cmbDefecttype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDefecttype.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDefecttype.Location = New System.Drawing.Point(760, 88)
        Me.cmbDefecttype.Name = "cmbDefecttype"
        Me.cmbDefecttype.Size = New System.Drawing.Size(208, 26)
        Me.cmbDefecttype.TabIndex = 8
        '
        'dtpToDt
        '
        Me.dtpToDt.Checked = False
        Me.dtpToDt.CustomFormat = "dd-MMM-yyyy"
        Me.dtpToDt.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpToDt.Location = New System.Drawing.Point(424, 57)
        Me.dtpToDt.Name = "dtpToDt"
        Me.dtpToDt.ShowCheckBox = True
        Me.dtpToDt.Size = New System.Drawing.Size(128, 23)
        Me.dtpToDt.TabIndex = 4
        '
        'lblToDt
        '
        Me.lblToDt.AutoSize = True
        Me.lblToDt.Location = New System.Drawing.Point(336, 59)
        Me.lblToDt.Name = "lblToDt"
        Me.lblToDt.Size = New System.Drawing.Size(54, 18)
        Me.lblToDt.TabIndex = 10
        Me.lblToDt.Text = "To Date"
        '
        'dtpFromDt
        '
        Me.dtpFromDt.Checked = False
        Me.dtpFromDt.CustomFormat = "dd-MMM-yyyy"
        Me.dtpFromDt.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFromDt.Location = New System.Drawing.Point(104, 57)
        Me.dtpFromDt.Name = "dtpFromDt"
        Me.dtpFromDt.ShowCheckBox = True
        Me.dtpFromDt.Size = New System.Drawing.Size(130, 23)
        Me.dtpFromDt.TabIndex = 3
        '
        'lblFromDt
        '
        Me.lblFromDt.AutoSize = True
        Me.lblFromDt.Location = New System.Drawing.Point(8, 59)
        Me.lblFromDt.Name = "lblFromDt"
        Me.lblFromDt.Size = New System.Drawing.Size(69, 18)
        Me.lblFromDt.TabIndex = 8
        Me.lblFromDt.Text = "From Date"
        '
        'lblProgram
        '
        Me.lblProgram.AutoSize = True
        Me.lblProgram.Location = New System.Drawing.Point(664, 28)
        Me.lblProgram.Name = "lblProgram"
        Me.lblProgram.Size = New System.Drawing.Size(57, 18)
        Me.lblProgram.TabIndex = 4
        Me.lblProgram.Text = "Program"
        '
        'cmbProgram
        '
        Me.cmbProgram.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProgram.Location = New System.Drawing.Point(760, 24)
        Me.cmbProgram.Name = "cmbProgram"
        Me.cmbProgram.Size = New System.Drawing.Size(208, 26)
        Me.cmbProgram.TabIndex = 2
        '
        'lblModule
        '
        Me.lblModule.AutoSize = True
        Me.lblModule.Location = New System.Drawing.Point(336, 28)
        Me.lblModule.Name = "lblModule"
        Me.lblModule.Size = New System.Drawing.Size(49, 18)
        Me.lblModule.TabIndex = 2
        Me.lblModule.Text = "Module"
        '
        'cmbModule
        '
        Me.cmbModule.AllowDrop = True
        Me.cmbModule.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModule.Location = New System.Drawing.Point(424, 24)
        Me.cmbModule.Name = "cmbModule"
        Me.cmbModule.Size = New System.Drawing.Size(216, 26)
        Me.cmbModule.TabIndex = 1
        '
        'lblProject
        '
        Me.lblProject.AutoSize = True
        Me.lblProject.Location = New System.Drawing.Point(8, 28)
        Me.lblProject.Name = "lblProject"
        Me.lblProject.Size = New System.Drawing.Size(50, 18)
        Me.lblProject.TabIndex = 0
        Me.lblProject.Text = "Project"
        '
        'cmbProject
        '
        Me.cmbProject.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProject.Location = New System.Drawing.Point(104, 24)
        Me.cmbProject.Name = "cmbProject"
        Me.cmbProject.Size = New System.Drawing.Size(211, 26)
        Me.cmbProject.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.Location = New System.Drawing.Point(0, 2)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(328, 160)
        Me.GroupBox4.TabIndex = 122
        Me.GroupBox4.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Location = New System.Drawing.Point(327, 2)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(328, 160)
        Me.GroupBox5.TabIndex = 123
        Me.GroupBox5.TabStop = False
        '
        'GroupBox8
        '
        Me.GroupBox8.Location = New System.Drawing.Point(654, 112)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(328, 49)
        Me.GroupBox8.TabIndex = 126
        Me.GroupBox8.TabStop = False
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox2.Location = New System.Drawing.Point(104, 87)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(130, 26)
        Me.ComboBox2.TabIndex = 13
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.Location = New System.Drawing.Point(104, 24)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(208, 26)
        Me.ComboBox3.TabIndex = 1
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Checked = False
        Me.DateTimePicker1.CustomFormat = "dd-MMM-yyyy"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(104, 57)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.ShowCheckBox = True
        Me.DateTimePicker1.Size = New System.Drawing.Size(130, 23)
        Me.DateTimePicker1.TabIndex = 9
        '
        'GroupBox6
        '
        Me.GroupBox6.Location = New System.Drawing.Point(654, 2)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(328, 160)
        Me.GroupBox6.TabIndex = 124
        Me.GroupBox6.TabStop = False
        '
        'AnalysisHelp
        '
        Me.AnalysisHelp.HelpNamespace = "BugTrail.chm"
        '
        'ComboBox1
        '
        Me.ComboBox1.Items.AddRange(New Object() {"255,255,204", "255,255,102", "255,204,0", "204,153,0", "255,153,0", "255,102,0", "255,0,102", "153,0,0", "102,0,51", "128,128,0", "102,153,0", "51,204,51", "255,0,255", "102,0,255", "0,255,255"})
        Me.ComboBox1.Location = New System.Drawing.Point(672, 600)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(336, 26)
        Me.ComboBox1.TabIndex = 17
        Me.ComboBox1.TabStop = False
        Me.ComboBox1.Text = "ComboBox1"
        Me.ComboBox1.Visible = False
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblDTT15)
        Me.Panel1.Controls.Add(Me.lblDTT14)
        Me.Panel1.Controls.Add(Me.lblDTC15)
        Me.Panel1.Controls.Add(Me.lblDTC14)
        Me.Panel1.Controls.Add(Me.lblDTT13)
        Me.Panel1.Controls.Add(Me.lblDTC13)
        Me.Panel1.Controls.Add(Me.lblDTT12)
        Me.Panel1.Controls.Add(Me.lblDTC12)
        Me.Panel1.Controls.Add(Me.lblDTT11)
        Me.Panel1.Controls.Add(Me.lblDTC11)
        Me.Panel1.Controls.Add(Me.lblDTT10)
        Me.Panel1.Controls.Add(Me.lblDTT9)
        Me.Panel1.Controls.Add(Me.lblDTC10)
        Me.Panel1.Controls.Add(Me.lblDTC9)
        Me.Panel1.Controls.Add(Me.lblDTT8)
        Me.Panel1.Controls.Add(Me.lblDTC8)
        Me.Panel1.Controls.Add(Me.lblDTT7)
        Me.Panel1.Controls.Add(Me.lblDTC7)
        Me.Panel1.Controls.Add(Me.lblDTT6)
        Me.Panel1.Controls.Add(Me.lblDTC6)
        Me.Panel1.Controls.Add(Me.lblDTT5)
        Me.Panel1.Controls.Add(Me.lblDTT4)
        Me.Panel1.Controls.Add(Me.lblDTC5)
        Me.Panel1.Controls.Add(Me.lblDTC4)
        Me.Panel1.Controls.Add(Me.lblDTT3)
        Me.Panel1.Controls.Add(Me.lblDTC3)
        Me.Panel1.Controls.Add(Me.lblDTT2)
        Me.Panel1.Controls.Add(Me.lblDTC2)
        Me.Panel1.Controls.Add(Me.lblDTT1)
        Me.Panel1.Controls.Add(Me.lblDTC1)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Location = New System.Drawing.Point(48, 184)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(302, 400)
        Me.Panel1.TabIndex = 18
        '
        'lblDTT15
        '
        Me.lblDTT15.AutoSize = True
        Me.lblDTT15.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTT15.Location = New System.Drawing.Point(40, 592)
        Me.lblDTT15.Name = "lblDTT15"
        Me.lblDTT15.Size = New System.Drawing.Size(29, 18)
        Me.lblDTT15.TabIndex = 193
        Me.lblDTT15.Text = "GUI"
        Me.lblDTT15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDTT15.Visible = False
        '
        'lblDTT14
        '
        Me.lblDTT14.AutoSize = True
        Me.lblDTT14.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTT14.Location = New System.Drawing.Point(40, 568)
        Me.lblDTT14.Name = "lblDTT14"
        Me.lblDTT14.Size = New System.Drawing.Size(68, 18)
        Me.lblDTT14.TabIndex = 192
        Me.lblDTT14.Text = "Functional"
        Me.lblDTT14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDTT14.Visible = False
        '
        'lblDTC15
        '
        Me.lblDTC15.BackColor = System.Drawing.Color.Yellow
        Me.lblDTC15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDTC15.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTC15.Location = New System.Drawing.Point(16, 592)
        Me.lblDTC15.Name = "lblDTC15"
        Me.lblDTC15.Size = New System.Drawing.Size(18, 18)
        Me.lblDTC15.TabIndex = 191
        Me.lblDTC15.Visible = False
        '
        'lblDTC14
        '
        Me.lblDTC14.BackColor = System.Drawing.Color.Yellow
        Me.lblDTC14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDTC14.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTC14.Location = New System.Drawing.Point(16, 568)
        Me.lblDTC14.Name = "lblDTC14"
        Me.lblDTC14.Size = New System.Drawing.Size(18, 18)
        Me.lblDTC14.TabIndex = 190
        Me.lblDTC14.Visible = False
        '
        'lblDTT13
        '
        Me.lblDTT13.AutoSize = True
        Me.lblDTT13.BackColor = System.Drawing.SystemColors.Control
        Me.lblDTT13.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTT13.Location = New System.Drawing.Point(40, 544)
        Me.lblDTT13.Name = "lblDTT13"
        Me.lblDTT13.Size = New System.Drawing.Size(82, 18)
        Me.lblDTT13.TabIndex = 189
        Me.lblDTT13.Text = "Performance"
        Me.lblDTT13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDTT13.Visible = False
        '
        'lblDTC13
        '
        Me.lblDTC13.BackColor = System.Drawing.Color.Yellow
        Me.lblDTC13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDTC13.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTC13.Location = New System.Drawing.Point(16, 544)
        Me.lblDTC13.Name = "lblDTC13"
        Me.lblDTC13.Size = New System.Drawing.Size(18, 18)
        Me.lblDTC13.TabIndex = 188
        Me.lblDTC13.Visible = False
        '
        'lblDTT12
        '
        Me.lblDTT12.AutoSize = True
        Me.lblDTT12.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTT12.Location = New System.Drawing.Point(40, 520)
        Me.lblDTT12.Name = "lblDTT12"
        Me.lblDTT12.Size = New System.Drawing.Size(29, 18)
        Me.lblDTT12.TabIndex = 187
        Me.lblDTT12.Text = "GUI"
        Me.lblDTT12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDTT12.Visible = False
        '
        'lblDTC12
        '
        Me.lblDTC12.BackColor = System.Drawing.Color.Orange
        Me.lblDTC12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDTC12.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTC12.Location = New System.Drawing.Point(16, 520)
        Me.lblDTC12.Name = "lblDTC12"
        Me.lblDTC12.Size = New System.Drawing.Size(18, 18)
        Me.lblDTC12.TabIndex = 186
        Me.lblDTC12.Visible = False
        '
        'lblDTT11
        '
        Me.lblDTT11.AutoSize = True
        Me.lblDTT11.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTT11.Location = New System.Drawing.Point(40, 496)
        Me.lblDTT11.Name = "lblDTT11"
        Me.lblDTT11.Size = New System.Drawing.Size(68, 18)
        Me.lblDTT11.TabIndex = 185
        Me.lblDTT11.Text = "Functional"
        Me.lblDTT11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDTT11.Visible = False
        '
        'lblDTC11
        '
        Me.lblDTC11.BackColor = System.Drawing.Color.Firebrick
        Me.lblDTC11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDTC11.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTC11.Location = New System.Drawing.Point(16, 496)
        Me.lblDTC11.Name = "lblDTC11"
        Me.lblDTC11.Size = New System.Drawing.Size(18, 18)
        Me.lblDTC11.TabIndex = 184
        Me.lblDTC11.Visible = False
        '
        'lblDTT10
        '
        Me.lblDTT10.AutoSize = True
        Me.lblDTT10.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTT10.Location = New System.Drawing.Point(40, 472)
        Me.lblDTT10.Name = "lblDTT10"
        Me.lblDTT10.Size = New System.Drawing.Size(29, 18)
        Me.lblDTT10.TabIndex = 183
        Me.lblDTT10.Text = "GUI"
        Me.lblDTT10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDTT10.Visible = False
        '
        'lblDTT9
        '
        Me.lblDTT9.AutoSize = True
        Me.lblDTT9.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTT9.Location = New System.Drawing.Point(40, 448)
        Me.lblDTT9.Name = "lblDTT9"
        Me.lblDTT9.Size = New System.Drawing.Size(68, 18)
        Me.lblDTT9.TabIndex = 182
        Me.lblDTT9.Text = "Functional"
        Me.lblDTT9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDTT9.Visible = False
        '
        'lblDTC10
        '
        Me.lblDTC10.BackColor = System.Drawing.Color.Yellow
        Me.lblDTC10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDTC10.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTC10.Location = New System.Drawing.Point(16, 472)
        Me.lblDTC10.Name = "lblDTC10"
        Me.lblDTC10.Size = New System.Drawing.Size(18, 18)
        Me.lblDTC10.TabIndex = 181
        Me.lblDTC10.Visible = False
        '
        'lblDTC9
        '
        Me.lblDTC9.BackColor = System.Drawing.Color.Yellow
        Me.lblDTC9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDTC9.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTC9.Location = New System.Drawing.Point(16, 448)
        Me.lblDTC9.Name = "lblDTC9"
        Me.lblDTC9.Size = New System.Drawing.Size(18, 18)
        Me.lblDTC9.TabIndex = 180
        Me.lblDTC9.Visible = False
        '
        'lblDTT8
        '
        Me.lblDTT8.AutoSize = True
        Me.lblDTT8.BackColor = System.Drawing.SystemColors.Control
        Me.lblDTT8.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTT8.Location = New System.Drawing.Point(40, 424)
        Me.lblDTT8.Name = "lblDTT8"
        Me.lblDTT8.Size = New System.Drawing.Size(82, 18)
        Me.lblDTT8.TabIndex = 179
        Me.lblDTT8.Text = "Performance"
        Me.lblDTT8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDTT8.Visible = False
        '
        'lblDTC8
        '
        Me.lblDTC8.BackColor = System.Drawing.Color.Yellow
        Me.lblDTC8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDTC8.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTC8.Location = New System.Drawing.Point(16, 424)
        Me.lblDTC8.Name = "lblDTC8"
        Me.lblDTC8.Size = New System.Drawing.Size(18, 18)
        Me.lblDTC8.TabIndex = 178
        Me.lblDTC8.Visible = False
        '
        'lblDTT7
        '
        Me.lblDTT7.AutoSize = True
        Me.lblDTT7.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTT7.Location = New System.Drawing.Point(40, 400)
        Me.lblDTT7.Name = "lblDTT7"
        Me.lblDTT7.Size = New System.Drawing.Size(29, 18)
        Me.lblDTT7.TabIndex = 177
        Me.lblDTT7.Text = "GUI"
        Me.lblDTT7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDTT7.Visible = False
        '
        'lblDTC7
        '
        Me.lblDTC7.BackColor = System.Drawing.Color.Orange
        Me.lblDTC7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDTC7.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTC7.Location = New System.Drawing.Point(16, 400)
        Me.lblDTC7.Name = "lblDTC7"
        Me.lblDTC7.Size = New System.Drawing.Size(18, 18)
        Me.lblDTC7.TabIndex = 176
        Me.lblDTC7.Visible = False
        '
        'lblDTT6
        '
        Me.lblDTT6.AutoSize = True
        Me.lblDTT6.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTT6.Location = New System.Drawing.Point(40, 376)
        Me.lblDTT6.Name = "lblDTT6"
        Me.lblDTT6.Size = New System.Drawing.Size(68, 18)
        Me.lblDTT6.TabIndex = 175
        Me.lblDTT6.Text = "Functional"
        Me.lblDTT6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDTT6.Visible = False
        '
        'lblDTC6
        '
        Me.lblDTC6.BackColor = System.Drawing.Color.Firebrick
        Me.lblDTC6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDTC6.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTC6.Location = New System.Drawing.Point(16, 376)
        Me.lblDTC6.Name = "lblDTC6"
        Me.lblDTC6.Size = New System.Drawing.Size(18, 18)
        Me.lblDTC6.TabIndex = 174
        Me.lblDTC6.Visible = False
        '
        'lblDTT5
        '
        Me.lblDTT5.AutoSize = True
        Me.lblDTT5.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTT5.Location = New System.Drawing.Point(40, 349)
        Me.lblDTT5.Name = "lblDTT5"
        Me.lblDTT5.Size = New System.Drawing.Size(29, 18)
        Me.lblDTT5.TabIndex = 173
        Me.lblDTT5.Text = "GUI"
        Me.lblDTT5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDTT5.Visible = False
        '
        'lblDTT4
        '
        Me.lblDTT4.AutoSize = True
        Me.lblDTT4.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTT4.Location = New System.Drawing.Point(40, 325)
        Me.lblDTT4.Name = "lblDTT4"
        Me.lblDTT4.Size = New System.Drawing.Size(68, 18)
        Me.lblDTT4.TabIndex = 172
        Me.lblDTT4.Text = "Functional"
        Me.lblDTT4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDTT4.Visible = False
        '
        'lblDTC5
        '
        Me.lblDTC5.BackColor = System.Drawing.Color.Yellow
        Me.lblDTC5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDTC5.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTC5.Location = New System.Drawing.Point(16, 349)
        Me.lblDTC5.Name = "lblDTC5"
        Me.lblDTC5.Size = New System.Drawing.Size(18, 18)
        Me.lblDTC5.TabIndex = 171
        Me.lblDTC5.Visible = False
        '
        'lblDTC4
        '
        Me.lblDTC4.BackColor = System.Drawing.Color.Yellow
        Me.lblDTC4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDTC4.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTC4.Location = New System.Drawing.Point(16, 325)
        Me.lblDTC4.Name = "lblDTC4"
        Me.lblDTC4.Size = New System.Drawing.Size(18, 18)
        Me.lblDTC4.TabIndex = 170
        Me.lblDTC4.Visible = False
        '
        'lblDTT3
        '
        Me.lblDTT3.AutoSize = True
        Me.lblDTT3.BackColor = System.Drawing.SystemColors.Control
        Me.lblDTT3.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTT3.Location = New System.Drawing.Point(40, 301)
        Me.lblDTT3.Name = "lblDTT3"
        Me.lblDTT3.Size = New System.Drawing.Size(82, 18)
        Me.lblDTT3.TabIndex = 169
        Me.lblDTT3.Text = "Performance"
        Me.lblDTT3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDTT3.Visible = False
        '
        'lblDTC3
        '
        Me.lblDTC3.BackColor = System.Drawing.Color.Yellow
        Me.lblDTC3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDTC3.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTC3.Location = New System.Drawing.Point(16, 301)
        Me.lblDTC3.Name = "lblDTC3"
        Me.lblDTC3.Size = New System.Drawing.Size(18, 18)
        Me.lblDTC3.TabIndex = 168
        Me.lblDTC3.Visible = False
        '
        'lblDTT2
        '
        Me.lblDTT2.AutoSize = True
        Me.lblDTT2.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTT2.Location = New System.Drawing.Point(40, 277)
        Me.lblDTT2.Name = "lblDTT2"
        Me.lblDTT2.Size = New System.Drawing.Size(29, 18)
        Me.lblDTT2.TabIndex = 167
        Me.lblDTT2.Text = "GUI"
        Me.lblDTT2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDTT2.Visible = False
        '
        'lblDTC2
        '
        Me.lblDTC2.BackColor = System.Drawing.Color.Orange
        Me.lblDTC2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDTC2.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTC2.Location = New System.Drawing.Point(16, 277)
        Me.lblDTC2.Name = "lblDTC2"
        Me.lblDTC2.Size = New System.Drawing.Size(18, 18)
        Me.lblDTC2.TabIndex = 166
        Me.lblDTC2.Visible = False
        '
        'lblDTT1
        '
        Me.lblDTT1.AutoSize = True
        Me.lblDTT1.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTT1.Location = New System.Drawing.Point(40, 253)
        Me.lblDTT1.Name = "lblDTT1"
        Me.lblDTT1.Size = New System.Drawing.Size(68, 18)
        Me.lblDTT1.TabIndex = 165
        Me.lblDTT1.Text = "Functional"
        Me.lblDTT1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDTT1.Visible = False
        '
        'lblDTC1
        '
        Me.lblDTC1.BackColor = System.Drawing.Color.Firebrick
        Me.lblDTC1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDTC1.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTC1.Location = New System.Drawing.Point(16, 253)
        Me.lblDTC1.Name = "lblDTC1"
        Me.lblDTC1.Size = New System.Drawing.Size(18, 18)
        Me.lblDTC1.TabIndex = 164
        Me.lblDTC1.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PictureBox1.Location = New System.Drawing.Point(24, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(256, 237)
        Me.PictureBox1.TabIndex = 163
        Me.PictureBox1.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.lblSevT15)
        Me.Panel2.Controls.Add(Me.lblSevC15)
        Me.Panel2.Controls.Add(Me.lblSevT14)
        Me.Panel2.Controls.Add(Me.lblSevC14)
        Me.Panel2.Controls.Add(Me.lblSevT13)
        Me.Panel2.Controls.Add(Me.lblSevC13)
        Me.Panel2.Controls.Add(Me.lblSevT12)
        Me.Panel2.Controls.Add(Me.lblSevC12)
        Me.Panel2.Controls.Add(Me.lblSevT11)
        Me.Panel2.Controls.Add(Me.lblSevC11)
        Me.Panel2.Controls.Add(Me.lblSevT10)
        Me.Panel2.Controls.Add(Me.lblSevC10)
        Me.Panel2.Controls.Add(Me.lblSevT9)
        Me.Panel2.Controls.Add(Me.lblSevC9)
        Me.Panel2.Controls.Add(Me.lblSevT8)
        Me.Panel2.Controls.Add(Me.lblSevC8)
        Me.Panel2.Controls.Add(Me.lblSevT7)
        Me.Panel2.Controls.Add(Me.lblSevC7)
        Me.Panel2.Controls.Add(Me.lblSevT6)
        Me.Panel2.Controls.Add(Me.lblSevC6)
        Me.Panel2.Controls.Add(Me.lblSevT5)
        Me.Panel2.Controls.Add(Me.lblSevC5)
        Me.Panel2.Controls.Add(Me.lblSevT4)
        Me.Panel2.Controls.Add(Me.lblSevC4)
        Me.Panel2.Controls.Add(Me.lblSevT3)
        Me.Panel2.Controls.Add(Me.lblSevC3)
        Me.Panel2.Controls.Add(Me.lblSevT2)
        Me.Panel2.Controls.Add(Me.lblSevC2)
        Me.Panel2.Controls.Add(Me.lblSevT1)
        Me.Panel2.Controls.Add(Me.lblSevC1)
        Me.Panel2.Controls.Add(Me.PictureBox2)
        Me.Panel2.Location = New System.Drawing.Point(368, 184)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(302, 400)
        Me.Panel2.TabIndex = 19
        '
        'lblSevT15
        '
        Me.lblSevT15.AutoSize = True
        Me.lblSevT15.Location = New System.Drawing.Point(48, 592)
        Me.lblSevT15.Name = "lblSevT15"
        Me.lblSevT15.Size = New System.Drawing.Size(37, 18)
        Me.lblSevT15.TabIndex = 153
        Me.lblSevT15.Text = "Fatal"
        Me.lblSevT15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSevT15.Visible = False
        '
        'lblSevC15
        '
        Me.lblSevC15.BackColor = System.Drawing.Color.Firebrick
        Me.lblSevC15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSevC15.Location = New System.Drawing.Point(24, 592)
        Me.lblSevC15.Name = "lblSevC15"
        Me.lblSevC15.Size = New System.Drawing.Size(18, 18)
        Me.lblSevC15.TabIndex = 152
        Me.lblSevC15.Visible = False
        '
        'lblSevT14
        '
        Me.lblSevT14.AutoSize = True
        Me.lblSevT14.BackColor = System.Drawing.SystemColors.Control
        Me.lblSevT14.Location = New System.Drawing.Point(48, 568)
        Me.lblSevT14.Name = "lblSevT14"
        Me.lblSevT14.Size = New System.Drawing.Size(93, 18)
        Me.lblSevT14.TabIndex = 151
        Me.lblSevT14.Text = "Recommended"
        Me.lblSevT14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSevT14.Visible = False
        '
        'lblSevC14
        '
        Me.lblSevC14.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.lblSevC14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSevC14.Location = New System.Drawing.Point(24, 568)
        Me.lblSevC14.Name = "lblSevC14"
        Me.lblSevC14.Size = New System.Drawing.Size(18, 18)
        Me.lblSevC14.TabIndex = 150
        Me.lblSevC14.Visible = False
        '
        'lblSevT13
        '
        Me.lblSevT13.AutoSize = True
        Me.lblSevT13.BackColor = System.Drawing.SystemColors.Control
        Me.lblSevT13.Location = New System.Drawing.Point(48, 544)
        Me.lblSevT13.Name = "lblSevT13"
        Me.lblSevT13.Size = New System.Drawing.Size(41, 18)
        Me.lblSevT13.TabIndex = 149
        Me.lblSevT13.Text = "Minor"
        Me.lblSevT13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSevT13.Visible = False
        '
        'lblSevC13
        '
        Me.lblSevC13.BackColor = System.Drawing.Color.Yellow
        Me.lblSevC13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSevC13.Location = New System.Drawing.Point(24, 544)
        Me.lblSevC13.Name = "lblSevC13"
        Me.lblSevC13.Size = New System.Drawing.Size(18, 18)
        Me.lblSevC13.TabIndex = 148
        Me.lblSevC13.Visible = False
        '
        'lblSevT12
        '
        Me.lblSevT12.AutoSize = True
        Me.lblSevT12.Location = New System.Drawing.Point(48, 520)
        Me.lblSevT12.Name = "lblSevT12"
        Me.lblSevT12.Size = New System.Drawing.Size(42, 18)
        Me.lblSevT12.TabIndex = 147
        Me.lblSevT12.Text = "Major"
        Me.lblSevT12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSevT12.Visible = False
        '
        'lblSevC12
        '
        Me.lblSevC12.BackColor = System.Drawing.Color.Orange
        Me.lblSevC12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSevC12.Location = New System.Drawing.Point(24, 520)
        Me.lblSevC12.Name = "lblSevC12"
        Me.lblSevC12.Size = New System.Drawing.Size(18, 18)
        Me.lblSevC12.TabIndex = 146
        Me.lblSevC12.Visible = False
        '
        'lblSevT11
        '
        Me.lblSevT11.AutoSize = True
        Me.lblSevT11.Location = New System.Drawing.Point(48, 496)
        Me.lblSevT11.Name = "lblSevT11"
        Me.lblSevT11.Size = New System.Drawing.Size(37, 18)
        Me.lblSevT11.TabIndex = 145
        Me.lblSevT11.Text = "Fatal"
        Me.lblSevT11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSevT11.Visible = False
        '
        'lblSevC11
        '
        Me.lblSevC11.BackColor = System.Drawing.Color.Firebrick
        Me.lblSevC11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSevC11.Location = New System.Drawing.Point(24, 496)
        Me.lblSevC11.Name = "lblSevC11"
        Me.lblSevC11.Size = New System.Drawing.Size(18, 18)
        Me.lblSevC11.TabIndex = 144
        Me.lblSevC11.Visible = False
        '
        'lblSevT10
        '
        Me.lblSevT10.AutoSize = True
        Me.lblSevT10.Location = New System.Drawing.Point(48, 472)
        Me.lblSevT10.Name = "lblSevT10"
        Me.lblSevT10.Size = New System.Drawing.Size(37, 18)
        Me.lblSevT10.TabIndex = 143
        Me.lblSevT10.Text = "Fatal"
        Me.lblSevT10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSevT10.Visible = False
        '
        'lblSevC10
        '
        Me.lblSevC10.BackColor = System.Drawing.Color.Firebrick
        Me.lblSevC10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSevC10.Location = New System.Drawing.Point(24, 472)
        Me.lblSevC10.Name = "lblSevC10"
        Me.lblSevC10.Size = New System.Drawing.Size(18, 18)
        Me.lblSevC10.TabIndex = 142
        Me.lblSevC10.Visible = False
        '
        'lblSevT9
        '
        Me.lblSevT9.AutoSize = True
        Me.lblSevT9.BackColor = System.Drawing.SystemColors.Control
        Me.lblSevT9.Location = New System.Drawing.Point(48, 448)
        Me.lblSevT9.Name = "lblSevT9"
        Me.lblSevT9.Size = New System.Drawing.Size(93, 18)
        Me.lblSevT9.TabIndex = 141
        Me.lblSevT9.Text = "Recommended"
        Me.lblSevT9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSevT9.Visible = False
        '
        'lblSevC9
        '
        Me.lblSevC9.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.lblSevC9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSevC9.Location = New System.Drawing.Point(24, 448)
        Me.lblSevC9.Name = "lblSevC9"
        Me.lblSevC9.Size = New System.Drawing.Size(18, 18)
        Me.lblSevC9.TabIndex = 140
        Me.lblSevC9.Visible = False
        '
        'lblSevT8
        '
        Me.lblSevT8.AutoSize = True
        Me.lblSevT8.BackColor = System.Drawing.SystemColors.Control
        Me.lblSevT8.Location = New System.Drawing.Point(48, 424)
        Me.lblSevT8.Name = "lblSevT8"
        Me.lblSevT8.Size = New System.Drawing.Size(41, 18)
        Me.lblSevT8.TabIndex = 139
        Me.lblSevT8.Text = "Minor"
        Me.lblSevT8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSevT8.Visible = False
        '
        'lblSevC8
        '
        Me.lblSevC8.BackColor = System.Drawing.Color.Yellow
        Me.lblSevC8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSevC8.Location = New System.Drawing.Point(24, 424)
        Me.lblSevC8.Name = "lblSevC8"
        Me.lblSevC8.Size = New System.Drawing.Size(18, 18)
        Me.lblSevC8.TabIndex = 138
        Me.lblSevC8.Visible = False
        '
        'lblSevT7
        '
        Me.lblSevT7.AutoSize = True
        Me.lblSevT7.Location = New System.Drawing.Point(48, 400)
        Me.lblSevT7.Name = "lblSevT7"
        Me.lblSevT7.Size = New System.Drawing.Size(42, 18)
        Me.lblSevT7.TabIndex = 137
        Me.lblSevT7.Text = "Major"
        Me.lblSevT7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSevT7.Visible = False
        '
        'lblSevC7
        '
        Me.lblSevC7.BackColor = System.Drawing.Color.Orange
        Me.lblSevC7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSevC7.Location = New System.Drawing.Point(24, 400)
        Me.lblSevC7.Name = "lblSevC7"
        Me.lblSevC7.Size = New System.Drawing.Size(18, 18)
        Me.lblSevC7.TabIndex = 136
        Me.lblSevC7.Visible = False
        '
        'lblSevT6
        '
        Me.lblSevT6.AutoSize = True
        Me.lblSevT6.Location = New System.Drawing.Point(48, 376)
        Me.lblSevT6.Name = "lblSevT6"
        Me.lblSevT6.Size = New System.Drawing.Size(37, 18)
        Me.lblSevT6.TabIndex = 135
        Me.lblSevT6.Text = "Fatal"
        Me.lblSevT6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSevT6.Visible = False
        '
        'lblSevC6
        '
        Me.lblSevC6.BackColor = System.Drawing.Color.Firebrick
        Me.lblSevC6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSevC6.Location = New System.Drawing.Point(24, 376)
        Me.lblSevC6.Name = "lblSevC6"
        Me.lblSevC6.Size = New System.Drawing.Size(18, 18)
        Me.lblSevC6.TabIndex = 134
        Me.lblSevC6.Visible = False
        '
        'lblSevT5
        '
        Me.lblSevT5.AutoSize = True
        Me.lblSevT5.Location = New System.Drawing.Point(48, 352)
        Me.lblSevT5.Name = "lblSevT5"
        Me.lblSevT5.Size = New System.Drawing.Size(37, 18)
        Me.lblSevT5.TabIndex = 133
        Me.lblSevT5.Text = "Fatal"
        Me.lblSevT5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSevT5.Visible = False
        '
        'lblSevC5
        '
        Me.lblSevC5.BackColor = System.Drawing.Color.Firebrick
        Me.lblSevC5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSevC5.Location = New System.Drawing.Point(24, 352)
        Me.lblSevC5.Name = "lblSevC5"
        Me.lblSevC5.Size = New System.Drawing.Size(18, 18)
        Me.lblSevC5.TabIndex = 132
        Me.lblSevC5.Visible = False
        '
        'lblSevT4
        '
        Me.lblSevT4.AutoSize = True
        Me.lblSevT4.BackColor = System.Drawing.SystemColors.Control
        Me.lblSevT4.Location = New System.Drawing.Point(48, 328)
        Me.lblSevT4.Name = "lblSevT4"
        Me.lblSevT4.Size = New System.Drawing.Size(93, 18)
        Me.lblSevT4.TabIndex = 131
        Me.lblSevT4.Text = "Recommended"
        Me.lblSevT4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSevT4.Visible = False
        '
        'lblSevC4
        '
        Me.lblSevC4.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.lblSevC4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSevC4.Location = New System.Drawing.Point(24, 328)
        Me.lblSevC4.Name = "lblSevC4"
        Me.lblSevC4.Size = New System.Drawing.Size(18, 18)
        Me.lblSevC4.TabIndex = 130
        Me.lblSevC4.Visible = False
        '
        'lblSevT3
        '
        Me.lblSevT3.AutoSize = True
        Me.lblSevT3.BackColor = System.Drawing.SystemColors.Control
        Me.lblSevT3.Location = New System.Drawing.Point(48, 304)
        Me.lblSevT3.Name = "lblSevT3"
        Me.lblSevT3.Size = New System.Drawing.Size(41, 18)
        Me.lblSevT3.TabIndex = 129
        Me.lblSevT3.Text = "Minor"
        Me.lblSevT3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSevT3.Visible = False
        '
        'lblSevC3
        '
        Me.lblSevC3.BackColor = System.Drawing.Color.Yellow
        Me.lblSevC3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSevC3.Location = New System.Drawing.Point(24, 304)
        Me.lblSevC3.Name = "lblSevC3"
        Me.lblSevC3.Size = New System.Drawing.Size(18, 18)
        Me.lblSevC3.TabIndex = 128
        Me.lblSevC3.Visible = False
        '
        'lblSevT2
        '
        Me.lblSevT2.AutoSize = True
        Me.lblSevT2.Location = New System.Drawing.Point(48, 280)
        Me.lblSevT2.Name = "lblSevT2"
        Me.lblSevT2.Size = New System.Drawing.Size(42, 18)
        Me.lblSevT2.TabIndex = 127
        Me.lblSevT2.Text = "Major"
        Me.lblSevT2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSevT2.Visible = False
        '
        'lblSevC2
        '
        Me.lblSevC2.BackColor = System.Drawing.Color.Orange
        Me.lblSevC2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSevC2.Location = New System.Drawing.Point(24, 280)
        Me.lblSevC2.Name = "lblSevC2"
        Me.lblSevC2.Size = New System.Drawing.Size(18, 18)
        Me.lblSevC2.TabIndex = 126
        Me.lblSevC2.Visible = False
        '
        'lblSevT1
        '
        Me.lblSevT1.AutoSize = True
        Me.lblSevT1.Location = New System.Drawing.Point(48, 256)
        Me.lblSevT1.Name = "lblSevT1"
        Me.lblSevT1.Size = New System.Drawing.Size(37, 18)
        Me.lblSevT1.TabIndex = 125
        Me.lblSevT1.Text = "Fatal"
        Me.lblSevT1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSevT1.Visible = False
        '
        'lblSevC1
        '
        Me.lblSevC1.BackColor = System.Drawing.Color.Firebrick
        Me.lblSevC1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSevC1.Location = New System.Drawing.Point(24, 256)
        Me.lblSevC1.Name = "lblSevC1"
        Me.lblSevC1.Size = New System.Drawing.Size(18, 18)
        Me.lblSevC1.TabIndex = 124
        Me.lblSevC1.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(23, 8)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(256, 237)
        Me.PictureBox2.TabIndex = 114
        Me.PictureBox2.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.AutoScroll = True
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.lblDST15)
        Me.Panel3.Controls.Add(Me.lblDSC15)
        Me.Panel3.Controls.Add(Me.lblDST14)
        Me.Panel3.Controls.Add(Me.lblDSC14)
        Me.Panel3.Controls.Add(Me.lblDST13)
        Me.Panel3.Controls.Add(Me.lblDSC13)
        Me.Panel3.Controls.Add(Me.lblDST12)
        Me.Panel3.Controls.Add(Me.lblDSC12)
        Me.Panel3.Controls.Add(Me.lblDST11)
        Me.Panel3.Controls.Add(Me.lblDSC11)
        Me.Panel3.Controls.Add(Me.lblDST10)
        Me.Panel3.Controls.Add(Me.lblDSC10)
        Me.Panel3.Controls.Add(Me.lblDST9)
        Me.Panel3.Controls.Add(Me.lblDSC9)
        Me.Panel3.Controls.Add(Me.lblDST8)
        Me.Panel3.Controls.Add(Me.lblDSC8)
        Me.Panel3.Controls.Add(Me.lblDST7)
        Me.Panel3.Controls.Add(Me.lblDSC7)
        Me.Panel3.Controls.Add(Me.lblDST6)
        Me.Panel3.Controls.Add(Me.lblDSC6)
        Me.Panel3.Controls.Add(Me.lblDST5)
        Me.Panel3.Controls.Add(Me.lblDSC5)
        Me.Panel3.Controls.Add(Me.lblDST4)
        Me.Panel3.Controls.Add(Me.lblDSC4)
        Me.Panel3.Controls.Add(Me.lblDST3)
        Me.Panel3.Controls.Add(Me.lblDSC3)
        Me.Panel3.Controls.Add(Me.lblDST2)
        Me.Panel3.Controls.Add(Me.lblDSC2)
        Me.Panel3.Controls.Add(Me.lblDST1)
        Me.Panel3.Controls.Add(Me.lblDSC1)
        Me.Panel3.Controls.Add(Me.PictureBox3)
        Me.Panel3.Location = New System.Drawing.Point(680, 184)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(302, 400)
        Me.Panel3.TabIndex = 20
        '
        'lblDST15
        '
        Me.lblDST15.AutoSize = True
        Me.lblDST15.Location = New System.Drawing.Point(48, 592)
        Me.lblDST15.Name = "lblDST15"
        Me.lblDST15.Size = New System.Drawing.Size(40, 18)
        Me.lblDST15.TabIndex = 159
        Me.lblDST15.Text = "Fixed"
        Me.lblDST15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDST15.Visible = False
        '
        'lblDSC15
        '
        Me.lblDSC15.BackColor = System.Drawing.Color.Orange
        Me.lblDSC15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDSC15.Location = New System.Drawing.Point(24, 592)
        Me.lblDSC15.Name = "lblDSC15"
        Me.lblDSC15.Size = New System.Drawing.Size(18, 18)
        Me.lblDSC15.TabIndex = 158
        Me.lblDSC15.Visible = False
        '
        'lblDST14
        '
        Me.lblDST14.AutoSize = True
        Me.lblDST14.Location = New System.Drawing.Point(48, 568)
        Me.lblDST14.Name = "lblDST14"
        Me.lblDST14.Size = New System.Drawing.Size(60, 18)
        Me.lblDST14.TabIndex = 157
        Me.lblDST14.Text = "Assigned"
        Me.lblDST14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDST14.Visible = False
        '
        'lblDSC14
        '
        Me.lblDSC14.BackColor = System.Drawing.Color.Firebrick
        Me.lblDSC14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDSC14.Location = New System.Drawing.Point(24, 568)
        Me.lblDSC14.Name = "lblDSC14"
        Me.lblDSC14.Size = New System.Drawing.Size(18, 18)
        Me.lblDSC14.TabIndex = 156
        Me.lblDSC14.Visible = False
        '
        'lblDST13
        '
        Me.lblDST13.AutoSize = True
        Me.lblDST13.BackColor = System.Drawing.SystemColors.Control
        Me.lblDST13.Location = New System.Drawing.Point(48, 544)
        Me.lblDST13.Name = "lblDST13"
        Me.lblDST13.Size = New System.Drawing.Size(74, 18)
        Me.lblDST13.TabIndex = 155
        Me.lblDST13.Text = "Unassigned"
        Me.lblDST13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDST13.Visible = False
        '
        'lblDSC13
        '
        Me.lblDSC13.BackColor = System.Drawing.Color.Yellow
        Me.lblDSC13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDSC13.Location = New System.Drawing.Point(24, 544)
        Me.lblDSC13.Name = "lblDSC13"
        Me.lblDSC13.Size = New System.Drawing.Size(18, 18)
        Me.lblDSC13.TabIndex = 154
        Me.lblDSC13.Visible = False
        '
        'lblDST12
        '
        Me.lblDST12.AutoSize = True
        Me.lblDST12.Location = New System.Drawing.Point(48, 520)
        Me.lblDST12.Name = "lblDST12"
        Me.lblDST12.Size = New System.Drawing.Size(40, 18)
        Me.lblDST12.TabIndex = 153
        Me.lblDST12.Text = "Fixed"
        Me.lblDST12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDST12.Visible = False
        '
        'lblDSC12
        '
        Me.lblDSC12.BackColor = System.Drawing.Color.Orange
        Me.lblDSC12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDSC12.Location = New System.Drawing.Point(24, 520)
        Me.lblDSC12.Name = "lblDSC12"
        Me.lblDSC12.Size = New System.Drawing.Size(18, 18)
        Me.lblDSC12.TabIndex = 152
        Me.lblDSC12.Visible = False
        '
        'lblDST11
        '
        Me.lblDST11.AutoSize = True
        Me.lblDST11.Location = New System.Drawing.Point(48, 496)
        Me.lblDST11.Name = "lblDST11"
        Me.lblDST11.Size = New System.Drawing.Size(60, 18)
        Me.lblDST11.TabIndex = 151
        Me.lblDST11.Text = "Assigned"
        Me.lblDST11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDST11.Visible = False
        '
        'lblDSC11
        '
        Me.lblDSC11.BackColor = System.Drawing.Color.Firebrick
        Me.lblDSC11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDSC11.Location = New System.Drawing.Point(24, 496)
        Me.lblDSC11.Name = "lblDSC11"
        Me.lblDSC11.Size = New System.Drawing.Size(18, 18)
        Me.lblDSC11.TabIndex = 150
        Me.lblDSC11.Visible = False
        '
        'lblDST10
        '
        Me.lblDST10.AutoSize = True
        Me.lblDST10.Location = New System.Drawing.Point(48, 472)
        Me.lblDST10.Name = "lblDST10"
        Me.lblDST10.Size = New System.Drawing.Size(40, 18)
        Me.lblDST10.TabIndex = 149
        Me.lblDST10.Text = "Fixed"
        Me.lblDST10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDST10.Visible = False
        '
        'lblDSC10
        '
        Me.lblDSC10.BackColor = System.Drawing.Color.Orange
        Me.lblDSC10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDSC10.Location = New System.Drawing.Point(24, 472)
        Me.lblDSC10.Name = "lblDSC10"
        Me.lblDSC10.Size = New System.Drawing.Size(18, 18)
        Me.lblDSC10.TabIndex = 148
        Me.lblDSC10.Visible = False
        '
        'lblDST9
        '
        Me.lblDST9.AutoSize = True
        Me.lblDST9.Location = New System.Drawing.Point(48, 448)
        Me.lblDST9.Name = "lblDST9"
        Me.lblDST9.Size = New System.Drawing.Size(60, 18)
        Me.lblDST9.TabIndex = 147
        Me.lblDST9.Text = "Assigned"
        Me.lblDST9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDST9.Visible = False
        '
        'lblDSC9
        '
        Me.lblDSC9.BackColor = System.Drawing.Color.Firebrick
        Me.lblDSC9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDSC9.Location = New System.Drawing.Point(24, 448)
        Me.lblDSC9.Name = "lblDSC9"
        Me.lblDSC9.Size = New System.Drawing.Size(18, 18)
        Me.lblDSC9.TabIndex = 146
        Me.lblDSC9.Visible = False
        '
        'lblDST8
        '
        Me.lblDST8.AutoSize = True
        Me.lblDST8.BackColor = System.Drawing.SystemColors.Control
        Me.lblDST8.Location = New System.Drawing.Point(48, 424)
        Me.lblDST8.Name = "lblDST8"
        Me.lblDST8.Size = New System.Drawing.Size(74, 18)
        Me.lblDST8.TabIndex = 145
        Me.lblDST8.Text = "Unassigned"
        Me.lblDST8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDST8.Visible = False
        '
        'lblDSC8
        '
        Me.lblDSC8.BackColor = System.Drawing.Color.Yellow
        Me.lblDSC8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDSC8.Location = New System.Drawing.Point(24, 424)
        Me.lblDSC8.Name = "lblDSC8"
        Me.lblDSC8.Size = New System.Drawing.Size(18, 18)
        Me.lblDSC8.TabIndex = 144
        Me.lblDSC8.Visible = False
        '
        'lblDST7
        '
        Me.lblDST7.AutoSize = True
        Me.lblDST7.Location = New System.Drawing.Point(48, 400)
        Me.lblDST7.Name = "lblDST7"
        Me.lblDST7.Size = New System.Drawing.Size(40, 18)
        Me.lblDST7.TabIndex = 143
        Me.lblDST7.Text = "Fixed"
        Me.lblDST7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDST7.Visible = False
        '
        'lblDSC7
        '
        Me.lblDSC7.BackColor = System.Drawing.Color.Orange
        Me.lblDSC7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDSC7.Location = New System.Drawing.Point(24, 400)
        Me.lblDSC7.Name = "lblDSC7"
        Me.lblDSC7.Size = New System.Drawing.Size(18, 18)
        Me.lblDSC7.TabIndex = 142
        Me.lblDSC7.Visible = False
        '
        'lblDST6
        '
        Me.lblDST6.AutoSize = True
        Me.lblDST6.Location = New System.Drawing.Point(48, 376)
        Me.lblDST6.Name = "lblDST6"
        Me.lblDST6.Size = New System.Drawing.Size(60, 18)
        Me.lblDST6.TabIndex = 141
        Me.lblDST6.Text = "Assigned"
        Me.lblDST6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDST6.Visible = False
        '
        'lblDSC6
        '
        Me.lblDSC6.BackColor = System.Drawing.Color.Firebrick
        Me.lblDSC6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDSC6.Location = New System.Drawing.Point(24, 376)
        Me.lblDSC6.Name = "lblDSC6"
        Me.lblDSC6.Size = New System.Drawing.Size(18, 18)
        Me.lblDSC6.TabIndex = 140
        Me.lblDSC6.Visible = False
        '
        'lblDST5
        '
        Me.lblDST5.AutoSize = True
        Me.lblDST5.Location = New System.Drawing.Point(48, 352)
        Me.lblDST5.Name = "lblDST5"
        Me.lblDST5.Size = New System.Drawing.Size(40, 18)
        Me.lblDST5.TabIndex = 139
        Me.lblDST5.Text = "Fixed"
        Me.lblDST5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDST5.Visible = False
        '
        'lblDSC5
        '
        Me.lblDSC5.BackColor = System.Drawing.Color.Orange
        Me.lblDSC5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDSC5.Location = New System.Drawing.Point(24, 352)
        Me.lblDSC5.Name = "lblDSC5"
        Me.lblDSC5.Size = New System.Drawing.Size(18, 18)
        Me.lblDSC5.TabIndex = 138
        Me.lblDSC5.Visible = False
        '
        'lblDST4
        '
        Me.lblDST4.AutoSize = True
        Me.lblDST4.Location = New System.Drawing.Point(48, 328)
        Me.lblDST4.Name = "lblDST4"
        Me.lblDST4.Size = New System.Drawing.Size(60, 18)
        Me.lblDST4.TabIndex = 137
        Me.lblDST4.Text = "Assigned"
        Me.lblDST4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDST4.Visible = False
        '
        'lblDSC4
        '
        Me.lblDSC4.BackColor = System.Drawing.Color.Firebrick
        Me.lblDSC4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDSC4.Location = New System.Drawing.Point(24, 328)
        Me.lblDSC4.Name = "lblDSC4"
        Me.lblDSC4.Size = New System.Drawing.Size(18, 18)
        Me.lblDSC4.TabIndex = 136
        Me.lblDSC4.Visible = False
        '
        'lblDST3
        '
        Me.lblDST3.AutoSize = True
        Me.lblDST3.BackColor = System.Drawing.SystemColors.Control
        Me.lblDST3.Location = New System.Drawing.Point(48, 304)
        Me.lblDST3.Name = "lblDST3"
        Me.lblDST3.Size = New System.Drawing.Size(74, 18)
        Me.lblDST3.TabIndex = 135
        Me.lblDST3.Text = "Unassigned"
        Me.lblDST3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDST3.Visible = False
        '
        'lblDSC3
        '
        Me.lblDSC3.BackColor = System.Drawing.Color.Yellow
        Me.lblDSC3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDSC3.Location = New System.Drawing.Point(24, 304)
        Me.lblDSC3.Name = "lblDSC3"
        Me.lblDSC3.Size = New System.Drawing.Size(18, 18)
        Me.lblDSC3.TabIndex = 134
        Me.lblDSC3.Visible = False
        '
        'lblDST2
        '
        Me.lblDST2.AutoSize = True
        Me.lblDST2.Location = New System.Drawing.Point(48, 280)
        Me.lblDST2.Name = "lblDST2"
        Me.lblDST2.Size = New System.Drawing.Size(40, 18)
        Me.lblDST2.TabIndex = 133
        Me.lblDST2.Text = "Fixed"
        Me.lblDST2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDST2.Visible = False
        '
        'lblDSC2
        '
        Me.lblDSC2.BackColor = System.Drawing.Color.Orange
        Me.lblDSC2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDSC2.Location = New System.Drawing.Point(24, 280)
        Me.lblDSC2.Name = "lblDSC2"
        Me.lblDSC2.Size = New System.Drawing.Size(18, 18)
        Me.lblDSC2.TabIndex = 132
        Me.lblDSC2.Visible = False
        '
        'lblDST1
        '
        Me.lblDST1.AutoSize = True
        Me.lblDST1.Location = New System.Drawing.Point(48, 256)
        Me.lblDST1.Name = "lblDST1"
        Me.lblDST1.Size = New System.Drawing.Size(60, 18)
        Me.lblDST1.TabIndex = 131
        Me.lblDST1.Text = "Assigned"
        Me.lblDST1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDST1.Visible = False
        '
        'lblDSC1
        '
        Me.lblDSC1.BackColor = System.Drawing.Color.Firebrick
        Me.lblDSC1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDSC1.Location = New System.Drawing.Point(24, 256)
        Me.lblDSC1.Name = "lblDSC1"
        Me.lblDSC1.Size = New System.Drawing.Size(18, 18)
        Me.lblDSC1.TabIndex = 130
        Me.lblDSC1.Visible = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(19, 8)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(264, 237)
        Me.PictureBox3.TabIndex = 120
        Me.PictureBox3.TabStop = False
        '
        'frmNewCharts
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(1018, 624)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.gbDocument)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.AnalysisHelp.SetHelpKeyword(Me, "Reports\Soltazo_Defect_Analysis.htm#Analysis")
        Me.AnalysisHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Name = "frmNewCharts"
        Me.AnalysisHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Analysis Charts"
        Me.gbDocument.ResumeLayout(False)
        Me.gbDocument.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
