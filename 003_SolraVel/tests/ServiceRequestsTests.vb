''' <summary>
''' Sends synchronization and restore requests straight through ServiceRequests, with no form in
''' between. Requests builds each service with a 3-second connect timeout, so the unreachable-server
''' case fails quickly, and with the Activity product unless a test changes ProdType. Restore
''' progress arrives through the RestoreProcess event, which a test collects in order. Failures come
''' back as False, with the reason written into the errorMsg argument.
''' </summary>
Public Class ServiceRequestsTests
    Private Function Requests(Optional host As String = Client.Host) As ServiceRequests
        Return New ServiceRequests With {.SQLConn = "Data Source=" & host & ";Initial Catalog=CYBELIOService;User ID=SA;Password=YOUR_SQL_PASSWORD;Connect Timeout=3", .ProdType = frmMain.Product.Activity}
    End Function

    <Fact>
    Public Sub SynchronizationCompletes()
        Dim errorMsg As String = ""
        Assert.True(Requests().SendSynchronizationReq(1, errorMsg))
        Assert.Equal("", errorMsg)
    End Sub

    <Fact>
    Public Sub RestoreOfAKnownBackupReportsProgressToCompletion()
        Dim service = Requests()
        Dim progress As New List(Of Integer)
        AddHandler service.RestoreProcess, Sub(sender, x, description, description2) progress.Add(x)
        Dim errorMsg As String = ""
        Assert.True(service.SendRestorationReq(frmMain.BackupTypes.Workstation, "2", 1, errorMsg, #12/10/2026 5:30:00 PM#))
        Assert.Equal("", errorMsg)
        ' Progress starts at 15, passes through at least one value between 15 and 100, and ends at
        ' 100.
        Assert.Equal(15, progress.First())
        Assert.Contains(progress, Function(x) x > 15 AndAlso x < 100)
        Assert.Equal(100, progress.Last())
    End Sub

    <Fact>
    Public Sub RestoreOfAnUnknownBackupFails()
        Dim errorMsg As String = ""
        Assert.False(Requests().SendRestorationReq(frmMain.BackupTypes.Offsite, "9999", 1, errorMsg, Now))
        Assert.Equal("There was an issue with your request and it couldn't be completed.", errorMsg)
    End Sub

    <Fact>
    Public Sub WithoutALockdownNoRestoreIsSentAndTheLockdownIsReleased()
        Dim service = Requests()
        service.ProdType = frmMain.Product.Treasury
        Dim errorMsg As String = ""
        ' With Treasury and catalog key 99 the lockdown notice fails, so False comes back with
        ' that message.
        Assert.False(service.SendRestorationReq(frmMain.BackupTypes.Workstation, "5", 99, errorMsg, Now))
        Assert.EndsWith("Users could not be notified of the lockdown.", errorMsg)
        Using db As New SqlClient.SqlConnection(service.SQLConn)
            db.Open()
            ' The row with the highest key is the last request written, and its type must be 9022.
            Assert.Equal(9022, CInt(New SqlClient.SqlCommand("SELECT RQID_TYPE FROM REQUESTS WHERE REQ_AUTOINC_KEY = (SELECT MAX(REQ_AUTOINC_KEY) FROM REQUESTS)", db).ExecuteScalar()))
        End Using
    End Sub

    <Fact>
    Public Sub WithNoServerTheRequestFails()
        Dim errorMsg As String = ""
        Assert.False(Requests("127.0.0.1,1").SendSynchronizationReq(1, errorMsg))
        Assert.StartsWith("Failed to send request to service database.", errorMsg)
    End Sub
End Class
