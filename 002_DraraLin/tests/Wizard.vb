Imports Microsoft.Win32
Imports System.IO

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the wizard as the program does, in a fresh My Documents (HOME, which the test command
''' points at a temporary folder).
''' </summary>
Module Wizard
    Public ReadOnly Home As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
    Public ReadOnly Cybelio As String = Path.Combine(Home, "CYBELIO")
    Public ReadOnly MergeKey As String = "SOFTWARE\VB and VBA Program Settings\CYBELIO\Merge"

    ''' <summary>
    ''' Empties My Documents, writes the given files (path relative to it, then lines) and opens the
    ''' wizard. relaunched marks the run as the copy that the admin restart started.
    ''' </summary>
    Public Function Start(relaunched As Boolean, ParamArray files As String()()) As frmMergeWizard
        For Each entry In Directory.GetFileSystemEntries(Home).Where(Function(f) Not Path.GetFileName(f).StartsWith("."))
            If Directory.Exists(entry) Then Directory.Delete(entry, True) Else File.Delete(entry)
        Next
        For Each f In files
            Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(Home, f(0))))
            File.WriteAllLines(Path.Combine(Home, f(0)), f.Skip(1))
        Next
        Using key = Registry.CurrentUser.CreateSubKey(MergeKey)
            key.SetValue("RStop", If(relaunched, "1", ""))
            key.SetValue("TimeRestarted", Format(TimeOfDay, "Long Time"))
        End Using
        Dim form As New frmMergeWizard
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>
    ''' Chooses the file type and goes to step 2, where the files are listed.
    ''' </summary>
    Public Sub List(form As frmMergeWizard, revenue As Boolean)
        If revenue Then form.rbRevenue.Checked = True Else form.rbExpenditure.Checked = True
        form.btnNext.PerformClick()
    End Sub

    ''' <summary>
    ''' Lists the files and checks every one.
    ''' </summary>
    Public Sub ListAndCheck(form As frmMergeWizard, revenue As Boolean)
        List(form, revenue)
        For i = 0 To form.clbMergeFiles.Items.Count - 1
            form.clbMergeFiles.SetItemChecked(i, True)
        Next
        form.btnNext.Enabled = True
    End Sub
End Module
