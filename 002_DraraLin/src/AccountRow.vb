Imports System.Globalization
Imports System.IO

''' <summary>
''' One line of a revenue or expenditure file: AccountNumber is FFF-CCCC-OOO (fund, code, object)
''' and Amount a decimal number. The parsers share the reading, checking, totalling and saving here.
''' </summary>
Public Class AccountRow
    Public Property AccountNumber As String
    Public Property Amount As Decimal

    ''' <summary>
    ''' The middle part of the account number: the function code of an expenditure, the source code
    ''' of a revenue.
    ''' </summary>
    Public ReadOnly Property Code As Integer
        Get
            Return CInt(AccountNumber.Split("-"c)(1))
        End Get
    End Property

    ''' <summary>
    ''' Reads "AccountNumber,Amount" lines; blank lines are passed over.
    ''' </summary>
    Public Shared Function Parse(lines As IEnumerable(Of String)) As List(Of AccountRow)
        Dim rows As New List(Of AccountRow)
        For Each line In lines
            If line.Trim() = "" Then Continue For
            Dim parts = line.Split(","c)
            rows.Add(New AccountRow With {.AccountNumber = parts(0).Trim(), .Amount = Decimal.Parse(parts(1).Trim(), CultureInfo.InvariantCulture)})
        Next
        Return rows
    End Function

    ''' <summary>
    ''' Sets frmMergeWizard.Valid, and RejectionMessage for the first account that the rows (sorted
    ''' by account) hold more than once.
    ''' </summary>
    Public Shared Sub Validate(rows As List(Of AccountRow))
        frmMergeWizard.Valid = True
        For i = 1 To rows.Count - 1
            If rows(i).AccountNumber = rows(i - 1).AccountNumber Then
                frmMergeWizard.Valid = False
                frmMergeWizard.RejectionMessage = "Account " & rows(i).AccountNumber & " appears more than once in the selected files. The files cannot be merged."
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' The sum of the amounts whose code lies from fromCode to toCode, as text that FormatCurrency reads.
    ''' </summary>
    Public Shared Function Total(rows As List(Of AccountRow), fromCode As Integer, toCode As Integer) As String
        Return rows.Where(Function(r) r.Code >= fromCode AndAlso r.Code <= toCode).Sum(Function(r) r.Amount).ToString()
    End Function

    ''' <summary>
    ''' Writes the header lines, then the rows, to fileName in the Merge folder and tells the user where.
    ''' </summary>
    Public Shared Sub Save(fileName As String, header As IEnumerable(Of String), rows As List(Of AccountRow))
        Dim path As String = Globals.Paths.MergePath & fileName
        File.WriteAllLines(path, header.Concat(rows.Select(Function(r) r.AccountNumber & "," & r.Amount.ToString(CultureInfo.InvariantCulture))))
        MsgBox("The merged file was saved to:" & vbCrLf & path, MsgBoxStyle.Information)
    End Sub
End Class
