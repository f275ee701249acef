' Starts FrmMain as the program does, behind its licence check, against a copy of the sample store in a folder of
' the test's own, pumps its events and answers its dialogs as a user would.
Public Class MainFormTest
    Implements IDisposable

    ' The test run's own application-data folder, where the licence state is kept.
    Friend Shared ReadOnly LicenceFolder As String = UseOwnAppData()
    Protected ReadOnly Folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    Protected ReadOnly Store As String = Path.Combine(Folder, "SampleCore.xml")
    Protected ReadOnly LogFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AppLogger.log")
    Protected ReadOnly Captions As New List(Of String)
    Protected Form As FrmMain
    Private ReadOnly _steps As New Queue(Of Tuple(Of Func(Of Form, Boolean), Action(Of Form)))
    Private ReadOnly _dialogs As New List(Of Form)
    Private WithEvents _timer As New Timer With {.Interval = 50}

    Private Shared Function UseOwnAppData() As String
        Dim appData As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", appData)
        Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), Licensing.EvaluationLicenseProvider.ConfigKeys.ProductKey)
    End Function

    ' Every test begins behind the licence check, as the program's start does.
    Public Sub New()
        Assert.StartsWith(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), LicenceFolder)
        LicenseManager.Validate(GetType(FrmMain))
    End Sub

    Protected Function Start(Optional userID As String = "", Optional edit As Action(Of XElement) = Nothing, Optional endpoint As String = "SampleCore") As FrmMain
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SampleCore.xml"), Store)
        If edit IsNot Nothing Then EditStore(edit)
        App.Configuration.CoreEndPointName = Path.Combine(Folder, endpoint)
        App.Configuration.SavedUserID = userID
        File.Delete(LogFile)
        ' The form's thread has Windows Forms' context, as under Application.Run.
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Form = New FrmMain
        Form.Show()
        Pump(Function() Form.bsiCoreStatus.Caption <> "IMS Core: Not Connected")
        Return Form
    End Function

    Protected Sub EditStore(edit As Action(Of XElement))
        Dim core As XDocument = XDocument.Load(Store)
        edit(core.Root)
        core.Save(Store)
    End Sub

    Protected Function Line(soKey As Integer) As XElement
        Return XDocument.Load(Store).Root.Elements("BackOrderItem").Single(Function(e) CInt(e.Attribute("SOKey")) = soKey)
    End Function

    Protected Function SalesOrders() As String()
        Return Form.dgvBackorderPick.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)).ToArray()
    End Function

    Protected Function Row(salesOrder As String) As DataGridViewRow
        Return Form.dgvBackorderPick.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells(0).Value) = salesOrder)
    End Function

    Protected Sub Tick(ParamArray itemIDs() As String)
        Dim list As CheckedListBox = Form.cbItemIDs.Controls.OfType(Of CheckedListBox)().Single()
        For Each itemID In itemIDs
            list.SetItemChecked(list.Items.IndexOf(itemID), True)
        Next
    End Sub

    Friend Shared Sub Pump(until As Func(Of Boolean))
        Dim deadline As DateTime = DateTime.Now.AddSeconds(15)
        Do Until until() OrElse DateTime.Now > deadline
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ' Acts on the next dialog that comes to the top and matches.
    Protected Sub OnDialog(match As Func(Of Form, Boolean), act As Action(Of Form))
        _steps.Enqueue(Tuple.Create(match, act))
        _timer.Start()
    End Sub

    ' Presses that button on the next message box and keeps its caption.
    Protected Sub Answer(button As String)
        OnDialog(Function(f) f.GetType().Name = "MessageBoxForm",
                 Sub(f)
                     Captions.Add(f.Text)
                     f.Controls.OfType(Of Button)().First(Function(b) b.Text = button).PerformClick()
                 End Sub)
    End Sub

    ' The step runs after the tick, so that a dialog it opens gets its own ticks.
    Private Sub Timer_Tick(sender As Object, e As EventArgs) Handles _timer.Tick
        Dim top As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault()
        If _steps.Count = 0 OrElse top Is Nothing OrElse Not _steps.Peek().Item1.Invoke(top) Then Return
        Dim act As Action(Of Form) = _steps.Dequeue().Item2
        _dialogs.Add(top)
        top.BeginInvoke(Sub() act(top))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _timer.Dispose()
        ' Dialogs are disposed here, not left to the finalizer after their owner has gone.
        _dialogs.ForEach(Sub(dialog) dialog.Dispose())
        If Form IsNot Nothing AndAlso Not Form.IsDisposed Then Form.Close()
        Directory.Delete(Folder, True)
        Assert.Empty(_steps)
    End Sub
End Class
