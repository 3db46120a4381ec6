Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts frmMain as a command line would, against the SQL Server and CYBELIO service stand-ins
''' (stubs/sqlserver, which the test command starts on 127.0.0.1).
''' </summary>
Module Client
    Public Const Host As String = "127.0.0.1"

    Public Sub SetField(target As Object, name As String, value As Object)
        target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(target, value)
    End Sub

    ''' <summary>
    ''' Opens frmMain as if started with -Host -Catalog -Action:1 -Product -Locked and runs its start.
    ''' Such a start asks for the product's restart when the client closes.
    ''' </summary>
    Public Function Start(catalog As String, product As frmMain.Product, Optional locked As Boolean = False, Optional host As String = Client.Host) As frmMain
        Dim form As New frmMain
        form.LocalHost = host
        form.Catalog = catalog
        form.ActionType = frmMain.Action.Restore
        form.ProductType = product
        SetField(form, "p_Locked", locked)
        Assert.True(CBool(GetType(frmMain).GetMethod("GetStarted", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, Nothing)))
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Public Function Backups(form As frmMain) As ListView
        Return form.Controls.OfType(Of ListView)().Single()
    End Function

    ''' <summary>
    ''' Starts on ActivityDemo, selects its newest workstation backup and goes on to page 2.
    ''' </summary>
    Public Function ToRestorePage() As frmMain
        Dim form = Start("activitydemo", frmMain.Product.Activity)
        form.rdoWorkstation.PerformClick()
        Backups(form).Items(0).Selected = True
        form.btnNext.PerformClick()
        Return form
    End Function
End Module
