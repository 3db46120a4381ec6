Imports System.IO

Public Class ClientTests
    <Fact>
    Public Sub StartSynchronizesAndShowsPageOne()
        ' Page one shows the backup types and the catalog's friendly name. The legacy treasury
        ' choice stays hidden for the Activity product.
        Dim form = Start("activitydemo", frmMain.Product.Activity)
        Assert.Equal(1, form.CatKey)
        Assert.True(form.gbBackTypes.Visible)
        Assert.Equal("Demo High School Activity Fund", form.lblFriendlyName.Text)
        Assert.False(form.rdoLegacyTreas.Visible)
        ' Closing goes through Answering because a command-line start shows a restart message on
        ' close, which would otherwise block the test.
        Answering(Sub() form.Close())
    End Sub

    <Fact>
    Public Sub BackupTypesListTheirBackups()
        Dim form = Start("TreasuryDemo", frmMain.Product.Treasury)
        Assert.True(form.rdoLegacyTreas.Visible)
        form.rdoWorkstation.PerformClick()
        ' Each backup type refills the list with its own backups. Column 4 holds the file name,
        ' column 2 a description, and the legacy list has a single entry.
        Assert.Equal({"TreasuryDemo_WS_20261211.bak"}, Backups(form).Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(4).Text))
        form.rdoSpecial.PerformClick()
        Assert.Equal({"TreasuryDemo_M_202611.bak"}, Backups(form).Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(4).Text))
        form.rdoRemoteBackups.PerformClick()
        Assert.Equal("Offsite copy", Backups(form).Items(0).SubItems(2).Text)
        form.rdoLegacyTreas.PerformClick()
        Assert.Equal("8", Backups(form).Items.Cast(Of ListViewItem).Single().SubItems(7).Text)
        Answering(Sub() form.Close())
    End Sub

    <Fact>
    Public Sub ABackupMustBeSelectedBeforeNext()
        Dim form = Start("activitydemo", frmMain.Product.Activity)
        form.rdoWorkstation.PerformClick()
        ' Next is forced on with nothing selected, to reach the check behind it: one message, and
        ' no move to the restore page.
        form.btnNext.Enabled = True
        Assert.Equal(1, Answering(Sub() form.btnNext.PerformClick()))
        Assert.False(form.pnlRestore.Visible)

        ' Selecting a row fills in its details. The age is given in whole days, so only the form
        ' of that text is checked.
        Backups(form).Items(1).Selected = True
        Assert.Equal("Workstation backup", form.lblMediaDescr.Text)
        Assert.Matches("^\d+ days old$", form.lblDateSpan.Text)
        Assert.Equal("Workstation", form.lblBackTypeDetails.Text)
        form.btnNext.PerformClick()
        Assert.True(form.pnlRestore.Visible)
        ' Row 1 is the older workstation backup, since ToRestorePage takes row 0 as the newest.
        Assert.Equal("ActivityDemo_WS_20261201.bak", form.lblRestBUName.Text)
        form.btnBack.PerformClick()
        Assert.False(form.pnlRestore.Visible)
        Assert.True(form.gbBackTypes.Visible)
        Answering(Sub() form.Close())
    End Sub

    <Fact>
    Public Sub RestoreSucceedsAndExits()
        Dim form = ToRestorePage()
        ' The one message is the completion notice; after it the bar stands at 100 and the form
        ' hides.
        Assert.Equal(1, Answering(Sub() form.btnRestore.PerformClick()))
        Assert.Equal(100, form.pbRestore.Value)
        Assert.Equal("Task Completed!", form.lblRestStepProgress.Text)
        Assert.False(form.Visible)
    End Sub

    <Fact>
    Public Sub AFailedRestoreShowsTheMessageAndReturnsToPageOne()
        Dim form = ToRestorePage()
        ' A disk key that the service does not know makes the restore fail. The form goes back to
        ' page one and stays open.
        SetField(form, "Selected_DiskKey", "9999")
        Assert.Equal(1, Answering(Sub() form.btnRestore.PerformClick()))
        Assert.False(form.pnlRestore.Visible)
        Assert.True(form.gbBackTypes.Visible)
        Assert.True(form.Visible)
        Answering(Sub() form.Close())
    End Sub

    <Fact>
    Public Sub ClosingAfterACommandLineStartAsksForARestart()
        Dim form = Start("activitydemo", frmMain.Product.Activity)
        Assert.Equal(1, Answering(Sub() form.Close()))
    End Sub

    <Fact>
    Public Sub ErrorPagesShowWhatWentWrong()
        Dim unknown = Start("nosuchcatalog", frmMain.Product.Activity)
        Assert.Contains("Catalog: nosuchcatalog", unknown.lblError.Text)
        Assert.False(unknown.gbBackTypes.Visible)
        Answering(Sub() unknown.Close())
        Dim locked = Start("activitydemo", frmMain.Product.Activity, locked:=True)
        Assert.StartsWith("An override code is required", locked.lblError.Text)
        Assert.True(locked.btnAdmin.Visible)
        ' The timer presses Cancel on the open unlock form, so the click on btnAdmin does not wait
        ' for a user; the client then stays open.
        Using cancel As New Timer With {.Interval = 100}
            AddHandler cancel.Tick, Sub() Application.OpenForms.OfType(Of frmUnlock)().FirstOrDefault()?.btnCancel.PerformClick()
            cancel.Start()
            locked.btnAdmin.PerformClick()
        End Using
        Assert.True(locked.Visible)
        Answering(Sub() locked.Close())
        ' Port 1 on the test host is expected to refuse the connection, which leads to the connect
        ' error page.
        Dim unreachable = Start("activitydemo", frmMain.Product.Activity, host:="127.0.0.1,1")
        Assert.StartsWith("Could not connect to SQL host", unreachable.lblError.Text)
        Answering(Sub() unreachable.Close())
    End Sub

    <Fact>
    Public Sub ExitClosesTheClient()
        Dim form = Start("activitydemo", frmMain.Product.Activity)
        Assert.Equal(1, Answering(Sub() form.btnExit.PerformClick()))
        Assert.False(form.Visible)
    End Sub

    <Fact>
    Public Sub UnlockGivesOverrideCodesAndRefusesWrongUnlockCodes()
        Dim unlock As New frmUnlock
        unlock.Show()
        Dim first = unlock.txtOverride.Text
        Assert.Matches("^[0-9A-F]+$", first)
        ' The test waits a little over a second before Refresh and expects a different override
        ' code.
        Threading.Thread.Sleep(1100)
        unlock.btnRefresh.PerformClick()
        Assert.NotEqual(first, unlock.txtOverride.Text)
        ' OK with no unlock code brings one message. A wrong code brings another, clears the field
        ' and leaves Authorized False.
        Assert.Equal(1, Answering(Sub() unlock.btnOK.PerformClick()))
        unlock.txtUnlock.Text = "S1234"
        Assert.Equal(1, Answering(Sub() unlock.btnOK.PerformClick()))
        Assert.Equal("", unlock.txtUnlock.Text)
        Assert.False(unlock.Authorized)
        unlock.Close()
    End Sub

    <Fact>
    Public Sub KillEndsThatProgramsProcessesAndExits()
        ' A copy of sleep under a unique name gives a process that only the -Kill argument names.
        ' The client runs as its own mono process and must end within a minute.
        Dim folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "kill" & Guid.NewGuid().ToString("N"))).FullName
        Dim program = Path.Combine(folder, "cybkilltest")
        File.Copy("/bin/sleep", program)
        Process.Start("chmod", "+x """ & program & """").WaitForExit()
        Dim victim = Process.Start(program, "60")
        Dim client = Process.Start(New ProcessStartInfo("mono", """CYBELIO Server Client.exe"" -Kill:cybkilltest") With {.UseShellExecute = False})
        Assert.True(client.WaitForExit(60000))
        ' The copy was told to sleep for 60 seconds, so ending within 5 more shows that the client
        ' ended it.
        Assert.True(victim.WaitForExit(5000))
    End Sub
End Class
