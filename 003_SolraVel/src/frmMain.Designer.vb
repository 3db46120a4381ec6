<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.gbBackTypes = New System.Windows.Forms.GroupBox()
        Me.rdoLegacyTreas = New System.Windows.Forms.RadioButton()
        Me.rdoRemoteBackups = New System.Windows.Forms.RadioButton()
        Me.rdoSpecial = New System.Windows.Forms.RadioButton()
        Me.rdoWorkstation = New System.Windows.Forms.RadioButton()
        Me.lblListViewInstruct = New System.Windows.Forms.Label()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.lblInformation = New System.Windows.Forms.Label()
        Me.btnAdmin = New System.Windows.Forms.Button()
        Me.lblLocked = New System.Windows.Forms.Label()
        Me.lblDevInfo4 = New System.Windows.Forms.Label()
        Me.pnlRestore = New System.Windows.Forms.Panel()
        Me.lblRestProgressInfo2 = New System.Windows.Forms.Label()
        Me.lblRestStepProgress = New System.Windows.Forms.Label()
        Me.pbRestore = New SolraVel.ProgressBarColor()
        Me.lblRestStep = New System.Windows.Forms.Label()
        Me.lblRestProgressInfo = New System.Windows.Forms.Label()
        Me.lblRestTitle = New System.Windows.Forms.Label()
        Me.lblRestProd = New System.Windows.Forms.Label()
        Me.lblRestDate = New System.Windows.Forms.Label()
        Me.lblRestBUName = New System.Windows.Forms.Label()
        Me.lblRestDB = New System.Windows.Forms.Label()
        Me.lblDevInfoInvis1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblInfoRestore3 = New System.Windows.Forms.Label()
        Me.lblInfoRestore2 = New System.Windows.Forms.Label()
        Me.lblInfoRestore1 = New System.Windows.Forms.Label()
        Me.btnRestore = New System.Windows.Forms.Button()
        Me.GroupDeviceValues = New System.Windows.Forms.GroupBox()
        Me.lblCloudEnabled = New System.Windows.Forms.Label()
        Me.lblBackTypeDetails = New System.Windows.Forms.Label()
        Me.lbldetail6 = New System.Windows.Forms.Label()
        Me.lblFriendlyName = New System.Windows.Forms.Label()
        Me.LblDetail2 = New System.Windows.Forms.Label()
        Me.LblDetail1 = New System.Windows.Forms.Label()
        Me.lblCatalog = New System.Windows.Forms.Label()
        Me.LblDetail4 = New System.Windows.Forms.Label()
        Me.LblDetail5 = New System.Windows.Forms.Label()
        Me.lblMediaDescr = New System.Windows.Forms.Label()
        Me.lblDateSpan = New System.Windows.Forms.Label()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.lblError = New System.Windows.Forms.Label()
        Me.lblDevInfo1 = New System.Windows.Forms.Label()
        Me.lblDevInfo2 = New System.Windows.Forms.Label()
        Me.lblDevInfo3 = New System.Windows.Forms.Label()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.gbBackTypes.SuspendLayout()
        Me.pnlRestore.SuspendLayout()
        Me.GroupDeviceValues.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbBackTypes
        '
        Me.gbBackTypes.BackColor = System.Drawing.Color.LightGray
        Me.gbBackTypes.Controls.Add(Me.rdoLegacyTreas)
        Me.gbBackTypes.Controls.Add(Me.rdoRemoteBackups)
        Me.gbBackTypes.Controls.Add(Me.rdoSpecial)
        Me.gbBackTypes.Controls.Add(Me.rdoWorkstation)
        Me.gbBackTypes.Enabled = False
        Me.gbBackTypes.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbBackTypes.ForeColor = System.Drawing.Color.Blue
        Me.gbBackTypes.Location = New System.Drawing.Point(12, 13)
        Me.gbBackTypes.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbBackTypes.Name = "gbBackTypes"
        Me.gbBackTypes.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbBackTypes.Size = New System.Drawing.Size(741, 57)
        Me.gbBackTypes.TabIndex = 68
        Me.gbBackTypes.TabStop = False
        Me.gbBackTypes.Text = "Select the type of backup to view:"
        Me.gbBackTypes.Visible = False
        '
        'rdoLegacyTreas
        '
        Me.rdoLegacyTreas.AutoSize = True
        Me.rdoLegacyTreas.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoLegacyTreas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdoLegacyTreas.Location = New System.Drawing.Point(194, 58)
        Me.rdoLegacyTreas.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.rdoLegacyTreas.Name = "rdoLegacyTreas"
        Me.rdoLegacyTreas.Size = New System.Drawing.Size(159, 22)
        Me.rdoLegacyTreas.TabIndex = 66
        Me.rdoLegacyTreas.TabStop = True
        Me.rdoLegacyTreas.Text = "Old  Treasury Backups"
        Me.rdoLegacyTreas.UseVisualStyleBackColor = True
        Me.rdoLegacyTreas.Visible = False
        '
        'rdoRemoteBackups
        '
        Me.rdoRemoteBackups.AutoSize = True
        Me.rdoRemoteBackups.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoRemoteBackups.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdoRemoteBackups.Location = New System.Drawing.Point(321, 27)
        Me.rdoRemoteBackups.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.rdoRemoteBackups.Name = "rdoRemoteBackups"
        Me.rdoRemoteBackups.Size = New System.Drawing.Size(121, 22)
        Me.rdoRemoteBackups.TabIndex = 65
        Me.rdoRemoteBackups.TabStop = True
        Me.rdoRemoteBackups.Text = "Offsite Backups"
        Me.rdoRemoteBackups.UseVisualStyleBackColor = True
        '
        'rdoSpecial
        '
        Me.rdoSpecial.AutoSize = True
        Me.rdoSpecial.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoSpecial.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdoSpecial.Location = New System.Drawing.Point(589, 27)
        Me.rdoSpecial.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.rdoSpecial.Name = "rdoSpecial"
        Me.rdoSpecial.Size = New System.Drawing.Size(115, 22)
        Me.rdoSpecial.TabIndex = 62
        Me.rdoSpecial.TabStop = True
        Me.rdoSpecial.Text = "Other Backups"
        Me.rdoSpecial.UseVisualStyleBackColor = True
        '
        'rdoWorkstation
        '
        Me.rdoWorkstation.AutoSize = True
        Me.rdoWorkstation.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoWorkstation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdoWorkstation.Location = New System.Drawing.Point(51, 27)
        Me.rdoWorkstation.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.rdoWorkstation.Name = "rdoWorkstation"
        Me.rdoWorkstation.Size = New System.Drawing.Size(110, 22)
        Me.rdoWorkstation.TabIndex = 60
        Me.rdoWorkstation.TabStop = True
        Me.rdoWorkstation.Text = "Local Backups"
        Me.rdoWorkstation.UseVisualStyleBackColor = True
        '
        'lblListViewInstruct
        '
        Me.lblListViewInstruct.AutoSize = True
        Me.lblListViewInstruct.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblListViewInstruct.ForeColor = System.Drawing.Color.Blue
        Me.lblListViewInstruct.Location = New System.Drawing.Point(12, 89)
        Me.lblListViewInstruct.Name = "lblListViewInstruct"
        Me.lblListViewInstruct.Size = New System.Drawing.Size(415, 18)
        Me.lblListViewInstruct.TabIndex = 70
        Me.lblListViewInstruct.Text = "Select a database to restore and click the Next button to continue."
        Me.lblListViewInstruct.Visible = False
        '
        'btnExit
        '
        Me.btnExit.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.Location = New System.Drawing.Point(617, 427)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(136, 28)
        Me.btnExit.TabIndex = 71
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Enabled = False
        Me.btnNext.Location = New System.Drawing.Point(475, 427)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(136, 28)
        Me.btnNext.TabIndex = 72
        Me.btnNext.Text = "Next"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'lblInformation
        '
        Me.lblInformation.AutoSize = True
        Me.lblInformation.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInformation.Location = New System.Drawing.Point(12, 107)
        Me.lblInformation.Name = "lblInformation"
        Me.lblInformation.Size = New System.Drawing.Size(538, 15)
        Me.lblInformation.TabIndex = 73
        Me.lblInformation.Text = "- An automatic backup will be performed prior to restoration, it will be placed i" &
    "n the ""other backups""."
        Me.lblInformation.Visible = False
        '
        'btnAdmin
        '
        Me.btnAdmin.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdmin.Location = New System.Drawing.Point(11, 427)
        Me.btnAdmin.Name = "btnAdmin"
        Me.btnAdmin.Size = New System.Drawing.Size(136, 28)
        Me.btnAdmin.TabIndex = 74
        Me.btnAdmin.Text = "Unlock CYBELIO"
        Me.btnAdmin.UseVisualStyleBackColor = True
        Me.btnAdmin.Visible = False
        '
        'lblLocked
        '
        Me.lblLocked.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocked.ForeColor = System.Drawing.Color.Blue
        Me.lblLocked.Location = New System.Drawing.Point(879, 589)
        Me.lblLocked.Name = "lblLocked"
        Me.lblLocked.Size = New System.Drawing.Size(256, 210)
        Me.lblLocked.TabIndex = 75
        Me.lblLocked.Text = resources.GetString("lblLocked.Text")
        Me.lblLocked.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblLocked.Visible = False
        '
        'lblDevInfo4
        '
        Me.lblDevInfo4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDevInfo4.Location = New System.Drawing.Point(9, 209)
        Me.lblDevInfo4.Name = "lblDevInfo4"
        Me.lblDevInfo4.Size = New System.Drawing.Size(389, 111)
        Me.lblDevInfo4.TabIndex = 76
        Me.lblDevInfo4.Text = "One or more controls are drawn on initialization of the main form." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "*Listview box for backups" &
    Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lblDevInfo4.Visible = False
        '
        'pnlRestore
        '
        Me.pnlRestore.Controls.Add(Me.lblRestProgressInfo2)
        Me.pnlRestore.Controls.Add(Me.lblRestStepProgress)
        Me.pnlRestore.Controls.Add(Me.pbRestore)
        Me.pnlRestore.Controls.Add(Me.lblRestStep)
        Me.pnlRestore.Controls.Add(Me.lblRestProgressInfo)
        Me.pnlRestore.Controls.Add(Me.lblRestTitle)
        Me.pnlRestore.Controls.Add(Me.lblRestProd)
        Me.pnlRestore.Controls.Add(Me.lblRestDate)
        Me.pnlRestore.Controls.Add(Me.lblRestBUName)
        Me.pnlRestore.Controls.Add(Me.lblRestDB)
        Me.pnlRestore.Controls.Add(Me.lblDevInfoInvis1)
        Me.pnlRestore.Controls.Add(Me.Label5)
        Me.pnlRestore.Controls.Add(Me.lblInfoRestore3)
        Me.pnlRestore.Controls.Add(Me.lblInfoRestore2)
        Me.pnlRestore.Controls.Add(Me.lblInfoRestore1)
        Me.pnlRestore.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlRestore.Location = New System.Drawing.Point(3, 542)
        Me.pnlRestore.Name = "pnlRestore"
        Me.pnlRestore.Size = New System.Drawing.Size(763, 412)
        Me.pnlRestore.TabIndex = 77
        Me.pnlRestore.Visible = False
        '
        'lblRestProgressInfo2
        '
        Me.lblRestProgressInfo2.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRestProgressInfo2.ForeColor = System.Drawing.Color.Blue
        Me.lblRestProgressInfo2.Location = New System.Drawing.Point(390, 183)
        Me.lblRestProgressInfo2.Name = "lblRestProgressInfo2"
        Me.lblRestProgressInfo2.Size = New System.Drawing.Size(68, 17)
        Me.lblRestProgressInfo2.TabIndex = 17
        Me.lblRestProgressInfo2.Text = "Progress:"
        Me.lblRestProgressInfo2.Visible = False
        '
        'lblRestStepProgress
        '
        Me.lblRestStepProgress.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRestStepProgress.Location = New System.Drawing.Point(464, 183)
        Me.lblRestStepProgress.Name = "lblRestStepProgress"
        Me.lblRestStepProgress.Size = New System.Drawing.Size(286, 20)
        Me.lblRestStepProgress.TabIndex = 16
        Me.lblRestStepProgress.Text = "Restoration Step"
        Me.lblRestStepProgress.Visible = False
        '
        'pbRestore
        '
        Me.pbRestore.Color = System.Drawing.Color.Blue
        Me.pbRestore.DrawEveryFrame = False
        Me.pbRestore.ForeColor = System.Drawing.Color.Blue
        Me.pbRestore.Location = New System.Drawing.Point(22, 232)
        Me.pbRestore.Name = "pbRestore"
        Me.pbRestore.Rec = New System.Drawing.Rectangle(0, 0, -4, 4)
        Me.pbRestore.Size = New System.Drawing.Size(729, 8)
        Me.pbRestore.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pbRestore.TabIndex = 15
        Me.pbRestore.Visible = False
        '
        'lblRestStep
        '
        Me.lblRestStep.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRestStep.Location = New System.Drawing.Point(176, 183)
        Me.lblRestStep.Name = "lblRestStep"
        Me.lblRestStep.Size = New System.Drawing.Size(199, 20)
        Me.lblRestStep.TabIndex = 14
        Me.lblRestStep.Text = "Restoration Step"
        Me.lblRestStep.Visible = False
        '
        'lblRestProgressInfo
        '
        Me.lblRestProgressInfo.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRestProgressInfo.ForeColor = System.Drawing.Color.Blue
        Me.lblRestProgressInfo.Location = New System.Drawing.Point(22, 183)
        Me.lblRestProgressInfo.Name = "lblRestProgressInfo"
        Me.lblRestProgressInfo.Size = New System.Drawing.Size(148, 31)
        Me.lblRestProgressInfo.TabIndex = 13
        Me.lblRestProgressInfo.Text = "Restoration Step:"
        Me.lblRestProgressInfo.Visible = False
        '
        'lblRestTitle
        '
        Me.lblRestTitle.Font = New System.Drawing.Font("Calibri", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRestTitle.ForeColor = System.Drawing.Color.Blue
        Me.lblRestTitle.Location = New System.Drawing.Point(19, 1)
        Me.lblRestTitle.Name = "lblRestTitle"
        Me.lblRestTitle.Size = New System.Drawing.Size(343, 32)
        Me.lblRestTitle.TabIndex = 11
        Me.lblRestTitle.Text = "Restoration information"
        '
        'lblRestProd
        '
        Me.lblRestProd.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRestProd.Location = New System.Drawing.Point(176, 152)
        Me.lblRestProd.Name = "lblRestProd"
        Me.lblRestProd.Size = New System.Drawing.Size(230, 18)
        Me.lblRestProd.TabIndex = 10
        Me.lblRestProd.Text = "Activity Fund"
        '
        'lblRestDate
        '
        Me.lblRestDate.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRestDate.Location = New System.Drawing.Point(176, 121)
        Me.lblRestDate.Name = "lblRestDate"
        Me.lblRestDate.Size = New System.Drawing.Size(186, 22)
        Me.lblRestDate.TabIndex = 8
        Me.lblRestDate.Text = "Date of Backup"
        '
        'lblRestBUName
        '
        Me.lblRestBUName.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRestBUName.Location = New System.Drawing.Point(176, 90)
        Me.lblRestBUName.Name = "lblRestBUName"
        Me.lblRestBUName.Size = New System.Drawing.Size(308, 18)
        Me.lblRestBUName.TabIndex = 7
        Me.lblRestBUName.Text = "BackupName.bak"
        '
        'lblRestDB
        '
        Me.lblRestDB.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRestDB.Location = New System.Drawing.Point(176, 59)
        Me.lblRestDB.Name = "lblRestDB"
        Me.lblRestDB.Size = New System.Drawing.Size(265, 20)
        Me.lblRestDB.TabIndex = 6
        Me.lblRestDB.Text = "Database Name"
        '
        'lblDevInfoInvis1
        '
        Me.lblDevInfoInvis1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDevInfoInvis1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDevInfoInvis1.Location = New System.Drawing.Point(22, 240)
        Me.lblDevInfoInvis1.Name = "lblDevInfoInvis1"
        Me.lblDevInfoInvis1.Size = New System.Drawing.Size(729, 160)
        Me.lblDevInfoInvis1.TabIndex = 5
        Me.lblDevInfoInvis1.Text = resources.GetString("lblDevInfoInvis1.Text")
        Me.lblDevInfoInvis1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(22, 152)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(148, 31)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Product:"
        '
        'lblInfoRestore3
        '
        Me.lblInfoRestore3.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfoRestore3.ForeColor = System.Drawing.Color.Blue
        Me.lblInfoRestore3.Location = New System.Drawing.Point(22, 121)
        Me.lblInfoRestore3.Name = "lblInfoRestore3"
        Me.lblInfoRestore3.Size = New System.Drawing.Size(148, 31)
        Me.lblInfoRestore3.TabIndex = 2
        Me.lblInfoRestore3.Text = "Created on:"
        '
        'lblInfoRestore2
        '
        Me.lblInfoRestore2.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfoRestore2.ForeColor = System.Drawing.Color.Blue
        Me.lblInfoRestore2.Location = New System.Drawing.Point(22, 90)
        Me.lblInfoRestore2.Name = "lblInfoRestore2"
        Me.lblInfoRestore2.Size = New System.Drawing.Size(148, 31)
        Me.lblInfoRestore2.TabIndex = 1
        Me.lblInfoRestore2.Text = "From Device Backup:"
        '
        'lblInfoRestore1
        '
        Me.lblInfoRestore1.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfoRestore1.ForeColor = System.Drawing.Color.Blue
        Me.lblInfoRestore1.Location = New System.Drawing.Point(22, 59)
        Me.lblInfoRestore1.Name = "lblInfoRestore1"
        Me.lblInfoRestore1.Size = New System.Drawing.Size(148, 31)
        Me.lblInfoRestore1.TabIndex = 0
        Me.lblInfoRestore1.Text = "Restore to database:"
        '
        'btnRestore
        '
        Me.btnRestore.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRestore.Location = New System.Drawing.Point(475, 427)
        Me.btnRestore.Name = "btnRestore"
        Me.btnRestore.Size = New System.Drawing.Size(136, 28)
        Me.btnRestore.TabIndex = 78
        Me.btnRestore.Text = "Restore"
        Me.btnRestore.UseVisualStyleBackColor = True
        Me.btnRestore.Visible = False
        '
        'GroupDeviceValues
        '
        Me.GroupDeviceValues.BackColor = System.Drawing.Color.LightGray
        Me.GroupDeviceValues.Controls.Add(Me.lblCloudEnabled)
        Me.GroupDeviceValues.Controls.Add(Me.lblBackTypeDetails)
        Me.GroupDeviceValues.Controls.Add(Me.lbldetail6)
        Me.GroupDeviceValues.Controls.Add(Me.lblFriendlyName)
        Me.GroupDeviceValues.Controls.Add(Me.LblDetail2)
        Me.GroupDeviceValues.Controls.Add(Me.LblDetail1)
        Me.GroupDeviceValues.Controls.Add(Me.lblCatalog)
        Me.GroupDeviceValues.Controls.Add(Me.LblDetail4)
        Me.GroupDeviceValues.Controls.Add(Me.LblDetail5)
        Me.GroupDeviceValues.Controls.Add(Me.lblMediaDescr)
        Me.GroupDeviceValues.Controls.Add(Me.lblDateSpan)
        Me.GroupDeviceValues.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupDeviceValues.ForeColor = System.Drawing.Color.Blue
        Me.GroupDeviceValues.Location = New System.Drawing.Point(759, 13)
        Me.GroupDeviceValues.Name = "GroupDeviceValues"
        Me.GroupDeviceValues.Size = New System.Drawing.Size(212, 442)
        Me.GroupDeviceValues.TabIndex = 79
        Me.GroupDeviceValues.TabStop = False
        Me.GroupDeviceValues.Text = "Backup File Details: "
        '
        'lblCloudEnabled
        '
        Me.lblCloudEnabled.AutoSize = True
        Me.lblCloudEnabled.Font = New System.Drawing.Font("Calibri", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCloudEnabled.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.lblCloudEnabled.Location = New System.Drawing.Point(8, 419)
        Me.lblCloudEnabled.Name = "lblCloudEnabled"
        Me.lblCloudEnabled.Size = New System.Drawing.Size(97, 18)
        Me.lblCloudEnabled.TabIndex = 78
        Me.lblCloudEnabled.Text = "Cloud Enabled"
        Me.lblCloudEnabled.Visible = False
        '
        'lblBackTypeDetails
        '
        Me.lblBackTypeDetails.AutoSize = True
        Me.lblBackTypeDetails.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBackTypeDetails.ForeColor = System.Drawing.Color.Black
        Me.lblBackTypeDetails.Location = New System.Drawing.Point(12, 181)
        Me.lblBackTypeDetails.Name = "lblBackTypeDetails"
        Me.lblBackTypeDetails.Size = New System.Drawing.Size(74, 15)
        Me.lblBackTypeDetails.TabIndex = 77
        Me.lblBackTypeDetails.Text = "Backup Type"
        '
        'lbldetail6
        '
        Me.lbldetail6.AutoSize = True
        Me.lbldetail6.Font = New System.Drawing.Font("Calibri", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldetail6.Location = New System.Drawing.Point(8, 166)
        Me.lbldetail6.Name = "lbldetail6"
        Me.lbldetail6.Size = New System.Drawing.Size(78, 15)
        Me.lbldetail6.TabIndex = 76
        Me.lbldetail6.Text = "Backup Type:"
        '
        'lblFriendlyName
        '
        Me.lblFriendlyName.AutoSize = True
        Me.lblFriendlyName.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFriendlyName.ForeColor = System.Drawing.Color.Black
        Me.lblFriendlyName.Location = New System.Drawing.Point(12, 102)
        Me.lblFriendlyName.Name = "lblFriendlyName"
        Me.lblFriendlyName.Size = New System.Drawing.Size(87, 15)
        Me.lblFriendlyName.TabIndex = 75
        Me.lblFriendlyName.Text = "Friendly Name"
        '
        'LblDetail2
        '
        Me.LblDetail2.AutoSize = True
        Me.LblDetail2.Font = New System.Drawing.Font("Calibri", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDetail2.Location = New System.Drawing.Point(8, 86)
        Me.LblDetail2.Name = "LblDetail2"
        Me.LblDetail2.Size = New System.Drawing.Size(144, 15)
        Me.LblDetail2.TabIndex = 74
        Me.LblDetail2.Text = "Friendly Database Name:"
        '
        'LblDetail1
        '
        Me.LblDetail1.AutoSize = True
        Me.LblDetail1.Font = New System.Drawing.Font("Calibri", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDetail1.Location = New System.Drawing.Point(8, 46)
        Me.LblDetail1.Name = "LblDetail1"
        Me.LblDetail1.Size = New System.Drawing.Size(97, 15)
        Me.LblDetail1.TabIndex = 73
        Me.LblDetail1.Text = "Database Name:"
        '
        'lblCatalog
        '
        Me.lblCatalog.AutoSize = True
        Me.lblCatalog.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCatalog.ForeColor = System.Drawing.Color.Black
        Me.lblCatalog.Location = New System.Drawing.Point(12, 62)
        Me.lblCatalog.Name = "lblCatalog"
        Me.lblCatalog.Size = New System.Drawing.Size(69, 15)
        Me.lblCatalog.TabIndex = 72
        Me.lblCatalog.Text = "File Catalog"
        '
        'LblDetail4
        '
        Me.LblDetail4.AutoSize = True
        Me.LblDetail4.Font = New System.Drawing.Font("Calibri", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDetail4.Location = New System.Drawing.Point(8, 126)
        Me.LblDetail4.Name = "LblDetail4"
        Me.LblDetail4.Size = New System.Drawing.Size(87, 15)
        Me.LblDetail4.TabIndex = 71
        Me.LblDetail4.Text = "Age of backup:"
        '
        'LblDetail5
        '
        Me.LblDetail5.AutoSize = True
        Me.LblDetail5.Font = New System.Drawing.Font("Calibri", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDetail5.Location = New System.Drawing.Point(8, 206)
        Me.LblDetail5.Name = "LblDetail5"
        Me.LblDetail5.Size = New System.Drawing.Size(110, 15)
        Me.LblDetail5.TabIndex = 70
        Me.LblDetail5.Text = "Media Description:"
        '
        'lblMediaDescr
        '
        Me.lblMediaDescr.BackColor = System.Drawing.Color.LightGray
        Me.lblMediaDescr.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMediaDescr.ForeColor = System.Drawing.Color.Black
        Me.lblMediaDescr.Location = New System.Drawing.Point(12, 221)
        Me.lblMediaDescr.Name = "lblMediaDescr"
        Me.lblMediaDescr.Size = New System.Drawing.Size(188, 125)
        Me.lblMediaDescr.TabIndex = 68
        Me.lblMediaDescr.Text = "MediaDescription"
        '
        'lblDateSpan
        '
        Me.lblDateSpan.AutoSize = True
        Me.lblDateSpan.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateSpan.ForeColor = System.Drawing.Color.Black
        Me.lblDateSpan.Location = New System.Drawing.Point(12, 142)
        Me.lblDateSpan.Name = "lblDateSpan"
        Me.lblDateSpan.Size = New System.Drawing.Size(89, 15)
        Me.lblDateSpan.TabIndex = 65
        Me.lblDateSpan.Text = "DateTime Span"
        '
        'btnBack
        '
        Me.btnBack.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.Location = New System.Drawing.Point(333, 427)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(136, 28)
        Me.btnBack.TabIndex = 80
        Me.btnBack.Text = "Back"
        Me.btnBack.UseVisualStyleBackColor = True
        Me.btnBack.Visible = False
        '
        'lblError
        '
        Me.lblError.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblError.ForeColor = System.Drawing.Color.Red
        Me.lblError.Location = New System.Drawing.Point(880, 609)
        Me.lblError.Name = "lblError"
        Me.lblError.Size = New System.Drawing.Size(245, 173)
        Me.lblError.TabIndex = 81
        Me.lblError.Text = "An error has occurred while collecting service information about this catalog, ple" &
    "ase check service on server to see if catalog is truely attached."
        Me.lblError.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblError.Visible = False
        '
        'lblDevInfo1
        '
        Me.lblDevInfo1.Location = New System.Drawing.Point(0, 515)
        Me.lblDevInfo1.Name = "lblDevInfo1"
        Me.lblDevInfo1.Size = New System.Drawing.Size(310, 24)
        Me.lblDevInfo1.TabIndex = 13
        Me.lblDevInfo1.Text = "Page 2   -This label is always invisible, only for developer info."
        Me.lblDevInfo1.Visible = False
        '
        'lblDevInfo2
        '
        Me.lblDevInfo2.Location = New System.Drawing.Point(844, 584)
        Me.lblDevInfo2.Name = "lblDevInfo2"
        Me.lblDevInfo2.Size = New System.Drawing.Size(310, 24)
        Me.lblDevInfo2.TabIndex = 82
        Me.lblDevInfo2.Text = "Page 0   -This label is always invisible, only for developer info."
        Me.lblDevInfo2.Visible = False
        '
        'lblDevInfo3
        '
        Me.lblDevInfo3.Location = New System.Drawing.Point(12, 179)
        Me.lblDevInfo3.Name = "lblDevInfo3"
        Me.lblDevInfo3.Size = New System.Drawing.Size(310, 24)
        Me.lblDevInfo3.TabIndex = 83
        Me.lblDevInfo3.Text = "Page 1   -This label is always invisible, only for developer info."
        Me.lblDevInfo3.Visible = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(1174, 966)
        Me.Controls.Add(Me.lblDevInfo3)
        Me.Controls.Add(Me.lblDevInfo1)
        Me.Controls.Add(Me.lblDevInfo2)
        Me.Controls.Add(Me.lblError)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.GroupDeviceValues)
        Me.Controls.Add(Me.pnlRestore)
        Me.Controls.Add(Me.btnRestore)
        Me.Controls.Add(Me.lblDevInfo4)
        Me.Controls.Add(Me.lblLocked)
        Me.Controls.Add(Me.btnAdmin)
        Me.Controls.Add(Me.lblInformation)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.lblListViewInstruct)
        Me.Controls.Add(Me.gbBackTypes)
        Me.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CYBELIO Server Client"
        Me.gbBackTypes.ResumeLayout(False)
        Me.gbBackTypes.PerformLayout()
        Me.pnlRestore.ResumeLayout(False)
        Me.GroupDeviceValues.ResumeLayout(False)
        Me.GroupDeviceValues.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents gbBackTypes As GroupBox
    Friend WithEvents rdoRemoteBackups As RadioButton
    Friend WithEvents rdoSpecial As RadioButton
    Friend WithEvents rdoWorkstation As RadioButton
    Friend WithEvents lblListViewInstruct As Label
    Friend WithEvents btnExit As Button
    Friend WithEvents btnNext As Button
    Friend WithEvents lblInformation As Label
    Friend WithEvents btnAdmin As Button
    Friend WithEvents lblLocked As Label
    Friend WithEvents lblDevInfo4 As Label
    Friend WithEvents pnlRestore As Panel
    Friend WithEvents btnRestore As Button
    Friend WithEvents GroupDeviceValues As GroupBox
    Friend WithEvents lblFriendlyName As Label
    Friend WithEvents LblDetail2 As Label
    Friend WithEvents LblDetail1 As Label
    Friend WithEvents lblCatalog As Label
    Friend WithEvents LblDetail4 As Label
    Friend WithEvents LblDetail5 As Label
    Friend WithEvents lblMediaDescr As Label
    Friend WithEvents lblDateSpan As Label
    Friend WithEvents lblRestProd As Label
    Friend WithEvents lblRestDate As Label
    Friend WithEvents lblRestBUName As Label
    Friend WithEvents lblRestDB As Label
    Friend WithEvents lblDevInfoInvis1 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents lblInfoRestore3 As Label
    Friend WithEvents lblInfoRestore2 As Label
    Friend WithEvents lblInfoRestore1 As Label
    Friend WithEvents lblRestTitle As Label
    Friend WithEvents btnBack As Button
    Friend WithEvents lblError As Label
    Friend WithEvents lblDevInfo1 As Label
    Friend WithEvents lblDevInfo2 As Label
    Friend WithEvents lblDevInfo3 As Label
    Friend WithEvents lblRestStep As Label
    Friend WithEvents lblRestProgressInfo As Label
    Friend WithEvents pbRestore As ProgressBarColor
    Friend WithEvents lblRestStepProgress As Label
    Friend WithEvents lblRestProgressInfo2 As Label
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents lbldetail6 As Label
    Friend WithEvents lblBackTypeDetails As Label
    Friend WithEvents lblCloudEnabled As Label
    Friend WithEvents rdoLegacyTreas As RadioButton
End Class
