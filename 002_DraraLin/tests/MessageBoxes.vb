''' <summary>
''' Closes the message boxes that the code under test shows, so that no test waits on one.
''' </summary>
Module MessageBoxes
    Public Shown As Integer

    ''' <summary>
    ''' Runs action while a timer closes each message box it opens, and returns how many there were.
    ''' </summary>
    Public Function Answering(action As Action) As Integer
        Shown = 0
        Using closer As New Timer With {.Interval = 100}
            AddHandler closer.Tick, Sub()
                                        For Each box In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                                            Shown += 1
                                            box.Close()
                                        Next
                                    End Sub
            closer.Start()
            action()
        End Using
        Return Shown
    End Function
End Module
