Imports System.ComponentModel
Imports System.IO
Imports System.Data.SqlClient

''' <summary>
''' Startup work runs in the constructor, so it happens before the form is shown. GetStarted parses
''' the command line, may kill processes and exit, checks the SQL service connection and then picks
''' a page. Page 0 is a compact notice for lock, connection or catalog problems. Page 1 lists
''' backups chosen by the radio buttons. Page 2 confirms the selected backup and sends the
''' restoration request. On closing, the host application can be relaunched.
''' </summary>
Public Class frmMain
    ' Form used to facilitate the communcation between the client and software
    ' utilized to the CYBELIO framework.
    Private ReadOnly m_SqlReader As SqlDataReader
    Private m_SQLCommand As SqlCommand
    Private m_SQLConnection As SqlConnection
    ''' <summary>
    ''' Shared query text buffer: GetBackups, GetCatalogAutoincKey and GetTrendsSharedPath each
    ''' overwrite it just before building their command, so its value only matters inside the method
    ''' that last set it.
    ''' </summary>
    Private SSQL As String
    ''' <summary>
    ''' Backup category chosen by the radio buttons. GetBackups uses it to pick the query, and
    ''' btnRestore_Click sends it with the restoration request. It is separate from
    ''' Selected_BackupType, which is parsed from the selected list row.
    ''' </summary>
    Private m_BackupType As BackupTypes


    Public Const FTPHost As String = "ftp://ftp1.example/Test"
    Public Const FTPPort As Integer = 21
    Public Const FTPUser As String = "ftp.test"
    Public Shared ReadOnly FTPPass As String = ConfigurationManager.AppSettings("FTPPass")
    Public Const TrendsPath As String = "C:\Program Files (x86)\CYBELIO\Trends 2000\Trends.exe"
    Public Const ActivityPath As String = "C:\Program Files (x86)\CYBELIO\Activity Fund.Net\AF_Main.exe"
    Public Const TreasuryPathNEW As String = "C:\Program Files (x86)\CYBELIO\Treasury\Treasury.exe"
    Public Const TreasuryPath As String = "C:\EDS\Treasury\Treasury.exe"
    ''' <summary>
    ''' Last percentage reported through RestoreProgress during a restoration.
    ''' </summary>
    Public PercentComplete As Integer
    ''' <summary>
    ''' Set when SendRestorationReq returns False. RestartHostApp then suppresses its "successfully
    ''' performed" message boxes.
    ''' </summary>
    Dim errorRestoring As Boolean
    ''' <summary>
    ''' Filled only for the Trends product by GetTrendsSharedPath, from the SYS_INFO table of the
    ''' catalog database. It is kept with a trailing backslash.
    ''' </summary>
    Private p_TrendsSharedFolder As String = ""
    ''' <summary>
    ''' Shared folder plus "Change_Logs". btnRestore_Click shows this folder to non-cloud Trends
    ''' users after a successful restore.
    ''' </summary>
    Private p_TrendsSharedChangeLogDir As String = ""

#Region "Backup Types"
    ''' <summary>
    ''' Values are implicit ordinals: None=0, Daily=1, Nightly=2, Workstation=3, Monthly=4,
    ''' Yearly=5, Offsite=6, PreRestore=7, Legacy_Treasury=8. GetBackups compares type_autoinc_key
    ''' with the literals 3, 6 and 8, and list column 7 is converted back with CShort. Reordering or
    ''' inserting members would therefore break both mappings.
    ''' </summary>
    Public Enum BackupTypes As Short
        None
        Daily
        Nightly
        Workstation
        Monthly
        Yearly
        Offsite
        PreRestore
        Legacy_Treasury
    End Enum
#End Region

#Region "Init"
    ''' <summary>
    ''' InitializeComponent must run first because GetStarted and the SetPage methods touch designer
    ''' controls. When GetStarted returns False, the process ends with exit code 0 before the form
    ''' is ever shown. False comes from failed argument parsing or an initialisation exception.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        Try
            If Not GetStarted() Then Environment.Exit(0)
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' The host application is relaunched only when all four core arguments were supplied and the
    ''' client is not locked. Application.Exit also raises this event, so success paths that call it
    ''' reach RestartHostApp too.
    ''' </summary>
    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.FormClosing
        If p_CommandLine And p_Locked = False Then
            RestartHostApp()
        End If
    End Sub

    ''' <summary>
    ''' Created in code rather than by the designer. WithEvents lets the Handles clauses below
    ''' attach to it. Initialize_lvBackups gives it its look and adds it to the form.
    ''' </summary>
    Private WithEvents lvBackups As New ListView

#End Region
#Region "Properties"
#Region "Privates"
    ''' <summary>
    ''' True only when host, catalog, product and action were all given on the command line; see the
    ''' check at the end of ParseCommandLineArgs.
    ''' </summary>
    Private p_CommandLine As Boolean
    Private p_Catalog As String
    ''' <summary>
    ''' Set only from a truthy -locked: argument, and never reset within a run. Unlocking is done by
    ''' relaunching the executable with -Locked:0.
    ''' </summary>
    Private p_Locked As Boolean
    ''' <summary>
    ''' Set from -cloud:. It changes how RestartHostApp relaunches products and where the Trends
    ''' change log is reported.
    ''' </summary>
    Private p_Cloud As Boolean
    Private p_CatKey As Integer
    Private p_CatFriendly As String
    Private p_SchoolNumber As String
    Private p_Action As Action
    Private p_Host As String
    Private p_ProductType As Product
    ''' <summary>
    ''' Non-empty only when -kill: was given. GetStarted then kills the named processes and exits
    ''' without showing any page.
    ''' </summary>
    Private p_killProcess As String
    ''' <summary>
    ''' Result of CheckSQLConn. GetStarted uses it together with p_Locked to choose page 0 or page
    ''' 1.
    ''' </summary>
    Private p_ConnExists As Boolean

#End Region
    Public skipSplash As Boolean
#Region "Selected Backup"
    ''' <summary>
    ''' Selected_* fields are copied from the hidden columns of the chosen list row by
    ''' lvBackups_SelectedIndexChanged. They are read again by SetPage2 and btnRestore_Click.
    ''' </summary>
    Private Selected_DiskKey As String
    Private Selected_BUDate As Date
    Private Selected_BUIndex As Integer
    Private Selected_BUDescr As String
    Private Selected_BUName As String
    Private Selected_BackupType As BackupTypes
#End Region


    ''' <summary>
    ''' Restore is the only member. A missing -action: argument leaves 0, which keeps p_CommandLine
    ''' False and skips page 1 in GetStarted.
    ''' </summary>
    Public Enum Action As Short
        Restore = 1
    End Enum
    Public Enum Product As Short
        None
        Activity = 1
        Treasury
        Trends
    End Enum
#Region "Public Properties"
    Public Property CatKey() As Integer
        Get
            Return p_CatKey
        End Get
        Set(ByVal value As Integer)
            p_CatKey = value
        End Set
    End Property
    Public Property LocalHost As String
        Get
            Return p_Host
        End Get
        Set(value As String)
            p_Host = value
        End Set
    End Property
    Public Property ProductType() As Product
        Get
            Return p_ProductType
        End Get
        Set(ByVal value As Product)
            p_ProductType = value
        End Set
    End Property

    ''' <summary>
    ''' Exposes the type of the selected row, not the radio-button category held in m_BackupType.
    ''' </summary>
    Public Property BackupType() As BackupTypes
        Get
            Return Selected_BackupType
        End Get
        Set(ByVal value As BackupTypes)
            Selected_BackupType = value
        End Set
    End Property
    Public Property ActionType() As Action
        Get
            Return p_Action
        End Get
        Set(ByVal value As Action)
            p_Action = value
        End Set
    End Property

    Public Property Catalog() As String
        Get
            Return p_Catalog
        End Get
        Set(ByVal value As String)
            p_Catalog = value
        End Set
    End Property
    ''' <summary>
    ''' Plain concatenation, so the host and catalog go in unescaped. Credentials come from the
    ''' SqlLogin app setting. With host "srv1" and catalog "db1" the result starts "Data
    ''' Source=srv1;Initial Catalog=db1;". Used by GetTrendsSharedPath.
    ''' </summary>
    Public ReadOnly Property CatalogConnectionString As String
        Get
            Return "Data Source=" & Me.LocalHost & ";Initial Catalog=" & p_Catalog & ";" & ConfigurationManager.AppSettings("SqlLogin")
        End Get
    End Property
    ''' <summary>
    ''' Same host and login as CatalogConnectionString, but with a fixed service catalog. Used by
    ''' CheckSQLConn, GetBackups and GetCatalogAutoincKey, and handed to ServiceRequests.
    ''' </summary>
    Public ReadOnly Property ServiceConnectionString As String
        Get
            Return "Data Source=" & Me.LocalHost & ";Initial Catalog=CYBELIOService;" & ConfigurationManager.AppSettings("SqlLogin")
        End Get
    End Property
#End Region
#End Region

    ' Clicking on a button device will load the backups for that 
    ' specific product in the box below.  This method is used strictly
    ' for the GUI interference only.
    Private Sub rdoBackupTypes_Click(sender As Object, e As EventArgs) Handles rdoSpecial.Click, rdoRemoteBackups.Click, rdoWorkstation.Click, rdoLegacyTreas.Click
        Try
            ' Starts from None so the value is reset even if the sender's button is not checked.
            ' None falls into GetBackups' Case Else and matches rows with type 0.
            m_BackupType = BackupTypes.None

            If sender Is rdoSpecial Then
                If rdoSpecial.Checked Then
                    ' The Special button maps to Monthly. In GetBackups this means every type
                    ' except 3, 6 and 8, not only monthly backups.
                    m_BackupType = BackupTypes.Monthly
                End If
            End If
            If sender Is rdoRemoteBackups Then
                If rdoRemoteBackups.Checked Then
                    m_BackupType = BackupTypes.Offsite
                End If
            End If
            If sender Is rdoWorkstation Then
                If rdoWorkstation.Checked Then
                    m_BackupType = BackupTypes.Workstation
                End If
            End If
            If sender Is rdoLegacyTreas Then
                If rdoLegacyTreas.Checked Then
                    m_BackupType = BackupTypes.Legacy_Treasury
                End If
            End If
            ' The list is rebuilt, so any previous selection no longer exists. The selection gate,
            ' the Next button and the detail labels are reset to match.
            GetBackups()
            DoProcess = False
            Me.btnNext.Enabled = False
            Me.lblMediaDescr.Text = ""
            Me.lblDateSpan.Text = ""
            Me.lblBackTypeDetails.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Restore Client")
        End Try
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        ' Application.Exit raises FormClosing on open forms, so frmMain_Closing may still relaunch
        ' the host application.
        Windows.Forms.Application.Exit()
    End Sub

    Private Sub btnAdmin_Click(sender As Object, e As EventArgs) Handles btnAdmin.Click
        ' On click of the Unlock Client button an override code is requested.
        ' If the client is locked and the override is valid, the client restarts unlocked.

        Dim unlockClient As New frmUnlock
        ' Encoded as "1" or "0" for the relaunch argument, which ParseCommandLineArgs turns back
        ' into a Boolean through CBool.
        Dim strParseCloud As String
        If p_Cloud = True Then
            strParseCloud = "1"
        Else
            strParseCloud = "0"
        End If


        Try
            ' The main form is hidden while the modal unlock dialog is up, and shown again
            ' afterwards unless the client relaunches.
            Me.Hide()
            unlockClient.ShowDialog()
            If unlockClient.Authorized Then
                If p_Locked = True Then
                    MsgBox("Unlock Successful!" & ControlChars.NewLine & ControlChars.NewLine &
                               "Client will now restart unlocked.")
                    Dim path As String = My.Application.Info.DirectoryPath
                    If Not path.EndsWith("\") Then path = path & "\"
                    ' Rebuilds the original arguments with only the lock flag changed. For host
                    ' "srv", catalog "db", action 1, product 3 and no cloud, the result is
                    ' "...\CYBELIO Server Client.exe" -Host:"srv" -Catalog:"db" -Action:1
                    ' -Product:3 -Locked:0 -Cloud:0. The parser lowercases arguments, so the
                    ' mixed-case prefixes still match.
                    path = """" & path & "CYBELIO Server Client.exe"" -Host:""" & p_Host & """ -Catalog:""" & p_Catalog & """"
                    path = path & " -Action:" & CInt(p_Action) & " -Product:" & CInt(p_ProductType) & " -Locked:0 -Cloud:" & strParseCloud
                    Shell(path, AppWinStyle.NormalFocus)
                    ' p_Locked is still True here, so frmMain_Closing does not also relaunch the
                    ' host application while the new client instance starts.
                    Windows.Forms.Application.Exit()
                    Exit Sub
                Else
                    SetPage3()
                End If

            End If
            Me.Show()
            Exit Try
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Page state: 0 until SetPage1 succeeds, 1 for the backup list, 2 after SetPage2. btnNext only
    ''' moves from page 1 to page 2.
    ''' </summary>
    Dim page As Int16 = 0
    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        ' DoProcess becomes True only after lvBackups_SelectedIndexChanged has parsed a selected
        ' row.
        If DoProcess = False Then
            MsgBox("Please select a backup to move forward with restoration.", MsgBoxStyle.Information)
            Call lvBackups.Focus()
            Exit Sub
        End If
        If page = 1 Then SetPage2()
    End Sub
    Private Sub btnRestore_Click(sender As Object, e As EventArgs) Handles btnRestore.Click
        ' The request object reports progress through its RestoreProcess event. That event is
        ' routed to RestoreProgress, which updates the progress bar and step labels.
        Dim restoreIsNow As New ServiceRequests
        restoreIsNow.SQLConn = Me.ServiceConnectionString
        restoreIsNow.ProdType = ProductType
        AddHandler restoreIsNow.RestoreProcess, AddressOf RestoreProgress

        Dim strErrorDebug As String = ""

        ' Progress controls are shown and Exit, Back and Restore are disabled before the call.
        ' This blocks a second request or navigation while the restoration runs.
        Page2Helper(True)

        Try
            Me.Cursor = Cursors.WaitCursor
            ' Sends the radio-group category m_BackupType together with the disk key, catalog key
            ' and date of the selected row. When the call returns False, the text left in
            ' strErrorDebug is shown to the user.
            If restoreIsNow.SendRestorationReq(m_BackupType, Me.Selected_DiskKey, Me.p_CatKey, strErrorDebug, Me.Selected_BUDate) Then
                ' Only Trends restorations report a change log. Non-cloud users are offered the
                ' shared Change_Logs folder.
                If ProductType = Product.Trends Then
                    If p_Cloud = False Then

                        If MsgBox("A change log of what all was entered after the backup you restored To was place In the following directory: " &
                                                ControlChars.NewLine & ControlChars.NewLine & p_TrendsSharedChangeLogDir & ControlChars.NewLine & ControlChars.NewLine &
                                                "Would you like to open the folder?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            Process.Start("explorer.exe", p_TrendsSharedChangeLogDir)
                        End If
                    Else
                        ' Cloud change-log name: school number and catalog, then today's date as
                        ' yyyyMMdd. If the file exists it is copied, overwriting any same-named
                        ' file. Otherwise only a message is shown.
                        Dim strChangeFile = "\\database1.example\Exports\Trends\" & p_SchoolNumber & "\050\ChangeList_" & Me.Catalog & "_" & DateTime.Now.ToString("yyyyMMdd") & ".txt"
                        If IO.File.Exists(strChangeFile) Then
                            IO.File.Copy(strChangeFile, "X:\OutBound\ChangeList_" & Me.Catalog & "_" & DateTime.Now.ToString("yyyyMMdd") & ".txt", True)
                            MsgBox("A change log of what all was entered was saved to your browser.", MsgBoxStyle.Information, "Restoration")
                        Else
                            MsgBox("A change log of what all was entered was placed in your cloud bridge directory.", MsgBoxStyle.Information, "Restoration")
                        End If
                    End If
                End If

                ' On success the application ends. The closing handler then relaunches the product
                ' unless the client is locked.
                Windows.Forms.Application.Exit()
            Else
                MsgBox(strErrorDebug)
                ' Marks the failure so RestartHostApp later skips its success message. The user is
                ' returned to page 1 to choose again.
                errorRestoring = True
                Call TearDownPage2()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Restoration")
        Finally
            ' Runs on success, failure or exception: it restores the buttons, disposes the request
            ' object and detaches the progress handler.
            Page2Helper(False)
            restoreIsNow.Dispose()
            RemoveHandler restoreIsNow.RestoreProcess, AddressOf RestoreProgress
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        Call TearDownPage2()
    End Sub

    Private Sub lvBackups_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvBackups.SelectedIndexChanged
        ' Labels and the DoProcess gate are reset first, so a cleared selection or a parse failure
        ' leaves Next disabled.
        Dim boolNoSelection As Boolean
        Dim backupAge As TimeSpan
        boolNoSelection = True

        Me.lblDateSpan.Text = "N/A"
        Me.lblMediaDescr.Text = ""
        Me.lblBackTypeDetails.Text = ""
        Me.lblCatalog.Text = p_Catalog
        Me.lblFriendlyName.Text = p_CatFriendly
        DoProcess = False

        Try
            With Me.lvBackups
                ' Indices follow the order in which GetBackups adds subitems: 2 description, 3
                ' datestamp, 4 disk name, 6 disk key, 7 type. With several rows selected, the
                ' fields end up holding the last row, while Selected_BUIndex below holds the
                ' first.
                For intInc As Integer = 0 To .SelectedItems.Count - 1
                    Selected_BUDescr = .SelectedItems(intInc).SubItems(2).Text
                    ' The displayed datestamp text is converted back to Date using the current
                    ' culture. Text that does not parse throws and is reported by the catch.
                    Selected_BUDate = .SelectedItems(intInc).SubItems(3).Text
                    Selected_BUName = .SelectedItems(intInc).SubItems(4).Text
                    Selected_DiskKey = .SelectedItems(intInc).SubItems(6).Text
                    ' The hidden type column is turned back into BackupTypes through its ordinal;
                    ' for example, "6" gives Offsite.
                    Selected_BackupType = CShort(.SelectedItems(intInc).SubItems(7).Text)
                Next
                If .SelectedItems.Count > 0 Then
                    Selected_BUIndex = .Items.IndexOf(.SelectedItems(0))
                    boolNoSelection = False
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try

        Try
            If boolNoSelection = False Then
                ' Age of the backup relative to now; later checks overwrite earlier ones. For
                ' example, 2 days 5 hours shows "2 days old", 0 days 3 hours shows "3 hours old",
                ' and 0 days 0 hours 12 minutes shows "12 minutes old".
                backupAge = DateTime.Now.Subtract(Selected_BUDate)
                Me.lblMediaDescr.Text = Selected_BUDescr
                Me.lblBackTypeDetails.Text = Selected_BackupType.ToString
                If backupAge.Days < 0 Or backupAge.Hours < 0 Or backupAge.Minutes < 0 Then Me.lblDateSpan.Text = "Invalid date"
                If backupAge.Days > 0 Then Me.lblDateSpan.Text = backupAge.Days.ToString & " days old"
                If (backupAge.Days = 0) And (backupAge.Hours > 0) Then Me.lblDateSpan.Text = backupAge.Hours.ToString & " hours old"
                If (backupAge.Days = 0) And (backupAge.Hours = 0) Then Me.lblDateSpan.Text = backupAge.Minutes.ToString & " minutes old"
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try

        ' Next is enabled only when a row was selected and its fields parsed without error.
        If boolNoSelection = False Then
            DoProcess = True
            Me.btnNext.Enabled = True
        End If
    End Sub

    Private Function GetStarted() As Boolean
        ' ParseCommandLineArgs returns False only when an argument value fails to convert. The
        ' constructor then ends the process.
        If Not ParseCommandLineArgs() Then Return False

        ' Kill mode ends the process before any SQL work or page setup.
        If p_killProcess <> "" Then
            Call KillApp(p_killProcess)
            Environment.Exit(0)
        End If
        ' Must run before the branch below, which relies on p_ConnExists. An exception other than
        ' SqlException is not caught here and reaches the constructor's handler.
        Call CheckSQLConn()
        ' The Trends change-log folder is resolved up front through the catalog connection, so it
        ' is known when a restoration finishes.
        If Me.ProductType = Product.Trends Then Call GetTrendsSharedPath()

        Try
            ' Connected and unlocked: the catalog must be found in the service database, otherwise
            ' page 0 shows condition 1. Connected and locked: condition 2. No connection:
            ' condition 3, whatever the lock state.
            If p_ConnExists And p_Locked = False Then
                If GetCatalogAutoincKey() = False Then
                    SetPage0(1)
                Else
                    Select Case p_Action
                        Case Action.Restore
                            SetPage1()
                    End Select
                End If
            ElseIf p_Locked And p_ConnExists Then
                SetPage0(2)
            ElseIf p_ConnExists = False Then
                SetPage0(3)
            Else
                SetPage0()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Initilization issue")
            Return False
        End Try
        Return True
    End Function

    Private Sub RestartHostApp()
        ' Each product block starts the local executable only when it exists and the client is not
        ' in cloud mode. Otherwise it shows Description, unless errorRestoring is set.
        ' Product.None matches no block, so nothing happens.
        Dim Description As String = "Restoration of " & Catalog & " has successfully been performed." & ControlChars.NewLine & ControlChars.NewLine & "Please restart your application."
        Dim DescriptionVisual As String = "Restoration of " & Catalog & " has successfully been performed." & ControlChars.NewLine & ControlChars.NewLine & "Your Application will now restart."
        Dim args As String
        Dim fileExists As Boolean

        If ProductType = Product.Trends Then
            fileExists = IO.File.Exists(TrendsPath)
            If p_Cloud = True And fileExists = True Then
                If errorRestoring = False Then
                    MsgBox(Description)
                End If
            ElseIf p_Cloud = False And fileExists = True Then
                Process.Start(TrendsPath)
            Else
                If errorRestoring = False Then
                    MsgBox(Description)
                End If
            End If
        End If

        If ProductType = Product.Activity Then
            fileExists = IO.File.Exists(ActivityPath)
            If p_Cloud = True And fileExists = True Then
                If errorRestoring = False Then
                    MsgBox(Description)
                End If
            ElseIf p_Cloud = False And fileExists = True Then
                Process.Start(ActivityPath)
            Else
                If errorRestoring = False Then
                    MsgBox(Description)
                End If
            End If
        End If

        If ProductType = Product.Treasury Then
            fileExists = IO.File.Exists(TreasuryPath)
            If p_Cloud = True And fileExists = True Then
                ' Cloud Treasury is relaunched with arguments instead of a message. For school
                ' number "123" and host "srv", args is "schoolnumrdp123 -srv".
                args = "schoolnumrdp" & p_SchoolNumber & " -" & p_Host
                Process.Start(TreasuryPath, args)
                Exit Sub
            ElseIf p_Cloud = False And fileExists = True Then
                Process.Start(TreasuryPath)
            Else
                If errorRestoring = False Then
                    MsgBox(Description)
                End If
            End If
        End If
    End Sub
    Private Sub CheckSQLConn()
        Try
            ' Opening and immediately closing a connection is the reachability test. Only a
            ' SqlException marks the connection as missing.
            Using db As New SqlClient.SqlConnection(ServiceConnectionString)
                db.Open()
            End Using
        Catch ex As Data.SqlClient.SqlException
            p_ConnExists = False
            Exit Sub
        End Try
        p_ConnExists = True
    End Sub
    Public Function IsProcessRunning() As Boolean
        Dim thisProc = Process.GetCurrentProcess()
        Dim currSessID As Integer = thisProc.SessionId

        ' Matches processes with this executable's name in the current session only. The count
        ' includes this process, so more than one means another instance is running here.
        Dim procList = From p In Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)
                               Where p.SessionId = currSessID

        If procList.Count > 1 Then
            Return True
        Else
            Return False
        End If

    End Function
    Private Sub GetBackups()
        Dim intCount As Integer = 0
        Dim dt As DataTable = Nothing

        Try
            With Me.lvBackups
                ' Clear removes both items and columns, so the headers are added again on every
                ' reload.
                .Clear()
                .View = View.Details

                'Listview Header
                .Columns.Add("Database Friendly", 200, HorizontalAlignment.Left)
                .Columns.Add("Product", 80, HorizontalAlignment.Center)
                .Columns.Add("Description", 300, HorizontalAlignment.Left)
                .Columns.Add("Datestamp", 180, HorizontalAlignment.Left)
                ' The four zero-width columns hide disk_name, disk_path, disk_autoinc_key and
                ' type_autoinc_key. lvBackups_SelectedIndexChanged reads them back by index.
                .Columns.Add("", 0, HorizontalAlignment.Left)
                .Columns.Add("", 0, HorizontalAlignment.Left)
                .Columns.Add("", 0, HorizontalAlignment.Left)
                .Columns.Add("", 0, HorizontalAlignment.Left)

                ' Monthly lists everything except types 3, 6 and 8. Offsite and Legacy_Treasury
                ' list only 6 and 8. Any other category matches its own ordinal through @p3; for
                ' example, Workstation gives 3.
                Select Case m_BackupType


                    Case BackupTypes.Monthly
                        ' All backups not toto sub-server
                        SSQL = "select disk_name, disk_datetime, disk_path, disk_autoinc_key, disk_descr, type_autoinc_key from diskbackup
                                where prod_id = @p1 and cat_autoinc_key = @p2 and type_autoinc_key <> 3 and type_autoinc_key <> 6 and type_autoinc_key <> 8 order by disk_datetime desc"
                    Case BackupTypes.Offsite
                        ' Backups to Sub-server only
                        SSQL = "select disk_name, disk_datetime, disk_path, disk_autoinc_key, disk_descr, type_autoinc_key from diskbackup
                                where prod_id = @p1 and cat_autoinc_key = @p2 and type_autoinc_key = 6 order by disk_datetime desc"
                    Case BackupTypes.Legacy_Treasury
                        ' Old treasury backups
                        SSQL = "select disk_name, disk_datetime, disk_path, disk_autoinc_key, disk_descr, type_autoinc_key from diskbackup
                                where prod_id = @p1 and cat_autoinc_key = @p2 and type_autoinc_key = 8 order by disk_datetime desc"
                    Case Else
                        ' All non-sited backups
                        SSQL = "select disk_name, disk_datetime, disk_path, disk_autoinc_key, disk_descr, type_autoinc_key from diskbackup
                                where prod_id = @p1 and cat_autoinc_key = @p2 and type_autoinc_key = @p3 order by disk_datetime desc"
                End Select

                Using db = New SqlClient.SqlConnection(Me.ServiceConnectionString)
                    If db.State <> ConnectionState.Open Then db.Open()
                    Using cmd = New SqlClient.SqlCommand(SSQL, db)
                        ' The Product and BackupTypes enum values go in as the prod_id and type
                        ' filters, relying on their numeric values.
                        cmd.Parameters.AddWithValue("@p1", Me.p_ProductType)
                        cmd.Parameters.AddWithValue("@p2", Me.p_CatKey)
                        cmd.Parameters.AddWithValue("@p3", Me.m_BackupType)

                        Dim cmd_DataAdapter As New SqlDataAdapter(cmd)
                        dt = New DataTable
                        cmd_DataAdapter.Fill(dt)
                    End Using
                End Using

                ' intCount tracks the index of the item just added, so its subitems are appended
                ' in a fixed order. Field indexes follow the SELECT list: 4 descr, 1 datetime, 0
                ' name, 2 path, 3 key, 5 type. A NULL key or type throws, and the message box
                ' below reports it.
                For Each dRow As DataRow In dt.Rows
                    .Items.Add(Me.p_CatFriendly)
                    .Items(intCount).SubItems.Add(Me.ProductType.ToString)
                    .Items(intCount).SubItems.Add(dRow.Field(Of String)(4))
                    .Items(intCount).SubItems.Add(dRow.Field(Of Date)(1))
                    .Items(intCount).SubItems.Add(dRow.Field(Of String)(0))
                    .Items(intCount).SubItems.Add(dRow.Field(Of String)(2))
                    .Items(intCount).SubItems.Add(dRow.Field(Of Integer)(3))
                    .Items(intCount).SubItems.Add(dRow.Field(Of Integer)(5))
                    intCount += 1
                Next
            End With

            Exit Try
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Loading Backups")
        End Try
    End Sub
    Private Sub KillApp(appName As String)
        Dim killName As String
        ' The parser has already lowercased the name, so the special "trendsprocesses" value must
        ' be compared in lowercase.
        killName = Replace(appName, ".exe", "")


        If killName = "trendsprocesses" Then
            ' Upper bound 4 gives five names, and UBound walks all of them.
            Dim trendsProcessArr(4) As String
            trendsProcessArr(0) = "TrendsBar"
            trendsProcessArr(1) = "MainMenuProxy"
            trendsProcessArr(2) = "0525CYBELIO"
            trendsProcessArr(3) = "MainMenu"
            trendsProcessArr(4) = "TrendsDskUtilty"

            For i As Integer = 0 To UBound(trendsProcessArr)
                ' Only processes in the caller's session are killed. Failures on individual
                ' processes are ignored so the remaining ones are still attempted.
                For Each prog In Process.GetProcessesByName(trendsProcessArr(i)) _
                                .Where(Function(p) p.SessionId = Process.GetCurrentProcess().SessionId)
                    Try
                        prog.Kill()
                    Catch ex As Exception

                    End Try
                Next
            Next
        Else
            For Each prog In Process.GetProcessesByName(killName) _
                                .Where(Function(p) p.SessionId = Process.GetCurrentProcess().SessionId)
                Try
                    prog.Kill()
                Catch ex As Exception

                End Try
            Next
        End If
    End Sub
    Private Function ParseCommandLineArgs() As Boolean

        Dim arguments As String()
        ' The first element is the executable path, which matches none of the prefixes and is
        ' skipped.
        arguments = System.Environment.GetCommandLineArgs()

        Dim arg As String
        Try
            For Each arg In arguments
                ' Every argument is lowercased before matching, so host, catalog and kill names
                ' are stored in lowercase too.
                arg = arg.ToLower
                If arg.StartsWith("-host:") Then
                    p_Host = arg.Replace("-host:", "")
                ElseIf arg.StartsWith("-catalog:") Then
                    p_Catalog = arg.Replace("-catalog:", "")
                ElseIf arg.StartsWith("-action:") Then
                    ' CShort throws on non-numeric text such as "-action:x", which makes this
                    ' function return False.
                    p_Action = CShort(arg.Replace("-action:", ""))
                ElseIf arg.StartsWith("-product:") Then
                    p_ProductType = CShort(arg.Replace("-product:", ""))
                ElseIf arg.StartsWith("-locked:") Then
                    ' CBool accepts "1", "0", "true" and "false". A false value leaves the flag as
                    ' it was.
                    If CBool(arg.Replace("-locked:", "")) Then
                        p_Locked = True
                    End If
                ElseIf arg.StartsWith("-cloud:") Then
                    If CBool(arg.Replace("-cloud:", "")) Then
                        p_Cloud = True
                    End If
                ElseIf arg.StartsWith("-kill:") Then
                    p_killProcess = arg.Replace("-kill:", "")
                End If

            Next
            ' In Visual Basic an empty string equals Nothing and an enum equals Nothing when it is
            ' 0. Each of the four values must therefore be non-empty or non-zero.
            If p_Host <> Nothing And p_Catalog <> Nothing And p_ProductType <> Nothing And p_Action <> Nothing Then
                p_CommandLine = True
            End If

            If p_Cloud = True Then lblCloudEnabled.Visible = True
            Return True

        Catch ex As Exception
            Return False
        End Try
    End Function
    Private Function GetCatalogAutoincKey() As Boolean
        Try
            Using db = New SqlClient.SqlConnection(Me.ServiceConnectionString)
                ' The catalog is looked up by name. If several rows match, the last row read wins,
                ' and zero rows return False so GetStarted shows page 0 condition 1.
                SSQL = "SELECT CAT_AUTOINC_KEY, CAT_FRIENDLY, CAT_SCHOOL,
                    PROD_ID FROM CATALOGS WHERE CAT_NAME = @p1"
                Using cmd = New SqlClient.SqlCommand(SSQL, db)

                    cmd.Parameters.AddWithValue("@p1", p_Catalog)
                    If db.State <> ConnectionState.Open Then db.Open()
                    Using reader As SqlClient.SqlDataReader = cmd.ExecuteReader
                        If reader.HasRows Then
                            While reader.Read
                                p_CatKey = reader(0)
                                p_CatFriendly = reader(1)
                                ' A NULL column cannot be assigned to these fields and throws. The
                                ' catch then reports Err.Description with Err.Number and returns
                                ' False.
                                p_SchoolNumber = reader(2)
                            End While
                        Else
                            Return False
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
            MsgBox(Err.Description & Err.Number)
            Return False
        End Try
        Return True
    End Function
    Private Sub GetTrendsSharedPath()

        Try
            ' Uses the catalog database rather than the service database, so it needs a valid
            ' -catalog: value.
            Using db = New SqlClient.SqlConnection(Me.CatalogConnectionString)
                SSQL = "Select SYSI_DATABASE_PATH FROM SYS_INFO"
                Using cmd = New SqlClient.SqlCommand(SSQL, db)
                    If db.State <> ConnectionState.Open Then db.Open()
                    Using reader As SqlClient.SqlDataReader = cmd.ExecuteReader
                        If reader.HasRows Then
                            While reader.Read
                                p_TrendsSharedFolder = reader(0)
                            End While
                        End If
                    End Using
                End Using
            End Using
            ' Guarantees one trailing backslash before appending. "D:\Data" and "D:\Data\" both
            ' become "D:\Data\Change_Logs". With no SYS_INFO row the folder stays empty and the
            ' result is "\Change_Logs".
            If Not p_TrendsSharedFolder.EndsWith("\") Then p_TrendsSharedFolder &= "\"
            p_TrendsSharedChangeLogDir = p_TrendsSharedFolder & "Change_Logs"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#Region "Page 2/ Restoration"

    ''' <summary>
    ''' Event handler for ServiceRequests.RestoreProcess. The percent must fall within the progress
    ''' bar's range, or setting Value throws. The Refresh calls repaint at once instead of waiting
    ''' for the message loop.
    ''' </summary>
    Private Sub RestoreProgress(sender As Object, percent As Integer, description As String, description2 As String)
        pbRestore.Value = percent
        PercentComplete = percent
        pbRestore.Refresh()
        lblRestStep.Text = description2
        lblRestStepProgress.Text = description
        Me.Refresh()
    End Sub

    Private Function SetPage3() As Boolean

        Return True
    End Function
#End Region
    ''' <summary>
    ''' Moves the restore panel into view, swaps Next for Restore and Back, and fills the summary
    ''' labels from the Selected_* fields. page becomes 2 only when these steps succeed.
    ''' </summary>
    Private Function SetPage2() As Boolean

        Try
            With Me.pnlRestore
                .Visible = True
                .Location = New Point(2, 12)
            End With
            Me.btnNext.Visible = False
            Me.btnRestore.Visible = True
            Me.lblRestBUName.Text = Selected_BUName
            Me.lblRestDate.Text = Selected_BUDate
            Me.lblRestProd.Text = Me.p_ProductType.ToString
            Me.lblRestDB.Text = Me.p_Catalog
            Me.gbBackTypes.Visible = False
            Me.btnBack.Visible = True
            Me.btnAdmin.Visible = False

        Catch
            Return False
        End Try
        page = 2
        Return True
    End Function
    ''' <summary>
    ''' Returns to page 1. PerformClick on the workstation button checks it and raises
    ''' rdoBackupTypes_Click, which reloads the Workstation list and clears the old selection.
    ''' </summary>
    Private Sub TearDownPage2()
        Me.pnlRestore.Visible = False
        Me.btnNext.Visible = True
        Me.btnRestore.Visible = False
        Me.gbBackTypes.Visible = True
        Me.btnBack.Visible = False
        Me.btnAdmin.Visible = True
        page = 1
        Me.rdoWorkstation.PerformClick()
    End Sub
    ''' <summary>
    ''' Progress labels and bar become visible only while a restoration is running. Exit, Back and
    ''' Restore are disabled for that time.
    ''' </summary>
    Private Sub Page2Helper(visible As Boolean)
        If visible Then
            Me.lblRestProgressInfo.Visible = True
            Me.lblRestStep.Visible = True
            Me.lblRestProgressInfo2.Visible = True
            Me.lblRestStepProgress.Visible = True
            Me.pbRestore.Visible = True
            Me.btnExit.Enabled = False
            Me.btnBack.Enabled = False
            Me.btnRestore.Enabled = False
        ElseIf visible = False Then
            Me.lblRestProgressInfo.Visible = False
            Me.lblRestStep.Visible = False
            Me.lblRestStepProgress.Visible = False
            Me.lblRestProgressInfo2.Visible = False
            Me.pbRestore.Visible = False
            Me.btnExit.Enabled = True
            Me.btnBack.Enabled = True
            Me.btnRestore.Enabled = True
        End If
    End Sub
    Private Function SetPage1() As Boolean

        ' This sub routine is needed as the form auto-restarts after most commands in order
        ' to verify all settings of the client prior to executing additional functions.  On 
        ' restart, the state of activity execution is lost, therefore when settings need to be
        ' verified/obtained for page 1, this sub is triggered.  
        Dim strErrorDebug As String = ""
        ' The synchronization request must succeed before page 1 is built. On failure its error
        ' text is shown, the method returns False and page stays unchanged.
        Dim svcReq As New ServiceRequests
        svcReq.SQLConn = Me.ServiceConnectionString

        Try
            Me.Size = New Size(1013, 506)
            If svcReq.SendSynchronizationReq(Me.CatKey, strErrorDebug) = False Then
                Call MsgBox(strErrorDebug)
                Return False
            End If

            ' Getting ready for page 1 to display, the following 
            ' needs to be handled.
            If Me.ProductType = Product.Treasury Then
                ' Treasury has an extra legacy backup category. Its button is shown, and the
                ' remote button is moved to make room.
                Me.rdoLegacyTreas.Visible = True
                Me.rdoLegacyTreas.Location = New Point(194, 27)
                Me.rdoRemoteBackups.Location = New Point(417, 27)
            End If
            Me.lblFriendlyName.Text = Me.p_CatFriendly
            Me.lblCatalog.Text = Me.p_Catalog
            Me.gbBackTypes.Visible = True
            Me.btnAdmin.Visible = True
            Me.gbBackTypes.Enabled = True
            Me.lblInformation.Visible = True
            Me.lblListViewInstruct.Visible = True

            ' Set up listview display for backups
            Call Initialize_lvBackups()

        Catch
            Return False
        Finally
            svcReq.Dispose()
        End Try
        ' The list control now exists but stays empty until a radio button is clicked.
        page = 1
        Return True
    End Function
    Private Function SetPage0(Optional StartConditions As Short = 0) As Boolean
        ' This function will set up the Form's appearence depending on what is being 
        ' schedule to commence.
        Try
            ' The compact size holds only the status text and the unlock button. StartConditions
            ' picks the message: 1 catalog not found, 2 client locked, 3 SQL host unreachable, 0
            ' none.
            Me.Size = New Size(300, 288)
            With Me.lblLocked
                .Visible = True
                .Location = New Point(7, 0)
            End With
            With Me.btnAdmin
                .Visible = True
                .Location = New Point(75, 210)
            End With

            If StartConditions = 1 Then
                With Me.lblError
                    .Visible = True
                    .Location = New Point(15, 15)
                    ' Appends the catalog and server to the label's existing text instead of
                    ' replacing it.
                    .Text = Me.lblError.Text & ControlChars.NewLine & ControlChars.NewLine &
                        "Catalog: " & Me.Catalog & ControlChars.NewLine &
                        "Server: " & p_Host
                End With
            End If

            If StartConditions = 2 Then
                With Me.lblError
                    Dim strInfo As String = "An override code is required from CYBELIO to access restoration settings for this product."
                    strInfo = strInfo & ControlChars.NewLine & ControlChars.NewLine & "Please click the unlock button and provide a valid override to continue"
                    .Visible = True
                    .Location = New Point(15, 15)
                    .ForeColor = Color.Blue
                    .Text = strInfo
                End With
            End If

            If StartConditions = 3 Then
                With Me.lblError
                    Dim strInfo As String = "Could not connect to SQL host provided from Client. Possible connection issue to server."
                    strInfo = strInfo & ControlChars.NewLine & ControlChars.NewLine & "Host Provided: " & Me.p_Host
                    strInfo = strInfo & ControlChars.NewLine & ControlChars.NewLine & "Please click the unlock button and provide a valid override to continue"
                    .Visible = True
                    .Location = New Point(15, 15)
                    .ForeColor = Color.Red
                    .Text = strInfo
                End With
            End If

        Catch ex As Exception
            Return False
        End Try



        Return True
    End Function

    Private Sub Initialize_lvBackups()
        ' Create the initial visual settings for the listview
        ' control used to view the backups.

        With Me.lvBackups
            ' OwnerDraw makes lvBackups_DrawSubItem and lvBackups_DrawColumnHeader responsible for
            ' painting.
            .BackColor = Color.Gray
            .ForeColor = Color.White
            .View = View.Details
            .FullRowSelect = True
            .OwnerDraw = True
            .Size = New Size(741, 297)
            .Location = New Point(12, 126)
            .Scrollable = True
            .Font = New Font("calibri", 11, FontStyle.Bold)
        End With
        ' Called once from each successful SetPage1, which adds the code-created list to the
        ' form's controls.
        Me.Controls.Add(Me.lvBackups)

    End Sub

    Private Sub lvBackups_DrawSubItem(sender As Object, e As DrawListViewSubItemEventArgs) Handles lvBackups.DrawSubItem
        ' Create the visual settings for selection of uni-line.
        Dim MyListView As ListView = CType(sender, ListView)
        Try
            ' Custom drawing is used only for a selected row while the list lacks focus. Every
            ' other cell is left to default drawing.
            If Not lvBackups.Focused AndAlso e.Item.Selected Then
                Dim bounds As Rectangle = e.SubItem.Bounds
                Dim boundsLabel As Rectangle = e.Item.GetBounds(ItemBoundsPortion.Label)
                Dim leftMargin As Integer = boundsLabel.Left - 1
                ' Column 0 uses the label's width. Other columns are shifted right by the label
                ' margin and narrowed to match. With label left 5 (margin 4) and cell left 200,
                ' width 300, the text rectangle is left 204, width 295.
                Dim rect As New Rectangle(bounds.Left + leftMargin, bounds.Top,
                    If(e.ColumnIndex = 0, boundsLabel.Width, bounds.Width - leftMargin - 1), bounds.Height)

                Dim flags As TextFormatFlags

                Select Case lvBackups.Columns(e.ColumnIndex).TextAlign
                    Case HorizontalAlignment.Right
                        flags = TextFormatFlags.Right
                    Case HorizontalAlignment.Center
                        flags = TextFormatFlags.HorizontalCenter
                    Case Else
                        flags = TextFormatFlags.Left
                End Select

                TextRenderer.DrawText(e.Graphics, e.SubItem.Text, MyListView.Font, rect,
                    SystemColors.HighlightText, flags Or TextFormatFlags.SingleLine Or TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.WordEllipsis)
            Else
                e.DrawDefault = True
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Every header is filled light gray and its text centered in blue. The font is created and
    ''' disposed on each paint.
    ''' </summary>
    Private Sub lvBackups_DrawColumnHeader(sender As Object, e As DrawListViewColumnHeaderEventArgs) Handles lvBackups.DrawColumnHeader

        Using sf As New StringFormat()
            sf.Alignment = StringAlignment.Center

            e.Graphics.FillRectangle(Brushes.LightGray, e.Bounds)
            Using ftFont As New Font("Calibri", 11, FontStyle.Bold)
                e.Graphics.DrawString(e.Header.Text, ftFont, Brushes.Blue, e.Bounds, sf)
            End Using
        End Using

    End Sub

    Private Sub lvBackups_Invalidated(sender As Object, e As InvalidateEventArgs)
        ' Clears any Tag on each item and stops at the first missing item.
        For Each item As ListViewItem In lvBackups.Items
            If item Is Nothing Then
                Return
            End If
            item.Tag = Nothing
        Next
    End Sub

    Private Sub lvBackups_ColumnWidthChanged(sender As Object, e As ColumnWidthChangedEventArgs)
        ' Forces a full repaint so owner-drawn cells redraw at the new column widths.
        lvBackups.Invalidate()
    End Sub

    ''' <summary>
    ''' Gate for btnNext_Click. It is set only by lvBackups_SelectedIndexChanged and reset whenever
    ''' the list is rebuilt.
    ''' </summary>
    Dim DoProcess As Boolean = False
    Private BackGroundComplete As Boolean
End Class
