Imports System.IO

''' <summary>
''' Merges expenditure files. Each file starts with a header line; the other lines are accounts.
''' </summary>
Public Class ExpenditureParser
    Public Property ExpendFirstLines As New List(Of String)
    Public Property ExpendList As New List(Of AccountRow)

    ''' <summary>
    ''' Keeps the file's header line and appends its accounts to ExpendList.
    ''' </summary>
    Public Sub GetExpenditures(path As String)
        Dim lines As String() = File.ReadAllLines(path)
        ExpendFirstLines.Add(lines(0))
        ExpendList.AddRange(AccountRow.Parse(lines.Skip(1)))
    End Sub

    Public Sub ValidateExpenditure()
        AccountRow.Validate(ExpendList)
    End Sub

    ''' <summary>
    ''' The totals the wizard compares: functions 5200-5299 and function 5600.
    ''' </summary>
    Public Sub SortExpendComparisons()
        frmMergeWizard.Expend5200s = AccountRow.Total(ExpendList, 5200, 5299)
        frmMergeWizard.Expend5600 = AccountRow.Total(ExpendList, 5600, 5600)
    End Sub

    ''' <summary>
    ''' Saves "Merged Expenditure.txt": the first file's header line, then the accounts.
    ''' </summary>
    Public Sub SaveExpendFile()
        AccountRow.Save("Merged Expenditure.txt", ExpendFirstLines.Take(1), ExpendList)
    End Sub
End Class
