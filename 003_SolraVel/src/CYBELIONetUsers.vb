' Places requests into a REQUESTS table on SQL Server and polls that table until each request
' finishes. Each public request method inserts a row, reads back its identity key through
' GetLastReqKey on the same connection, and hands that key to TrackCompletion. TrackCompletion
' polls REQ_PERCENT and REQ_COMPLETE once a second and reports progress through the RestoreProcess
' event. For the Trends and Treasury product types, a restoration is wrapped in three more
' requests: 9021 and 9023 before it and 9022 after it, each tracked the same way. SQLConn and
' ProdType must be set before any request is sent, and the SSQL field is reused by every method.
Imports System.Data.SqlClient

''' <summary>
''' Members of a module are shared and reachable without qualification anywhere in the project, so
''' SplashSkip acts as one global flag.
''' </summary>
Module GlobalModule
    Public Property SplashSkip As Boolean

End Module
Public Class ServiceRequests
    Implements IDisposable

#Region "Initial Declarations"
    ''' <summary>
    ''' Scratch for the SQL text, shared by every method; each one sets it just before building its
    ''' command, and GetLastReqKey overwrites it only after the caller's insert has run.
    ''' </summary>
    Private SSQL As String
    Private disposedValue As Boolean
    ''' <summary>
    ''' Every method opens its own connection from this string inside a Using block, so no
    ''' connection stays open between calls.
    ''' </summary>
    Public Property SQLConn As String
    ''' <summary>
    ''' Compared with frmMain.Product.Trends and Treasury to decide whether a restoration goes
    ''' through the lockdown sequence and how long the warning countdown lasts.
    ''' </summary>
    Public Property ProdType As Integer
#End Region


#Region "Restore Process"
    ''' <summary>
    ''' x is the percentage to display, from 0 to 100; description is the status text, and
    ''' description2 carries the TaskDesc passed to TrackCompletion.
    ''' </summary>
    Public Event RestoreProcess(ByVal sender As Object, ByVal x As Integer, ByVal description As String, ByVal description2 As String)
    ''' <summary>
    ''' Polls the request row until REQ_PERCENT reaches 100 or the wait counter reaches its limit,
    ''' returning True on completion and False with errorMsg filled on timeout, failure or
    ''' exception. When pb is False no events are raised, so synchronization is tracked silently.
    ''' </summary>
    Private Function TrackCompletion(ByVal ReqKey As Integer, ByVal pb As Boolean, Optional ByRef errorMsg As String = "", Optional TaskDesc As String = "") As Boolean
        'NOTE: We want to keep the code to track the task completion in a separate function and shared by both the restoration and synchronization tasks. 
        Try

            If pb = True Then RaiseEvent RestoreProcess(Me, 15, "Task sent to service", TaskDesc)
            Dim Completed As Integer
            Dim DosWaitCount As Integer
            'track the sql service database here 
            Do Until Completed = 100 Or DosWaitCount >= 2500
                Application.DoEvents()
                ' Opening a fresh connection on each pass reads the latest state of the row, and
                ' the connection is closed before the one-second sleep.
                Using SQLConnection As New SqlConnection(SQLConn)
                    SSQL = "SELECT REQ_PERCENT, REQ_COMPLETE FROM REQUESTS WHERE REQ_AUTOINC_KEY = @p1"
                    If SQLConnection.State <> ConnectionState.Open Then
                        SQLConnection.Open()
                    End If
                    Using command As New SqlCommand(SSQL, SQLConnection)
                        command.Parameters.AddWithValue("@p1", ReqKey)
                        Using reader As SqlDataReader = command.ExecuteReader
                            Dim returnValue As Integer
                            While reader.Read()
                                Completed = reader(0)
                                returnValue = reader(1)

                                ' A REQ_PERCENT of 100 ends the loop whatever REQ_COMPLETE holds;
                                ' only the pair 100 and 1 raises the completion event.
                                If (Completed = 100 And returnValue = 1) Then

                                    If pb = True Then RaiseEvent RestoreProcess(Me, 100, "Task Completed!", TaskDesc)

                                ElseIf (Completed < 100 And returnValue = 0) Then
                                    'IN PROGRESS
                                    If pb = True Then
                                        ' When the server is not ahead of what frmMain shows, the
                                        ' bar is nudged up by one per pass but stops at 90, so a
                                        ' long step still moves without reaching 100 early. For
                                        ' example, with 89 shown and the server at 40, it raises
                                        ' 90; on the next pass, with 90 shown, nothing is raised.
                                        If Completed > frmMain.PercentComplete Then
                                            RaiseEvent RestoreProcess(Me, Completed, "Task is being processed by server...", TaskDesc)
                                        ElseIf frmMain.PercentComplete < 90 Then
                                            RaiseEvent RestoreProcess(Me, frmMain.PercentComplete + 1, "Task is being processed by server...", TaskDesc)
                                        End If
                                    End If


                                ElseIf (Completed < 100 And returnValue = -1) Then
                                    'TASK WAITING TO BE PICKED UP
                                    If pb = True Then RaiseEvent RestoreProcess(Me, 0, "Task waiting to be picked up for processing.", TaskDesc)


                                ElseIf (Completed <> 100 And returnValue = 1) Then
                                    'FAILED
                                    DosWaitCount = 2666

                                End If

                            End While
                        End Using
                    End Using
                End Using
                ' Sleep blocks the calling thread, so the DoEvents at the top of the next pass is
                ' the only point where pending window messages are processed during tracking.
                Threading.Thread.Sleep(1000)
                DosWaitCount = DosWaitCount + 1
            Loop

            ' A failure sets the counter to 2666, and the increment after the sleep makes it 2667,
            ' which ends the loop and matches the second check. A timeout stops at exactly 2500
            ' because the counter only grows by one. Any other count means REQ_PERCENT reached
            ' 100.
            If DosWaitCount = 2500 Then
                errorMsg = "Task Timed Out"
                Return False
            ElseIf DosWaitCount >= 2666 Then
                errorMsg = "There was an issue with your request and it couldn't be completed."
                Return False
            End If


        Catch ex As SqlException
            errorMsg = "Failed to send request to service database." & vbNewLine & vbNewLine & ex.Message
            Return False
        Catch ex As Exception
            errorMsg = "An error has occured when tracking the request." & ex.Message
            Return False
        End Try
        Return True
    End Function
#End Region

#Region "Send Restoration Request"
    ''' <summary>
    ''' Runs the optional lockdown, inserts the restoration request with the disk key, catalog key
    ''' and backup time, tracks it with progress events, then releases the lockdown. Success is
    ''' judged by errorMsg rather than by the return value of TrackCompletion, so any text left by
    ''' tracking or by a failed release makes this return False.
    ''' </summary>
    Public Function SendRestorationReq(ByVal BackType As frmMain.BackupTypes, ByVal SelectedDiskKey As String, ByVal CatKey As Integer, ByRef errorMsg As String, ByVal backtime As Date) As Boolean
        Dim ReqKey As Integer = 0
        Dim RQID_Type As String = "1102"  'this is the LOCAL REQUEST ID for restoration from service
        If BackType = frmMain.BackupTypes.Offsite Then RQID_Type = "1103" 'this is the NETWORK REQUEST ID for restoration from offsite cloud containers
        Try

            'Lock Down Section
            If ProdType = frmMain.Product.Trends Or ProdType = frmMain.Product.Treasury Then
                ' The lockdown steps return False instead of throwing, so each failure is turned
                ' into an exception here. That routes it to the catch blocks below, which send the
                ' release request.
                If Not sendLockDownNotification(CatKey) Then Throw New Exception("Users could not be notified of the lockdown.")
                Dim DosWaitCount As Integer = 0
                ' Both step sizes divide 100 evenly, so the count lands exactly on 100 and the
                ' loop ends. A step that does not divide 100 would skip past it and never stop.
                ' Treasury takes 25 steps of 600 ms (about 15 s), and Trends takes 50 steps
                ' (about 30 s), giving users time to act on the warning.
                While DosWaitCount <> 100
                    RaiseEvent RestoreProcess(Me, DosWaitCount, "Users being notified....", "Lockdown Warning")
                    Threading.Thread.Sleep(600)
                    Application.DoEvents()
                    If ProdType = frmMain.Product.Treasury Then
                        DosWaitCount = DosWaitCount + 4
                    Else
                        DosWaitCount = DosWaitCount + 2
                    End If

                End While

                ' Sent only once the warning countdown has reached 100.
                If Not sendLockDownCommand(CatKey) Then Throw New Exception("The catalog could not be locked down.")


            End If


            Using SQLConnection1 As New SqlConnection(SQLConn)
                SSQL = "INSERT INTO REQUESTS (DISK_AUTOINC_KEY, RQID_TYPE, CAT_Autoinc_key ,REQ_BACKDATE) 
                        values (@p1, @p2, @p3, @p4)"
                If SQLConnection1.State <> ConnectionState.Open Then
                    SQLConnection1.Open()
                End If

                Using command As New SqlCommand(SSQL, SQLConnection1)
                    command.Parameters.AddWithValue("@p1", SelectedDiskKey)
                    command.Parameters.AddWithValue("@p2", RQID_Type)
                    command.Parameters.AddWithValue("@p3", CatKey)
                    command.Parameters.AddWithValue("@p4", backtime)
                    command.ExecuteNonQuery()
                End Using

                ' @@Identity is read on the same open connection because it returns the last
                ' identity generated in that session, which is the row just inserted.
                GetLastReqKey(ReqKey, SQLConnection1)
                TrackCompletion(ReqKey, True, errorMsg, "Restoring Database")

                'Lock Down Release SEction
                If (ProdType = frmMain.Product.Trends Or ProdType = frmMain.Product.Treasury) AndAlso Not sendLockDownRelease(CatKey) Then errorMsg &= vbNewLine & "The lockdown could not be released."

            End Using
            ' Any message longer than two characters counts as failure, including text the caller
            ' already had in errorMsg before the call.
            If Len(errorMsg) > 2 Then Return False
        Catch ex As SqlException
            errorMsg = "Failed to send request to service database." & vbNewLine & vbNewLine & ex.Message
            ' The release request is sent on any failure for these products, even when the
            ' lockdown never started. Its result is discarded, so errorMsg keeps the original
            ' cause.
            If ProdType = frmMain.Product.Trends Or ProdType = frmMain.Product.Treasury Then sendLockDownRelease(CatKey)
            Return False
        Catch ex As Exception
            errorMsg = "Failed to send request to service database." & vbNewLine & vbNewLine & ex.Message
            If ProdType = frmMain.Product.Trends Or ProdType = frmMain.Product.Treasury Then sendLockDownRelease(CatKey)
            Return False
        End Try

        Return True

    End Function
#End Region

#Region "Send Synchronization Request"
    ''' <summary>
    ''' Sends a request to the service to sync catalogs.
    ''' </summary>
    ''' <param name="CatalogKey"></param> The key of the catalog to sync.
    ''' <param name="errorMsg"></param> Errors relaying to anything that the Synchronization does not do.
    ''' <returns></returns>
    Public Function SendSynchronizationReq(ByVal CatalogKey As Integer, ByRef errorMsg As String) As Boolean
        ' Inserts request type 1101 for the catalog and waits on it without progress events; a
        ' timeout or a failed request reaches the caller through TrackCompletion's False and its
        ' message.
        Try
            Dim ReqKey As Integer
            Using SQLConnection1 As New SqlConnection(SQLConn)
                SSQL = "INSERT INTO REQUESTS (RQID_TYPE, CAT_Autoinc_key) 
                        values ('1101', @p1)"
                If SQLConnection1.State <> ConnectionState.Open Then
                    SQLConnection1.Open()
                End If

                Using command As New SqlCommand(SSQL, SQLConnection1)
                    command.Parameters.AddWithValue("@p1", CatalogKey)
                    command.ExecuteNonQuery()
                End Using
                GetLastReqKey(ReqKey, SQLConnection1)
                If Not TrackCompletion(ReqKey, False, errorMsg) Then Return False

            End Using
        Catch ex As SqlException
            errorMsg = "Failed to send request to service database." & vbNewLine & vbNewLine & ex.Message
            Return False
        Catch ex As Exception
            errorMsg = "Failed to send request to service database." & vbNewLine & vbNewLine & ex.Message
            Return False
        End Try

        Return True
    End Function
#End Region

#Region "Lock Down Process"
    ''' <summary>
    ''' Inserts request type 9021 and tracks it with progress shown under "Notifying Users". Every
    ''' error becomes a bare False with no message, because no errorMsg is passed to
    ''' TrackCompletion.
    ''' </summary>
    Private Function sendLockDownNotification(ByVal CatalogKey As Integer) As Boolean
        Try
            Dim ReqKey As Integer
            Using SQLConnection1 As New SqlConnection(SQLConn)
                SSQL = "INSERT INTO REQUESTS (RQID_TYPE, CAT_Autoinc_key) 
                        values ('9021', @p1)"
                If SQLConnection1.State <> ConnectionState.Open Then
                    SQLConnection1.Open()
                End If

                Using command As New SqlCommand(SSQL, SQLConnection1)
                    command.Parameters.AddWithValue("@p1", CatalogKey)
                    command.ExecuteNonQuery()
                End Using
                GetLastReqKey(ReqKey, SQLConnection1)
                ' A failure or timeout of this request comes back as False.
                If Not TrackCompletion(ReqKey, True, , "Notifying Users") Then Return False
            End Using
        Catch ex As SqlException
            Return False
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Same pattern as sendLockDownNotification, with type 9023. The restoration treats a False
    ''' result as fatal and aborts before inserting its own request.
    ''' </summary>
    Private Function sendLockDownCommand(ByVal CatalogKey As Integer) As Boolean
        Try
            Dim ReqKey As Integer
            Using SQLConnection1 As New SqlConnection(SQLConn)
                SSQL = "INSERT INTO REQUESTS (RQID_TYPE, CAT_Autoinc_key) 
                        values ('9023', @p1)"
                If SQLConnection1.State <> ConnectionState.Open Then
                    SQLConnection1.Open()
                End If

                Using command As New SqlCommand(SSQL, SQLConnection1)
                    command.Parameters.AddWithValue("@p1", CatalogKey)
                    command.ExecuteNonQuery()
                End Using
                GetLastReqKey(ReqKey, SQLConnection1)
                If Not TrackCompletion(ReqKey, True, , "Finishing Lockdown") Then Return False
            End Using
        Catch ex As SqlException
            Return False
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Same pattern with type 9022. It is called after restoration tracking and again from the
    ''' restoration's catch blocks, where its result is ignored.
    ''' </summary>
    Private Function sendLockDownRelease(ByVal CatalogKey As Integer) As Boolean
        Try
            Dim ReqKey As Integer
            Using SQLConnection1 As New SqlConnection(SQLConn)
                SSQL = "INSERT INTO REQUESTS (RQID_TYPE, CAT_Autoinc_key) 
                        values ('9022', @p1)"
                If SQLConnection1.State <> ConnectionState.Open Then
                    SQLConnection1.Open()
                End If

                Using command As New SqlCommand(SSQL, SQLConnection1)
                    command.Parameters.AddWithValue("@p1", CatalogKey)
                    command.ExecuteNonQuery()
                End Using
                GetLastReqKey(ReqKey, SQLConnection1)
                If Not TrackCompletion(ReqKey, True, , "Releasing Lockdown") Then Return False
            End Using
        Catch ex As SqlException
            Return False
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function


#End Region

#Region "Generic Functions"
    ''' <summary>
    ''' Gets the Key of the request that was just placed in the SQL database
    ''' </summary>
    ''' <param name="ReqKey"></param> The un-initiated variable that will retreive the Request Key.
    ''' <remarks>It is passed ByRef back to the calling function</remarks>
    Private Sub GetLastReqKey(ByRef ReqKey As Integer, ByVal m_SQLConnection As SqlConnection)

        ' Expects the connection to still be in the session that made the insert. If the read
        ' fails or returns NULL, ReqKey keeps its incoming value, which is 0 for every caller
        ' here, and tracking then polls key 0.
        Try
            SSQL = "SELECT @@Identity"
            Using command As New SqlCommand(SSQL, m_SQLConnection)
                If m_SQLConnection.State <> ConnectionState.Open Then
                    m_SQLConnection.Open()
                End If
                Using reader As SqlDataReader = command.ExecuteReader
                    While reader.Read()
                        If Not reader.IsDBNull(0) Then
                            ReqKey = reader(0)
                        End If
                    End While
                End Using
            End Using

        Catch ex As SqlException

        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "IDisposable Support"

    ''' <summary>
    ''' Only records that disposal happened; the class holds no connection between calls, since each
    ''' method disposes its own.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            Me.disposedValue = True
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
