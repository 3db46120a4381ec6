Imports System.IO

''' <summary>
''' Rev2.txt holds a blank line, which AccountRow.Parse passes over, and an account at 5200. That
''' account lies just outside the revenue range, so it is saved but not totalled.
''' </summary>
Public Class MergeTests
    <Fact>
    Public Sub TwoRevenueFilesAreMergedInAccountOrderWithTotals()
        Dim form = Start(True, {"CYBELIO\Rev1.txt", "100-5600-000,40.25", "100-5120-000,100.50"},
                              {"CYBELIO\Rev2.txt", "", "100-5190-010,9.25", "100-5200-000,1000"})
        ListAndCheck(form, True)
        form.btnNext.PerformClick()
        Assert.True(form.tabMergeWizard.TabPages.Contains(form.tpResults))
        Assert.Equal("Save File and Exit", form.btnNext.Text)
        ' Only 5120 and 5190 fall in 5120-5190, so 100.50 + 9.25 = 109.75. The 5200 account is
        ' left out, and 5600 has its own total of 40.25.
        Assert.Equal(CDec(109.75), CDec(frmMergeWizard.Revenue5120s))
        Assert.Equal(CDec(40.25), CDec(frmMergeWizard.Revenue5600))
        Assert.Equal(FormatCurrency(109.75), form.txtResults5200s.Text)
        ' The revenue results reuse the box and label named for the expenditure 5200s total; only
        ' the label text tells which range is shown.
        Assert.Equal("Revenue Source 5120-5190 Total:", form.lblResults5200s.Text)

        ' The one message box is the saved-path notice from AccountRow.Save. The saved lines come
        ' out ordered by account, although neither file lists them in that order.
        Assert.Equal(1, Answering(Sub() form.btnNext.PerformClick()))
        Assert.Equal({"100-5120-000,100.50", "100-5190-010,9.25", "100-5200-000,1000", "100-5600-000,40.25"},
                     File.ReadAllLines(Path.Combine(Cybelio, "Merge", "Merged Revenue.txt")))
        Assert.False(form.Visible)
    End Sub

    <Fact>
    Public Sub OnlyTheCheckedOfTwoFilesWithOneNameIsMerged()
        Dim form = Start(True, {"CYBELIO\a\Rev1.txt", "100-5120-000,10"}, {"CYBELIO\b\Rev1.txt", "100-5120-000,99"}, {"CYBELIO\Rev2.txt", "100-5600-000,5"})
        ' The older write time marks the copy in folder a. Its list line is then found by the year
        ' after a comma and unchecked.
        File.SetLastWriteTime(Path.Combine(Cybelio, "a", "Rev1.txt"), #1/1/2001#)
        ListAndCheck(form, True)
        form.clbMergeFiles.SetItemChecked(form.clbMergeFiles.Items.Cast(Of String).ToList().FindIndex(Function(l) l.Contains(",2001")), False)
        ' No message box means no rejection: with one copy unchecked, 100-5120-000 appears once,
        ' and the total is the other copy's 99.
        Assert.Equal(0, Answering(Sub() form.btnNext.PerformClick()))
        Assert.Equal(CDec(99), CDec(frmMergeWizard.Revenue5120s))
        form.Close()
    End Sub

    <Fact>
    Public Sub TwoExpenditureFilesAreMergedAndSavedWithTheHeader()
        Dim form = Start(True, {"CYBELIO\Expend1.txt", "District 100 expenditures", "100-5600-000,5", "100-5210-000,10"},
                              {"CYBELIO\Expend2.txt", "District 100 expenditures again", "100-5299-000,2.5", "100-5300-000,7"})
        ListAndCheck(form, False)
        form.btnNext.PerformClick()
        ' 5210 and 5299 lie in 5200-5299, so 10 + 2.5 = 12.5. 5300 is outside both compared ranges
        ' but is still saved.
        Assert.Equal(CDec(12.5), CDec(frmMergeWizard.Expend5200s))
        Assert.Equal(FormatCurrency(5), form.txtResults5600s.Text)
        Assert.Equal(1, Answering(Sub() form.btnNext.PerformClick()))
        Dim saved = File.ReadAllLines(Path.Combine(Cybelio, "Merge", "Merged Expenditure.txt"))
        ' Only the first file's header line is kept; the second file's header is dropped.
        Assert.Equal("District 100 expenditures", saved(0))
        Assert.Equal({"100-5210-000,10", "100-5299-000,2.5", "100-5300-000,7", "100-5600-000,5"}, saved.Skip(1))
    End Sub

    <Fact>
    Public Sub ARepeatedAccountIsRejectedAndTheFilesListedAgain()
        Dim form = Start(True, {"CYBELIO\Expend1.txt", "header", "100-5210-000,10"},
                              {"CYBELIO\Expend2.txt", "header", "100-5210-000,3"})
        ListAndCheck(form, False)
        Assert.Equal(1, Answering(Sub() form.btnNext.PerformClick()))
        Assert.False(frmMergeWizard.Valid)
        Assert.Contains("100-5210-000", frmMergeWizard.RejectionMessage)
        Assert.True(form.tabMergeWizard.TabPages.Contains(form.tpAddFiles))
        Assert.Equal(2, form.clbMergeFiles.Items.Count)
        Assert.Empty(form.clbMergeFiles.CheckedItems)
        Assert.False(form.btnNext.Enabled)
        form.Close()
    End Sub
End Class
