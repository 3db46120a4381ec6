<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMergeWizard
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMergeWizard))
        Me.tlpNextCancel = New System.Windows.Forms.TableLayoutPanel()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.tabMergeWizard = New System.Windows.Forms.TabControl()
        Me.tpChooseType = New System.Windows.Forms.TabPage()
        Me.pnlChooseTypeBorder = New System.Windows.Forms.Panel()
        Me.lblChooseTypeNote = New System.Windows.Forms.Label()
        Me.lblChooseTypeTitle = New System.Windows.Forms.Label()
        Me.rbExpenditure = New System.Windows.Forms.RadioButton()
        Me.lblChooseTypeRevExpend = New System.Windows.Forms.Label()
        Me.rbRevenue = New System.Windows.Forms.RadioButton()
        Me.tpAddFiles = New System.Windows.Forms.TabPage()
        Me.pnlAddFilesBorder = New System.Windows.Forms.Panel()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.clbMergeFiles = New System.Windows.Forms.CheckedListBox()
        Me.lblAddFilesNote = New System.Windows.Forms.Label()
        Me.lblAddFilesTitle = New System.Windows.Forms.Label()
        Me.lblAddFilesFileName = New System.Windows.Forms.Label()
        Me.lblAddFilesDate = New System.Windows.Forms.Label()
        Me.tpResults = New System.Windows.Forms.TabPage()
        Me.pnlResultsBorder = New System.Windows.Forms.Panel()
        Me.pnlResultsPreview = New System.Windows.Forms.Panel()
        Me.txtResults5200s = New System.Windows.Forms.TextBox()
        Me.txtResults5600s = New System.Windows.Forms.TextBox()
        Me.lblResults5600s = New System.Windows.Forms.Label()
        Me.lblResults5200s = New System.Windows.Forms.Label()
        Me.picResultsSmallLogo = New System.Windows.Forms.PictureBox()
        Me.lblResultsTitle = New System.Windows.Forms.Label()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.wbReportBrowser = New System.Windows.Forms.WebBrowser()
        Me.lblResultsNote = New System.Windows.Forms.Label()
        Me.tpSaveFile = New System.Windows.Forms.TabPage()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.tlpNextCancel.SuspendLayout()
        Me.tabMergeWizard.SuspendLayout()
        Me.tpChooseType.SuspendLayout()
        Me.pnlChooseTypeBorder.SuspendLayout()
        Me.tpAddFiles.SuspendLayout()
        Me.pnlAddFilesBorder.SuspendLayout()
        Me.tpResults.SuspendLayout()
        Me.pnlResultsBorder.SuspendLayout()
        Me.pnlResultsPreview.SuspendLayout()
        CType(Me.picResultsSmallLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlpNextCancel
        '
        resources.ApplyResources(Me.tlpNextCancel, "tlpNextCancel")
        Me.tlpNextCancel.Controls.Add(Me.btnNext, 0, 0)
        Me.tlpNextCancel.Controls.Add(Me.btnClose, 1, 0)
        Me.tlpNextCancel.Name = "tlpNextCancel"
        '
        'btnNext
        '
        resources.ApplyResources(Me.btnNext, "btnNext")
        Me.btnNext.Name = "btnNext"
        '
        'btnClose
        '
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Name = "btnClose"
        '
        'tabMergeWizard
        '
        Me.tabMergeWizard.Controls.Add(Me.tpChooseType)
        Me.tabMergeWizard.Controls.Add(Me.tpAddFiles)
        Me.tabMergeWizard.Controls.Add(Me.tpResults)
        Me.tabMergeWizard.Controls.Add(Me.tpSaveFile)
        resources.ApplyResources(Me.tabMergeWizard, "tabMergeWizard")
        Me.tabMergeWizard.Name = "tabMergeWizard"
        Me.tabMergeWizard.SelectedIndex = 0
        '
        'tpChooseType
        '
        Me.tpChooseType.Controls.Add(Me.pnlChooseTypeBorder)
        resources.ApplyResources(Me.tpChooseType, "tpChooseType")
        Me.tpChooseType.Name = "tpChooseType"
        Me.tpChooseType.UseVisualStyleBackColor = True
        '
        'pnlChooseTypeBorder
        '
        Me.pnlChooseTypeBorder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlChooseTypeBorder.Controls.Add(Me.lblChooseTypeNote)
        Me.pnlChooseTypeBorder.Controls.Add(Me.lblChooseTypeTitle)
        Me.pnlChooseTypeBorder.Controls.Add(Me.rbExpenditure)
        Me.pnlChooseTypeBorder.Controls.Add(Me.lblChooseTypeRevExpend)
        Me.pnlChooseTypeBorder.Controls.Add(Me.rbRevenue)
        resources.ApplyResources(Me.pnlChooseTypeBorder, "pnlChooseTypeBorder")
        Me.pnlChooseTypeBorder.Name = "pnlChooseTypeBorder"
        '
        'lblChooseTypeNote
        '
        resources.ApplyResources(Me.lblChooseTypeNote, "lblChooseTypeNote")
        Me.lblChooseTypeNote.ForeColor = System.Drawing.Color.Blue
        Me.lblChooseTypeNote.Name = "lblChooseTypeNote"
        '
        'lblChooseTypeTitle
        '
        resources.ApplyResources(Me.lblChooseTypeTitle, "lblChooseTypeTitle")
        Me.lblChooseTypeTitle.Name = "lblChooseTypeTitle"
        '
        'rbExpenditure
        '
        resources.ApplyResources(Me.rbExpenditure, "rbExpenditure")
        Me.rbExpenditure.Name = "rbExpenditure"
        Me.rbExpenditure.UseVisualStyleBackColor = True
        '
        'lblChooseTypeRevExpend
        '
        resources.ApplyResources(Me.lblChooseTypeRevExpend, "lblChooseTypeRevExpend")
        Me.lblChooseTypeRevExpend.Name = "lblChooseTypeRevExpend"
        '
        'rbRevenue
        '
        resources.ApplyResources(Me.rbRevenue, "rbRevenue")
        Me.rbRevenue.Name = "rbRevenue"
        Me.rbRevenue.UseVisualStyleBackColor = True
        '
        'tpAddFiles
        '
        Me.tpAddFiles.AllowDrop = True
        Me.tpAddFiles.Controls.Add(Me.pnlAddFilesBorder)
        resources.ApplyResources(Me.tpAddFiles, "tpAddFiles")
        Me.tpAddFiles.Name = "tpAddFiles"
        Me.tpAddFiles.UseVisualStyleBackColor = True
        '
        'pnlAddFilesBorder
        '
        Me.pnlAddFilesBorder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAddFilesBorder.Controls.Add(Me.btnClear)
        Me.pnlAddFilesBorder.Controls.Add(Me.clbMergeFiles)
        Me.pnlAddFilesBorder.Controls.Add(Me.lblAddFilesNote)
        Me.pnlAddFilesBorder.Controls.Add(Me.lblAddFilesTitle)
        Me.pnlAddFilesBorder.Controls.Add(Me.lblAddFilesFileName)
        Me.pnlAddFilesBorder.Controls.Add(Me.lblAddFilesDate)
        resources.ApplyResources(Me.pnlAddFilesBorder, "pnlAddFilesBorder")
        Me.pnlAddFilesBorder.Name = "pnlAddFilesBorder"
        '
        'btnClear
        '
        resources.ApplyResources(Me.btnClear, "btnClear")
        Me.btnClear.Name = "btnClear"
        Me.btnClear.UseMnemonic = False
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'clbMergeFiles
        '
        Me.clbMergeFiles.AllowDrop = True
        Me.clbMergeFiles.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.clbMergeFiles.CheckOnClick = True
        resources.ApplyResources(Me.clbMergeFiles, "clbMergeFiles")
        Me.clbMergeFiles.FormattingEnabled = True
        Me.clbMergeFiles.Name = "clbMergeFiles"
        Me.clbMergeFiles.ThreeDCheckBoxes = True
        Me.clbMergeFiles.UseCompatibleTextRendering = True
        '
        'lblAddFilesNote
        '
        resources.ApplyResources(Me.lblAddFilesNote, "lblAddFilesNote")
        Me.lblAddFilesNote.ForeColor = System.Drawing.Color.Blue
        Me.lblAddFilesNote.Name = "lblAddFilesNote"
        '
        'lblAddFilesTitle
        '
        resources.ApplyResources(Me.lblAddFilesTitle, "lblAddFilesTitle")
        Me.lblAddFilesTitle.Name = "lblAddFilesTitle"
        '
        'lblAddFilesFileName
        '
        resources.ApplyResources(Me.lblAddFilesFileName, "lblAddFilesFileName")
        Me.lblAddFilesFileName.Name = "lblAddFilesFileName"
        '
        'lblAddFilesDate
        '
        resources.ApplyResources(Me.lblAddFilesDate, "lblAddFilesDate")
        Me.lblAddFilesDate.Name = "lblAddFilesDate"
        '
        'tpResults
        '
        Me.tpResults.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tpResults.Controls.Add(Me.pnlResultsBorder)
        resources.ApplyResources(Me.tpResults, "tpResults")
        Me.tpResults.Name = "tpResults"
        Me.tpResults.UseVisualStyleBackColor = True
        '
        'pnlResultsBorder
        '
        Me.pnlResultsBorder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlResultsBorder.Controls.Add(Me.pnlResultsPreview)
        Me.pnlResultsBorder.Controls.Add(Me.lblResultsTitle)
        Me.pnlResultsBorder.Controls.Add(Me.btnPrint)
        Me.pnlResultsBorder.Controls.Add(Me.wbReportBrowser)
        Me.pnlResultsBorder.Controls.Add(Me.lblResultsNote)
        resources.ApplyResources(Me.pnlResultsBorder, "pnlResultsBorder")
        Me.pnlResultsBorder.Name = "pnlResultsBorder"
        '
        'pnlResultsPreview
        '
        Me.pnlResultsPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlResultsPreview.Controls.Add(Me.txtResults5200s)
        Me.pnlResultsPreview.Controls.Add(Me.txtResults5600s)
        Me.pnlResultsPreview.Controls.Add(Me.lblResults5600s)
        Me.pnlResultsPreview.Controls.Add(Me.lblResults5200s)
        Me.pnlResultsPreview.Controls.Add(Me.picResultsSmallLogo)
        resources.ApplyResources(Me.pnlResultsPreview, "pnlResultsPreview")
        Me.pnlResultsPreview.Name = "pnlResultsPreview"
        '
        'txtResults5200s
        '
        resources.ApplyResources(Me.txtResults5200s, "txtResults5200s")
        Me.txtResults5200s.Name = "txtResults5200s"
        '
        'txtResults5600s
        '
        resources.ApplyResources(Me.txtResults5600s, "txtResults5600s")
        Me.txtResults5600s.Name = "txtResults5600s"
        '
        'lblResults5600s
        '
        resources.ApplyResources(Me.lblResults5600s, "lblResults5600s")
        Me.lblResults5600s.Name = "lblResults5600s"
        '
        'lblResults5200s
        '
        resources.ApplyResources(Me.lblResults5200s, "lblResults5200s")
        Me.lblResults5200s.Name = "lblResults5200s"
        '
        'picResultsSmallLogo
        '
        Me.picResultsSmallLogo.BackgroundImage = Global.DraraLin.My.Resources.Resources.Icon
        resources.ApplyResources(Me.picResultsSmallLogo, "picResultsSmallLogo")
        Me.picResultsSmallLogo.Name = "picResultsSmallLogo"
        Me.picResultsSmallLogo.TabStop = False
        '
        'lblResultsTitle
        '
        resources.ApplyResources(Me.lblResultsTitle, "lblResultsTitle")
        Me.lblResultsTitle.Name = "lblResultsTitle"
        '
        'btnPrint
        '
        resources.ApplyResources(Me.btnPrint, "btnPrint")
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'wbReportBrowser
        '
        resources.ApplyResources(Me.wbReportBrowser, "wbReportBrowser")
        Me.wbReportBrowser.Name = "wbReportBrowser"
        '
        'lblResultsNote
        '
        resources.ApplyResources(Me.lblResultsNote, "lblResultsNote")
        Me.lblResultsNote.ForeColor = System.Drawing.Color.Blue
        Me.lblResultsNote.Name = "lblResultsNote"
        '
        'tpSaveFile
        '
        resources.ApplyResources(Me.tpSaveFile, "tpSaveFile")
        Me.tpSaveFile.Name = "tpSaveFile"
        Me.tpSaveFile.UseVisualStyleBackColor = True
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'frmMergeWizard
        '
        Me.AcceptButton = Me.btnNext
        resources.ApplyResources(Me, "$this")
        Me.AccessibleRole = System.Windows.Forms.AccessibleRole.Application
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tabMergeWizard)
        Me.Controls.Add(Me.tlpNextCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMergeWizard"
        Me.tlpNextCancel.ResumeLayout(False)
        Me.tabMergeWizard.ResumeLayout(False)
        Me.tpChooseType.ResumeLayout(False)
        Me.pnlChooseTypeBorder.ResumeLayout(False)
        Me.pnlChooseTypeBorder.PerformLayout()
        Me.tpAddFiles.ResumeLayout(False)
        Me.pnlAddFilesBorder.ResumeLayout(False)
        Me.pnlAddFilesBorder.PerformLayout()
        Me.tpResults.ResumeLayout(False)
        Me.pnlResultsBorder.ResumeLayout(False)
        Me.pnlResultsBorder.PerformLayout()
        Me.pnlResultsPreview.ResumeLayout(False)
        Me.pnlResultsPreview.PerformLayout()
        CType(Me.picResultsSmallLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tlpNextCancel As TableLayoutPanel
    Friend WithEvents btnNext As Button
    Friend WithEvents btnClose As Button
    Friend WithEvents tabMergeWizard As TabControl
    Friend WithEvents tpChooseType As TabPage
    Friend WithEvents tpAddFiles As TabPage
    Friend WithEvents lblChooseTypeNote As Label
    Friend WithEvents rbExpenditure As RadioButton
    Friend WithEvents rbRevenue As RadioButton
    Friend WithEvents lblChooseTypeRevExpend As Label
    Friend WithEvents lblChooseTypeTitle As Label
    Friend WithEvents lblAddFilesTitle As Label
    Friend WithEvents clbMergeFiles As CheckedListBox
    Friend WithEvents tpResults As TabPage
    Friend WithEvents tpSaveFile As TabPage
    Friend WithEvents lblAddFilesDate As Label
    Friend WithEvents lblAddFilesFileName As Label
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents wbReportBrowser As WebBrowser
    Friend WithEvents btnPrint As Button
    Friend WithEvents PrintDialog1 As PrintDialog
    Friend WithEvents PrintDocument1 As Printing.PrintDocument
    Friend WithEvents pnlResultsPreview As Panel
    Friend WithEvents lblResultsTitle As Label
    Friend WithEvents lblResultsNote As Label
    Friend WithEvents picResultsSmallLogo As PictureBox
    Friend WithEvents txtResults5200s As TextBox
    Friend WithEvents txtResults5600s As TextBox
    Friend WithEvents lblResults5600s As Label
    Friend WithEvents lblResults5200s As Label
    Friend WithEvents lblAddFilesNote As Label
    Friend WithEvents pnlChooseTypeBorder As Panel
    Friend WithEvents pnlAddFilesBorder As Panel
    Friend WithEvents pnlResultsBorder As Panel
    Friend WithEvents btnClear As Button
End Class
