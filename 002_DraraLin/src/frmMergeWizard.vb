Imports System.IO.File
Imports System.Text
Imports System.Security.Permissions
Imports System.Security
Imports System.ComponentModel
Imports Microsoft.Win32
Imports DraraLin.Globals
Imports System.Text.RegularExpressions
Imports Microsoft
Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' Drives a four-step wizard: choose revenue or expenditure, pick files, review the totals, save.
''' Only one step's tab page is in the tab control at a time.
''' </summary>
Public Class frmMergeWizard

    ''' <summary>
    ''' Step counter. It starts at 0, only Next moves it forward, and a failed validation moves it
    ''' back by one so the next click retries step 3.
    ''' </summary>
    Private Property SelectedTab As Integer
    Public Property FileType As String
    ''' <summary>
    ''' These are Shared, so their values outlive a single wizard instance and a second wizard in
    ''' the same process starts with the previous run's values.
    ''' </summary>
    Public Shared Property Valid As Boolean
    Public Shared Property RejectionMessage As String
    Public Shared Property Expend5200s As String
    Public Shared Property Expend5600 As String
    Public Shared Property Revenue5120s As String
    Public Shared Property Revenue5600 As String
    ''' <summary>
    ''' Each entry is matched to a list box line by its date and file name, so this list and
    ''' clbMergeFiles must be filled and cleared together.
    ''' </summary>
    Public Property MergeCollection As New List(Of FileClass)
    Public Property IEFooterPrevious As String
    Public Property IEHeaderPrevious As String
    Public Property Paths As New List(Of String)
    Private ReadOnly ExpendParser As New ExpenditureParser()
    Private ReadOnly revParser As New RevenueParser()
    ''' <summary>
    ''' True while the Internet Explorer header and footer are blanked, so RevertRegSettings
    ''' restores them once and only after a print.
    ''' </summary>
    Private IsRegistryModified As Boolean

    ' When the next button is pressed moves the user to the appropriate tab page.
    Private Sub NextButton_Click(sender As Object, e As EventArgs) Handles btnNext.Click, tabMergeWizard.TabIndexChanged

        Dim sFunctionName As String = "NextButton_Click"

        Me.DialogResult = DialogResult.OK

        SelectedTab = SelectedTab + 1

        ' Validation
        If SelectedTab = 3 Then
            ' Validation runs before the Select Case so a rejected merge never reaches the results
            ' page.
            GetCheckedValues()
            If FileType = "Revenue" Then
                For i = 0 To MergeCollection.Count - 1
                    revParser.ParseRevenue(MergeCollection(i).FullName)
                Next
                ' Rows from all selected files are ordered by account number before validation.
                revParser.RevenueList = revParser.RevenueList.OrderBy(Function(x) x.AccountNumber).ToList
                revParser.ValidateRevenue()
                ' Valid and RejectionMessage are read right after validation; nothing in this form
                ' sets them.
                If Valid = False Then
                    MsgBox(RejectionMessage, vbCritical)
                    ' On rejection the wizard stays on the file step, drops all parsed rows and
                    ' selections, and lists the files again from the search paths.
                    SelectedTab = SelectedTab - 1
                    MergeCollection.Clear()
                    ExpendParser.ExpendFirstLines.Clear()
                    revParser.RevenueList.Clear()
                    clbMergeFiles.Items.Clear()
                    RevenueAddFiles()
                    ' Next stays off until at least two files are checked again.
                    btnNext.Enabled = False
                    Exit Sub
                End If
            ElseIf FileType = "Expenditure" Then
                For i = 0 To MergeCollection.Count - 1
                    ExpendParser.GetExpenditures(MergeCollection(i).FullName)
                Next
                ExpendParser.ExpendList = ExpendParser.ExpendList.OrderBy(Function(x) x.AccountNumber).ToList
                ExpendParser.ValidateExpenditure()
                If Valid = False Then
                    MsgBox(RejectionMessage, vbCritical)
                    SelectedTab = SelectedTab - 1
                    MergeCollection.Clear()
                    ExpendParser.ExpendFirstLines.Clear()
                    ExpendParser.ExpendList.Clear()
                    clbMergeFiles.Items.Clear()
                    ExpenditureAddFiles()
                    btnNext.Enabled = False
                    Exit Sub
                End If
            End If
        End If

        'Run code for right tab the user clicks
        Select Case SelectedTab

            Case 2
                ' The new page is added before the current one is removed, so the tab control
                ' never holds zero pages.
                tabMergeWizard.TabPages.Add(tpAddFiles)
                tabMergeWizard.TabPages.Remove(tpChooseType)
                tpAddFiles.Show()
                If rbExpenditure.Checked = True Then
                    FileType = "Expenditure"
                    lblAddFilesTitle.Text = "Step 2 - Add your Expenditure files:"
                    ExpenditureAddFiles()
                    btnNext.Enabled = False
                Else
                    FileType = "Revenue"
                    lblAddFilesTitle.Text = "Step 2 - Add your Revenue files:"
                    RevenueAddFiles()
                    btnNext.Enabled = False
                End If
            Case 3
                ' The button text changes here because the next click reaches step 4 and saves.
                btnNext.Text = "Save File and Exit"
                tabMergeWizard.TabPages.Add(tpResults)
                tabMergeWizard.TabPages.Remove(tpAddFiles)
                tpResults.Show()
                If FileType = "Expenditure" Then
                    ExpendParser.SortExpendComparisons()
                    LoadBrowserWithVariablesExpenditure()
                    txtResults5200s.Text = FormatCurrency(Expend5200s)
                    txtResults5600s.Text = FormatCurrency(Expend5600)
                ElseIf FileType = "Revenue" Then
                    revParser.SortRevenueComparisons()
                    LoadBrowserWithVariablesRevenue()
                    txtResults5200s.Text = FormatCurrency(Revenue5120s)
                    txtResults5600s.Text = FormatCurrency(Revenue5600)
                    lblResults5200s.Text = "Revenue Source 5120-5190 Total:"
                    lblResults5600s.Text = "Revenue Source 5600 Total:"
                End If
            Case 4
                If FileType = "Expenditure" Then
                    ExpendParser.SaveExpendFile()
                ElseIf FileType = "Revenue" Then
                    revParser.SaveRevenueFile()
                End If
                Me.Close()
        End Select
    End Sub

    Private Sub CloseButton_Click(sender As Object, e As EventArgs) Handles btnClose.Click

        Dim sFunctionName As String = "CloseButton_Click"

        ' FormClosed also calls RevertRegSettings; the IsRegistryModified guard makes the second
        ' call do nothing.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()

        RevertRegSettings()

    End Sub

    Private Sub clbMergeFiles_SelectedIndexChanged(sender As Object, e As EventArgs) Handles clbMergeFiles.SelectedIndexChanged

        Dim sFunctionName As String = "clbMergeFiles_SelectedIndexChanged"

        ' A merge needs at least two files, so one checked file leaves Next disabled.
        If clbMergeFiles.CheckedItems.Count > 1 Then
            btnNext.Enabled = True
        Else
            btnNext.Enabled = False
        End If

    End Sub

    Private Sub clbMergeFiles_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles MyBase.DragDrop, clbMergeFiles.DragDrop, tpAddFiles.DragDrop

        Dim sFunctionName As String = "clbMergeFiles_DragDrop"

        'List Box Source
        For Each strAllPath As String In e.Data.GetData(DataFormats.FileDrop, True)
            If FileType = "Expenditure" Then

                Dim ExpenditureFiles As New FileClass
                With ExpenditureFiles
                    ' The entry goes into MergeCollection before the prefix and duplicate checks,
                    ' so a rejected file still stays in the collection.
                    .FileDate = File.GetLastWriteTime(strAllPath)
                    .FileName = IO.Path.GetFileName(strAllPath)
                    .FolderPath = IO.Path.GetDirectoryName(strAllPath)
                    .Selected = False
                End With
                MergeCollection.Add(ExpenditureFiles)

                'add prefix to file name, get spacing from filedate. Must be last item!
                Dim strFileDate As String = String.Format("{0:MMM dd,yyyy hh:mm tt}", ExpenditureFiles.FileDate)
                Dim strFileName As String = LCase(ExpenditureFiles.FileName).PadRight(25, " ")
                Dim strDate As String = strFileDate.PadLeft(25, " ")
                ' With a 20-character date, the date is padded to 25 and followed by 15 spaces, so
                ' the file name starts at column 40 and the lines align.
                Dim intPad As Integer = 35 - Len(strFileDate)
                Dim strAllName As String = strDate & Space(intPad) & strFileName

                ' Exit Sub abandons every remaining file in the same drop, not just this one.
                If LCase(ExpenditureFiles.FileName).Substring(0, 3) <> "exp" Then
                    MsgBox("This file is not an Expenditure file.")
                    Exit Sub
                End If

                For i = 0 To clbMergeFiles.Items.Count - 1
                    ' Duplicates are found by comparing the whole date-and-name line, so the same
                    ' name with a different timestamp is allowed.
                    If clbMergeFiles.Items.Item(i) <> strAllName Then
                    Else
                        ' The flag makes GetCheckedValues remove this entry before parsing.
                        ExpenditureFiles.Duplicate = True
                        MsgBox("You cannot add an item that is already in the list.")
                        Exit Sub
                    End If
                Next
                clbMergeFiles.Items.Add(strAllName)

            End If

            ' Same steps as the expenditure branch, with the "rev" prefix.
            If FileType = "Revenue" Then

                Dim RevenueFiles As New FileClass
                With RevenueFiles
                    .FileDate = File.GetLastWriteTime(strAllPath)
                    .FileName = IO.Path.GetFileName(strAllPath)
                    .FolderPath = IO.Path.GetDirectoryName(strAllPath)
                    .Selected = False
                End With
                MergeCollection.Add(RevenueFiles)

                'add prefix to file name, get spacing from filedate. Must be last item!
                Dim strFileDate As String = String.Format("{0:MMM dd,yyyy hh:mm tt}", RevenueFiles.FileDate)
                Dim strFileName As String = LCase(RevenueFiles.FileName).PadRight(25, " ")
                Dim strDate As String = strFileDate.PadLeft(25, " ")
                Dim intPad As Integer = 35 - Len(strFileDate)
                Dim strAllName As String = strDate & Space(intPad) & strFileName

                If LCase(RevenueFiles.FileName).Substring(0, 3) <> "rev" Then
                    MsgBox("This file is not a Revenue file.")
                    Exit Sub
                End If
                For i = 0 To clbMergeFiles.Items.Count - 1
                    If clbMergeFiles.Items.Item(i) <> strAllName Then
                    Else
                        RevenueFiles.Duplicate = True
                        MsgBox("You cannot add an item that is already in the list.")
                        Exit Sub
                    End If
                Next
                clbMergeFiles.Items.Add(strAllName)

            End If

        Next

    End Sub

    Private Sub clbMergeFiles_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles MyBase.DragEnter, clbMergeFiles.DragEnter, tpAddFiles.DragEnter
        ' Only dropped files are accepted; any other drag data shows the no-entry cursor.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            'allow copy, display a small + cursor
            e.Effect = DragDropEffects.Copy
        Else
            'dont allow, display a no entry sign
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ' Things to do after the form loads
    Private Sub frmMergeWizard_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'This sub will:
        ' 1. Set paths for directories likely to contain files to be merged.
        ' 2. Set Registry key for pausing at program exit.

        Dim sFunctionName As String = "frmMergeWizard_Load"

        Dim rkeyCur As RegistryKey
        Dim rkeyTemp As RegistryKey
        Dim strRegStop As String
        Dim strTimeRestarted As String
        Dim dtRegCurTime As Date
        Dim p As New Process 'create process variable to start and stop processes.
        Globals.MyApp = "CYBELIO OCAS Wizard.exe"
        Dim MyKey As String = "VB and VBA Program Settings\CYBELIO\Merge" 'path to registry container pause everything key.

        ' The Merge key holds a restart flag (RStop) and a restart time. Together they keep the
        ' relaunch below from repeating endlessly.
        rkeyCur = Registry.CurrentUser.OpenSubKey("SOFTWARE", True) 'Get "software" registery key in the hkey_current_user directory.
        rkeyTemp = rkeyCur.OpenSubKey(MyKey, True) 'Get/create VB and VBA Program Settings\CYBELIO\Merge key in hkey_current_user\registery key software.
        If rkeyTemp Is Nothing Then
            rkeyCur.CreateSubKey(MyKey, True).Close()
        End If
        rkeyTemp = rkeyCur.OpenSubKey(MyKey, True) 'reopen rkeyTemp
        ' A missing value reads as an empty string, which counts as no flag.
        strRegStop = rkeyTemp.GetValue("RStop", "") 'check for "RStop" string value, if doesn't exist assign value of ""
        strTimeRestarted = rkeyTemp.GetValue("TimeRestarted", "") 'check for "TimeRestarted" string value, if doesn't exist assign value of ""
        dtRegCurTime = Format(TimeOfDay, "Long Time")

        ' Non-admin runs skip the whole restart logic.
        If WinAPI.IsAdmin() = True Then
            ' No flag yet. Set it, record the time, and relaunch through explorer.exe.
            If strRegStop <> "1" Then 'no pause everything in registery already. first time running on computer.
                rkeyTemp.SetValue("RStop", 1) 'set key pause everything to true/yes
                rkeyTemp.SetValue("TimeRestarted", dtRegCurTime) 'set time restarted key
                p.StartInfo.FileName = System.IO.Path.Combine(Environment.GetEnvironmentVariable("windir"), "explorer.exe")
                p.StartInfo.Verb = "" 'use instead of doing admin
                p.StartInfo.Arguments = MyApp
                p.Start() 'restarts program
                ' Close does not end this Load handler; the path setup below still runs.
                Me.Close()
            Else
                ' A flag older than 25 seconds is treated as stale and the relaunch happens again.
                ' A newer one means this is the relaunched copy, so the flag is cleared and the
                ' run continues.
                If dtRegCurTime.AddSeconds(-25) > strTimeRestarted Then 'there is a pause already, has it been more than 25 seconds? If yes,
                    rkeyTemp.SetValue("RStop", 1) 'set key pause everything to true/yes
                    rkeyTemp.SetValue("TimeRestarted", dtRegCurTime) 'set time restarted key
                    p.StartInfo.FileName = System.IO.Path.Combine(Environment.GetEnvironmentVariable("windir"), "explorer.exe")
                    p.StartInfo.Verb = "" 'use instead of doing admin
                    p.StartInfo.Arguments = MyApp
                    p.Start() 'restarts program
                    Me.Close()
                Else
                    rkeyTemp.SetValue("RStop", "") 'Clear pause registry key
                End If
            End If
        End If
        rkeyTemp.Close()
        rkeyCur.Close()

        'Set paths for common directories to be searched.
        Globals.Paths.MyDocumentsPath = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        ' MergePath lies inside CybelioPath, so the folder walk of CybelioPath also reaches it.
        Globals.Paths.CybelioPath = Globals.Paths.MyDocumentsPath & "\CYBELIO\"
        Globals.Paths.MergePath = Globals.Paths.MyDocumentsPath & "\CYBELIO\Merge\"

        ' Only the first step page stays. NextButton_Click adds the later pages back one at a
        ' time.
        tabMergeWizard.TabPages.Remove(tpAddFiles)
        tabMergeWizard.TabPages.Remove(tpResults)
        tabMergeWizard.TabPages.Remove(tpSaveFile)

        btnNext.Enabled = False

        'Add Merge directory if not found.
        CreateMergeDirectory()

        'Suplemental code to add additional files to the list box for previously defined directories.
        ' Check for Merge folder and add it to the list if exists.
        If Directory.Exists(Globals.Paths.MergePath) Then
            Paths.Add(Globals.Paths.MergePath)
        End If

        ' Check for CYBELIO folder in User directory.
        If Directory.Exists(Globals.Paths.CybelioPath) Then
            Paths.Add(Globals.Paths.CybelioPath)
        End If

        ' Get list of user directories up to a max depth.
        Paths = GetPathsList(Globals.Paths.CybelioPath, 4)

        ' Add the root MyDocuments path last.
        Paths.Add(Globals.Paths.MyDocumentsPath)

    End Sub

    Private Sub frmMergeWizard_FormClosed(sender As Object, e As EventArgs) Handles MyBase.FormClosed
        RevertRegSettings()
    End Sub

    Private Sub rbExpenditure_CheckedChanged(sender As Object, e As EventArgs) Handles rbExpenditure.CheckedChanged
        btnNext.Enabled = True
    End Sub

    Private Sub rbRevenue_CheckedChanged(sender As Object, e As EventArgs) Handles rbRevenue.CheckedChanged
        btnNext.Enabled = True
    End Sub

    Private Sub RevenueAddFiles()
        Dim alst As New List(Of String)

        'Default Path
        If Directory.Exists(Globals.Paths.MyDocumentsPath) Then
            ' MyDocuments is added again on every call, and Load already adds it. Files found
            ' twice get the same list line and are flagged Duplicate below.
            Paths.Add(Globals.Paths.MyDocumentsPath)
        End If

        'Add files from multiple directories.
        Dim sFileList() As String
        For o = 0 To Paths.Count - 1
            ' The pattern matches the start of the file name only; subfolders are not searched
            ' here because Paths already lists them.
            sFileList = Directory.GetFiles(Paths(o), "Rev*.*")
            For p = 0 To UBound(sFileList)
                'Copy files to array.
                alst.Add(sFileList(p))
            Next
        Next

        'Add files to MergeFilesCollection.
        For i = 0 To alst.Count - 1
            Dim revFiles As New FileClass
            With revFiles
                Dim path = alst(i)
                .FileDate = File.GetLastWriteTime(path)
                .FileName = IO.Path.GetFileName(path)
                .FolderPath = IO.Path.GetDirectoryName(path)
                .Selected = False
            End With
            MergeCollection.Add(revFiles)
        Next

        'Add files to Checkedlistbox.
        For i = 0 To MergeCollection.Count - 1
            Dim duplicate As Boolean = False
            Dim strFileDate = String.Format("{0:MMM dd,yyyy hh:mm tt}", MergeCollection(i).FileDate)
            Dim strFileName = MergeCollection(i).FileName
            ' Every entry is reset here, including entries left from earlier calls, so earlier
            ' ticks do not carry over.
            MergeCollection(i).Selected = False

            strFileName = LCase(strFileName)
            Dim intPad As Integer = 35 - Len(strFileDate)
            Dim strName As String = strFileName.PadRight(25, " ")
            Dim strDate As String = strFileDate.PadLeft(25, " ")
            Dim strAllname = strDate & Space(intPad) & strName

            ' The first copy of a date-and-name line is listed, and later copies are flagged. Two
            ' different folders holding the same name with the same minute timestamp show up as
            ' one line.
            For t = 0 To clbMergeFiles.Items.Count - 1
                If clbMergeFiles.Items(t) = strAllname Then
                    duplicate = True
                End If
            Next

            If duplicate = False Then
                clbMergeFiles.Items.Add(strAllname)
            Else
                MergeCollection(i).Duplicate = True
            End If
        Next

    End Sub

    Private Sub ExpenditureAddFiles()
        Dim alst As New List(Of String)

        'Add files from multiple directories.
        Dim sFileList() As String
        For o = 0 To Paths.Count - 1
            ' The search pattern is "Expend*" while a dropped file only has to start with "exp".
            sFileList = Directory.GetFiles(Paths(o), "Expend*.*")
            For p = 0 To UBound(sFileList)
                'Copy files to array.
                alst.Add(sFileList(p))
            Next
        Next

        'Add files to MergeFilesCollection.
        For i = 0 To alst.Count - 1
            Dim expFiles As New FileClass
            With expFiles
                Dim path = alst(i)
                .FileDate = File.GetLastWriteTime(path)
                .FileName = IO.Path.GetFileName(path)
                .FolderPath = IO.Path.GetDirectoryName(path)
                .Selected = False
            End With
            MergeCollection.Add(expFiles)
        Next

        'Add files to Checkedlistbox.
        For i = 0 To MergeCollection.Count - 1
            Dim duplicate As Boolean = False
            Dim strFileDate = String.Format("{0:MMM dd,yyyy hh:mm tt}", MergeCollection(i).FileDate)
            Dim strFileName = MergeCollection(i).FileName

            strFileName = LCase(strFileName)
            Dim intPad As Integer = 35 - Len(strFileDate)
            Dim strName As String = strFileName.PadRight(25, " ")
            Dim strDate As String = strFileDate.PadLeft(25, " ")
            Dim strAllname = strDate & Space(intPad) & strName

            For t = 0 To clbMergeFiles.Items.Count - 1
                If clbMergeFiles.Items(t) = strAllname Then
                    duplicate = True
                End If
            Next

            If duplicate = False Then
                clbMergeFiles.Items.Add(strAllname)
            Else
                MergeCollection(i).Duplicate = True
            End If
        Next

    End Sub

    Private Sub CreateMergeDirectory()
        If Not Directory.Exists(Globals.Paths.MergePath) Then
            Directory.CreateDirectory(Globals.Paths.MergePath)
        End If
    End Sub

    ''' <summary>
    ''' Returns startPath plus its subfolders down to maxDepth levels below it, with each folder
    ''' listed after its children. With maxDepth 4, CYBELIO\a\b\c\d is included but not its
    ''' subfolders.
    ''' </summary>
    Private Function GetPathsList(startPath As String, maxDepth As Integer, Optional currentDepth As Integer = 0) As List(Of String)
        Dim dirs As New List(Of String)

        'Clear directory list only on initial call.
        If currentDepth = 0 Then Paths.Clear()

        'Validate path.
        Try
            ' A folder that cannot be read adds nothing, not even itself. A missing startPath
            ' gives an empty list.
            Dim subdirs() As String = Directory.GetDirectories(startPath)
            For Each subdir As String In subdirs

                ' Only traverse if we haven't exceeded maxDepth
                If currentDepth < maxDepth Then
                    dirs.AddRange(GetPathsList(subdir, maxDepth, currentDepth + 1))
                End If
            Next
            dirs.Add(startPath)
        Catch ex As Exception
        End Try

        Return dirs
    End Function


    Private Sub GetCheckedValues()
        Dim sFunctionName As String = "GetCheckedValues"

        Dim intcount As Integer
        Dim intcount1 As Integer

        'Get the checkedlist items and compare them to the items in lists. 
        For intcount = 0 To MergeCollection.Count - 1
            ' The entry's own date-and-name line, built as the list builds it.
            Dim strFileDate = String.Format("{0:MMM dd,yyyy hh:mm tt}", MergeCollection(intcount).FileDate)
            Dim strAllname = strFileDate.PadLeft(25, " ") & Space(35 - Len(strFileDate)) & LCase(MergeCollection(intcount).FileName).PadRight(25, " ")
            For intcount1 = 0 To clbMergeFiles.CheckedItems.Count - 1

                ' A checked line selects only the entries whose date and name make that same line.
                If clbMergeFiles.CheckedItems(intcount1) = strAllname Then
                    MergeCollection(intcount).Selected = True
                End If

            Next intcount1
        Next intcount

        'Remove all duplicates.
        For intcount = MergeCollection.Count - 1 To 0 Step -1
            ' Duplicates are removed before unselected entries because a duplicate shares its name
            ' with a checked line and would otherwise stay selected and be parsed twice. Both
            ' loops run backwards so RemoveAt does not skip the next entry.
            If MergeCollection(intcount).Duplicate = True Then
                MergeCollection.RemoveAt(intcount)
            End If
        Next

        'Remove all indicated Not Selected.
        For intcount = MergeCollection.Count - 1 To 0 Step -1
            If MergeCollection(intcount).Selected = False Then
                MergeCollection.RemoveAt(intcount)
            End If
        Next

    End Sub

    Private Sub LoadBrowserWithVariablesExpenditure()

        Dim sHtml As StringBuilder = New StringBuilder
        sHtml.AppendLine("<p>&nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; 
                        &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; 
                        &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; 
                        &nbsp;<img src='https://images.example/Icon.png' alt= width=124 height=124 /></p>
                        <h4 style<p><em>&nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;
                        &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;
                        &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;CYBELIO Merge Program Results</em></p></span></h4>
                        <p>&nbsp;</p><p>&nbsp;</p><p>&nbsp;</p><p>&nbsp;</p><p>&nbsp;</p>  
                        <p>Expenditure Function 5200's Total:</p>")
        sHtml.AppendLine(FormatCurrency(Expend5200s))
        sHtml.AppendLine("<p>&nbsp;</p><p>Expenditure Function 5600 total:</p>")
        sHtml.AppendLine(FormatCurrency(Expend5600))
        sHtml.AppendLine("<p>&nbsp;</p><p>&nbsp;</p><p>&nbsp;</p><p>&nbsp;</p><p>&nbsp;</p><p>&nbsp;</p>
                       <blockquote><p><em>Note: Please ensure your Expenditure totals for 5200s and 5600 match your Revenue totals or they will be kicked out by the state department.</em></p></blockquote>")

        ' Setting DocumentText replaces the whole page, so the report always shows only the
        ' current totals.
        wbReportBrowser.DocumentText = sHtml.ToString()

    End Sub

    Private Sub LoadBrowserWithVariablesRevenue()

        Dim sHtml As StringBuilder = New StringBuilder
        sHtml.AppendLine("<p>&nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; 
                               &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; 
                               &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; 
                               &nbsp;<img src='https://images.example/Icon.png' alt= width=124 height=124 /></p>
                               <h4 style<p><em>&nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;
                               &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;
                               &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;CYBELIO Merge Program Results</em></p></span></h4>
                               <p>&nbsp;</p><p>&nbsp;</p><p>&nbsp;</p><p>&nbsp;</p><p>&nbsp;</p>
                               <p>Revenue Source 5120-5190 Total:</p>")
        sHtml.AppendLine(FormatCurrency(Revenue5120s))
        sHtml.AppendLine("<p>&nbsp;</p><p>Revenue Source 5600 total:</p>")
        sHtml.AppendLine(FormatCurrency(Revenue5600))
        sHtml.AppendLine("<p>&nbsp;</p><p>&nbsp;</p><p>&nbsp;</p><p>&nbsp;</p><p>&nbsp;</p><p>&nbsp;</p> 
                       <blockquote><p><em>Note: Please ensure your Revenue totals for 5120-5190 and 5600 match your Expenditure totals or they will be kicked out by the state department.</em></p></blockquote>")

        wbReportBrowser.DocumentText = sHtml.ToString()

    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        'Printing a little smarter.
        PrintDialog1.Document = PrintDocument1
        ' Printing goes through wbReportBrowser.ShowPrintDialog, which takes its page header and
        ' footer from the Internet Explorer PageSetup values set below.
        PrintDialog1.PrinterSettings = PrintDocument1.PrinterSettings
        'clear the browser's header/footer page setup before printing
        SetRegistryEntries()
        ' The blanked header and footer stay in the registry until RevertRegSettings runs on
        ' close.
        PrintDialog1.AllowSomePages = True
        wbReportBrowser.ShowPrintDialog()
    End Sub

    Private Sub SetRegistryEntries()
        'This routine will capture, clear, then later write back the registry values needed to create a client printout.
        Dim rkeyCur As RegistryKey
        Dim rkeyTemp As RegistryKey
        Dim strKey As String = "Microsoft\Internet Explorer\PageSetup" 'path to IE page setup.
        Try
            'get the existing ie header/ftr values and store them somewhere.
            rkeyCur = Registry.CurrentUser.OpenSubKey("SOFTWARE", True)
            If rkeyCur Is Nothing Then
                Exit Sub
            End If
            rkeyTemp = rkeyCur.CreateSubKey(strKey) 'opens the page setup key, or creates it where the account has none.

            'Store values, only the first time so the originals are kept.
            If Not IsRegistryModified Then
                ' Originals are captured only on the first print. A second print would otherwise
                ' save the blanks over them.
                IEFooterPrevious = rkeyTemp.GetValue("footer", "")
                IEHeaderPrevious = rkeyTemp.GetValue("header", "")
            End If

            'Set this switch to true if a previous value is targeted for deletion, so it can be replaced when RevertRegSettings is called
            IsRegistryModified = True
            'assign new, blank values.
            rkeyTemp.SetValue("footer", "")
            rkeyTemp.SetValue("header", "")

            If rkeyCur IsNot Nothing Then
                rkeyCur.Close() 'Closes the base (current user) key that was opened early in the logic.
            End If

            If rkeyTemp IsNot Nothing Then
                rkeyTemp.Close() 'Closes the second subkey that was opened early in the logic.
            End If

        Catch ex As Exception
            Throw
        End Try

    End Sub

    Private Sub RevertRegSettings()
        'only run if the switch to modify the registry is turned on.
        If Not IsRegistryModified Then
            Exit Sub
        End If

        Dim rkeyCur As RegistryKey
        Dim rkeyTemp As RegistryKey

        Dim strKey As String = "Microsoft\Internet Explorer\PageSetup" 'path to IE page setup.

        'Revert to original page setup, if any.
        Try

            rkeyCur = Registry.CurrentUser.OpenSubKey("SOFTWARE", True)

            If rkeyCur Is Nothing Then
                Exit Sub
            End If

            rkeyTemp = rkeyCur.OpenSubKey(strKey, True)

            'if the variable was modified somehow, then set its previous value.
            If IEFooterPrevious = "" Then
            Else
                ' An empty original is not written back, so a header or footer that was empty
                ' before stays blank.
                rkeyTemp.SetValue("footer", IEFooterPrevious)
            End If

            If IEHeaderPrevious = "" Then
            Else
                rkeyTemp.SetValue("header", IEHeaderPrevious)
            End If

            If rkeyCur IsNot Nothing Then
                rkeyCur.Close() 'Closes the top level key that was opened early in the logic.
            End If

            If rkeyTemp IsNot Nothing Then
                rkeyTemp.Close() 'Closes the second level key that was opened early in the logic.
            End If

        Catch ex As Exception
            ' If this throws, IsRegistryModified stays True, so a later call tries the restore
            ' again.
            Throw
        End Try

        'Turn off this routine so it does not run again.
        IsRegistryModified = False

    End Sub

    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click

        Dim sFunctionName As String = "btnClear_Click"

        ' Both are cleared together because checked lines are matched back to MergeCollection by
        ' date and file name.
        clbMergeFiles.Items.Clear()
        MergeCollection.Clear()

    End Sub

End Class
