Imports Microsoft.Win32
Imports System.IO

Public Class WizardTests
    <Fact>
    Public Sub StartMakesTheMergeFolderAndSearchPaths()
        ' A file five folders below Cybelio shows how deep the search paths reach; the file needs
        ' no lines.
        Dim form = Start(True, {"CYBELIO\a\b\c\d\e\RevDeep.txt"})
        Assert.True(Directory.Exists(Path.Combine(Cybelio, "Merge")))
        ' Separators are made uniform and trailing slashes dropped, so the comparison holds
        ' however the form built each path.
        Dim folders = form.Paths.Select(Function(p) p.Replace("\", "/").Replace("//", "/").TrimEnd("/"c))
        ' Folder d, four levels below Cybelio, is searched while e, five below, is not, so the
        ' search stops at that depth.
        Assert.Contains(Cybelio & "/a/b/c/d", folders)
        Assert.DoesNotContain(Cybelio & "/a/b/c/d/e", folders)
        Assert.Equal(Home, form.Paths.Last())
        Assert.True(form.tabMergeWizard.TabPages.Contains(form.tpChooseType))
        Assert.Equal(1, form.tabMergeWizard.TabPages.Count)
        Using key = Registry.CurrentUser.OpenSubKey(MergeKey)
            ' Start wrote "1" here because relaunched is True. Finding it empty shows that the
            ' form clears the flag once it starts as the relaunched copy.
            Assert.Equal("", key.GetValue("RStop"))
        End Using
        form.Close()
    End Sub

    <Fact>
    Public Sub AdministratorStartRelaunchesThroughExplorer()
        ' A new windir holds an executable shell script named explorer.exe that writes its
        ' arguments to a .args file, so the relaunch can be seen without starting anything.
        Dim windir = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "windir" & Guid.NewGuid().ToString("N"))).FullName
        Dim explorer = Path.Combine(windir, "explorer.exe")
        File.WriteAllText(explorer, "#!/bin/sh" & vbLf & "echo ""$@"" > """ & explorer & ".args""" & vbLf)
        Process.Start("chmod", "+x """ & explorer & """").WaitForExit()
        Environment.SetEnvironmentVariable("windir", windir)
        ' Not relaunched, so RStop starts empty and the form is expected to restart itself rather
        ' than show the wizard. The loop waits up to 50 × 100 ms = 5 seconds for the script to
        ' run.
        Dim form = Start(False)
        For i = 1 To 50
            If File.Exists(explorer & ".args") Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Equal("CYBELIO OCAS Wizard.exe", File.ReadAllText(explorer & ".args").Trim())
        Using key = Registry.CurrentUser.OpenSubKey(MergeKey)
            ' The form sets RStop to "1" before the restart, which marks the next start as the
            ' relaunched copy.
            Assert.Equal("1", key.GetValue("RStop").ToString())
        End Using
        Assert.False(form.Visible)
    End Sub

    <Fact>
    Public Sub StepTwoListsFilesAndFlagsRepeats()
        ' Only the two Rev files are listed for a revenue merge; ExpendC.txt is not. The My
        ' Documents file comes second, after the Cybelio one, with its name in lower case.
        Dim form = Start(True, {"RevA.txt", "100-5120-000,1"}, {"CYBELIO\RevB.txt", "100-5120-000,1"}, {"CYBELIO\ExpendC.txt", "h"})
        List(form, True)
        Assert.True(form.tabMergeWizard.TabPages.Contains(form.tpAddFiles))
        Assert.Equal(2, form.clbMergeFiles.Items.Count)
        Assert.Contains("reva.txt", form.clbMergeFiles.Items(1).ToString())
        Assert.Equal(3, form.MergeCollection.Count)
        ' The collection holds more entries than the list shows, and exactly one of them is a
        ' RevA.txt entry flagged Duplicate.
        Assert.Single(form.MergeCollection, Function(f) f.Duplicate AndAlso f.FileName = "RevA.txt")
        Assert.False(form.btnNext.Enabled)
        form.Close()
    End Sub

    <Fact>
    Public Sub DroppedFilesAreCheckedForPrefixAndRepeats()
        Dim form = Start(True, {"Drop\RevD.txt", "x"}, {"Drop\ExpendE.txt", "x"})
        List(form, True)
        Dim drop = Sub(name As String)
                       Dim data As New DataObject(DataFormats.FileDrop, New String() {Path.Combine(Home, "Drop", name)})
                       ' The private DragDrop handler is called through reflection with a built
                       ' FileDrop, since a real drag cannot be driven from a test.
                       form.GetType().GetMethod("clbMergeFiles_DragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form, {form, New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)})
                   End Sub
        Assert.Equal(0, Answering(Sub() drop("RevD.txt")))
        Assert.Equal(1, form.clbMergeFiles.Items.Count)
        ' Dropping the same file again brings one message and no new line, and an Expend file
        ' dropped on a revenue merge does the same. The repeat is kept at index 1, flagged
        ' Duplicate.
        Assert.Equal(1, Answering(Sub() drop("RevD.txt")))
        Assert.Equal(1, Answering(Sub() drop("ExpendE.txt")))
        Assert.Equal(1, form.clbMergeFiles.Items.Count)
        Assert.True(form.MergeCollection(1).Duplicate)
        form.Close()
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheListAndCollection()
        Dim form = Start(True, {"RevA.txt", "x"})
        List(form, True)
        Assert.NotEmpty(form.MergeCollection)
        form.btnClear.PerformClick()
        Assert.Empty(form.clbMergeFiles.Items)
        Assert.Empty(form.MergeCollection)
        form.Close()
    End Sub

    <Fact>
    Public Sub PrintBlanksThePageSetupUntilClose()
        Using key = Registry.CurrentUser.CreateSubKey("SOFTWARE\Microsoft\Internet Explorer\PageSetup")
            key.SetValue("header", "&w&bPage &p")
            key.SetValue("footer", "&u&b&d")
        End Using
        Dim form = Start(True, {"RevA.txt", "100-5120-000,1"}, {"CYBELIO\RevB.txt", "100-5600-000,2"})
        ListAndCheck(form, True)
        form.btnNext.PerformClick()
        ' Mono's WebBrowser has no print dialog (NotImplementedException); the page setup is blanked before it is asked for.
        Record.Exception(Sub() form.btnPrint.PerformClick())
        Using key = Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Internet Explorer\PageSetup")
            Assert.Equal("", key.GetValue("header"))
            Assert.Equal("", key.GetValue("footer"))
        End Using
        form.btnClose.PerformClick()
        ' Close may dispose the form or only hide it; either way the saved header and footer must
        ' be put back.
        Assert.True(form.IsDisposed OrElse Not form.Visible)
        Using key = Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Internet Explorer\PageSetup")
            Assert.Equal("&w&bPage &p", key.GetValue("header"))
            Assert.Equal("&u&b&d", key.GetValue("footer"))
        End Using
    End Sub

    <Fact>
    Public Sub PrintMakesTheMissingPageSetupKey()
        ' False keeps the delete from throwing when the key is already absent, so the print must
        ' create the key itself.
        Registry.CurrentUser.DeleteSubKeyTree("SOFTWARE\Microsoft\Internet Explorer\PageSetup", False)
        Dim form = Start(True, {"RevA.txt", "100-5120-000,1"})
        ListAndCheck(form, True)
        form.btnNext.PerformClick()
        Assert.IsType(Of NotImplementedException)(Record.Exception(Sub() form.btnPrint.PerformClick()))
        Using key = Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Internet Explorer\PageSetup")
            Assert.Equal("", key.GetValue("header"))
        End Using
        form.btnClose.PerformClick()
    End Sub
End Class
