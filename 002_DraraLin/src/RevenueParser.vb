Imports System.IO

''' <summary>
''' Merges revenue files, which hold account lines only.
''' </summary>
Public Class RevenueParser
    Public Property RevenueList As New List(Of AccountRow)

    Public Sub ParseRevenue(path As String)
        RevenueList.AddRange(AccountRow.Parse(File.ReadAllLines(path)))
    End Sub

    Public Sub ValidateRevenue()
        AccountRow.Validate(RevenueList)
    End Sub

    ''' <summary>
    ''' The totals the wizard compares: sources 5120-5190 and source 5600.
    ''' </summary>
    Public Sub SortRevenueComparisons()
        frmMergeWizard.Revenue5120s = AccountRow.Total(RevenueList, 5120, 5190)
        frmMergeWizard.Revenue5600 = AccountRow.Total(RevenueList, 5600, 5600)
    End Sub

    ''' <summary>
    ''' Saves "Merged Revenue.txt" with the accounts.
    ''' </summary>
    Public Sub SaveRevenueFile()
        AccountRow.Save("Merged Revenue.txt", New String() {}, RevenueList)
    End Sub
End Class
