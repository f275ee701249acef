''' <summary>
''' Checks the main form's start-up, status bar, item combo, grid, buttons and scroll bar against a
''' copy of the sample XML store. Tests edit, move away or restore the store file to drive the core
''' client. Each test starts through Start with a saved user ID, reads the grid through SalesOrders
''' and Row, and reads the store through Line. Message boxes are answered by Answer calls queued
''' before the click that raises them. Pump waits for status changes that the client makes after the
''' call that triggers them.
''' </summary>
Public Class FrmMainTests
    Inherits MainFormTest

    <Fact>
    Public Sub StartShowsCoreUserAndAllKnownBackorderLines()
        Start("U02")
        Assert.Equal("IMS Core: OK", Form.bsiCoreStatus.Caption)
        Assert.Equal(Color.Green, Form.bsiCoreStatus.BackColor)
        Assert.True(Form.cbItemIDs.Enabled)
        Assert.Equal(5, Form.cbItemIDs.Properties.Items.Count)
        Assert.Equal("Current User: Ben Ortiz", Form.bsiUserStatus.Caption)
        Assert.Equal(Color.Green, Form.bsiUserStatus.BackColor)
        ' SO-1005's item is not in the item master list.
        Assert.Equal({"SO-1001", "SO-1002", "SO-1003", "SO-1004", "SO-1006", "SO-1007", "SO-1008"}, SalesOrders())
        ' Every row must be at least as tall as its contents need, so the rows are sized to fit
        ' all their cells.
        Assert.All(Form.dgvBackorderPick.Rows.Cast(Of DataGridViewRow)(), Sub(row) Assert.True(row.Height >= row.GetPreferredHeight(row.Index, DataGridViewAutoSizeRowMode.AllCells, True)))
        ' Column 7 shows ready lines: SO-1007 carries tag S1 with a bitmap image, while SO-1004
        ' has no tag until its stored status becomes 5, as the refresh test shows.
        Assert.Equal("S1", Row("SO-1007").Cells(7).Tag)
        Assert.IsType(Of Bitmap)(Row("SO-1007").Cells(7).Value)
        Assert.Null(Row("SO-1004").Cells(7).Tag)
        Assert.NotNull(Form.btnExit.ImageOptions.Image)
        Assert.True(Form.btnRefresh.Enabled AndAlso Form.btnMarkReady.Enabled)
        Assert.Matches("^Version \d+\.\d+\.\d+\.\d+$", Form.bsiVersion.Caption)
        Assert.Contains("Hardware ID: ", File.ReadAllText(LogFile))
    End Sub

    <Fact>
    Public Sub UnknownSavedUserShowsNoUserSelected()
        ' U99 matches none of the users, which the bar shows in yellow rather than green.
        Start("U99")
        Assert.Equal("Current User: No User Selected", Form.bsiUserStatus.Caption)
        Assert.Equal(Color.Yellow, Form.bsiUserStatus.BackColor)
    End Sub

    <Fact>
    Public Sub CoreOfflineShowsTheClientsReason()
        ' The endpoint names a file that doesn't exist in the test folder, so the client goes
        ' offline and the tooltip carries its reason.
        Start(endpoint:="NoCoreHere")
        Assert.Equal("IMS Core: Offline", Form.bsiCoreStatus.Caption)
        Assert.Equal(Color.Red, Form.bsiCoreStatus.BackColor)
        Assert.Contains(Form.bsiCoreStatus.SuperTip.Items, Function(item) item.ToString().Contains("can't be read"))
        Assert.False(Form.cbItemIDs.Enabled)
        Assert.Empty(SalesOrders())
    End Sub

    <Fact>
    Public Sub NotAuthenticatedShowsTheErrorAndLocksTheItems()
        Start()
        ' The handler is private, so reflection invokes it with a failed authentication response.
        ' Its error text becomes the tooltip's only item, and the items are cleared and locked.
        Dim handler = GetType(FrmMain).GetMethod("Core_AuthenticationChanged", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        handler.Invoke(Form, {Nothing, New NorthernApex.GalaxyTrack.FenvoVia.Core.CoreAuthResponse With {.IsError = True, .ErrMsg = "Device not registered"}})
        Assert.Equal("IMS Core: Not Authenticated", Form.bsiCoreStatus.Caption)
        Assert.Equal({"Device not registered"}, Form.bsiCoreStatus.SuperTip.Items.Select(Function(item) item.ToString()))
        Assert.False(Form.cbItemIDs.Enabled)
        Assert.Equal(0, Form.cbItemIDs.Properties.Items.Count)
        Assert.False(Form.btnMarkReady.Enabled)
    End Sub

    <Fact>
    Public Sub ReauthenticationReloadsOnlyTheItemCombo()
        Start()
        ' Moving the store away takes the core offline. Once the store is back with a new item and
        ' a new line, reauthentication adds the item to the combo but leaves the grid's seven rows
        ' as they were.
        File.Move(Store, Store & ".away")
        Pump(Function() Form.bsiCoreStatus.Caption = "IMS Core: Offline")
        File.Move(Store & ".away", Store)
        EditStore(Sub(core)
                      core.Add(New XElement("ItemMaster", New XAttribute("ItemID", "NEW-001"), New XAttribute("Description", "New item")))
                      core.Add(New XElement("BackOrderItem", New XAttribute("TranNo", "SO-2000"), New XAttribute("ItemID", "NEW-001"), New XAttribute("SOKey", "2000")))
                  End Sub)
        Pump(Function() Form.bsiCoreStatus.Caption = "IMS Core: OK")
        Assert.Equal("IMS Core: OK", Form.bsiCoreStatus.Caption)
        Assert.Contains("NEW-001", Form.cbItemIDs.Properties.Items.Cast(Of String)())
        Assert.DoesNotContain("SO-2000", SalesOrders())
        Assert.Equal(7, SalesOrders().Length)
    End Sub

    <Fact>
    Public Sub SearchShowsJustTheTickedItemsLines()
        Start()
        Form.OnScreenKeyboardButton4.PerformClick()
        Assert.True(Form.cbItemIDs.ContainsFocus)
        ' Ticks items in the combo's drop-down list; only the lines for the two ticked items come
        ' back, with descriptions taken from the item master.
        Tick("BRK-100", "HNG-220")
        Form.btnSearchItem.PerformClick()
        Assert.Equal({"SO-1001", "SO-1003", "SO-1004", "SO-1007"}, SalesOrders())
        Assert.Equal("S1", Row("SO-1007").Cells(7).Tag)
        Assert.Equal("Shelf bracket, steel", Row("SO-1004").Cells(3).Value)
    End Sub

    <Fact>
    Public Sub SearchOfOverAThousandIDsAsksFirst()
        Start()
        ' 1001 space-separated IDs, ID0 to ID1000, is one more than a thousand, so a "Many Items"
        ' box asks first, and No leaves the grid as it was.
        Form.cbItemIDs.Text = String.Join(" ", Enumerable.Range(0, 1001).Select(Function(i) "ID" & i))
        Answer("No")
        Form.btnSearchItem.PerformClick()
        Assert.Equal({"Many Items"}, Captions)
        Assert.Equal(7, SalesOrders().Length)
    End Sub

    <Fact>
    Public Sub MarkReadyStoresStatusAndLogsTheUser()
        Start("U01")
        Form.dgvBackorderPick.ClearSelection()
        Row("SO-1001").Selected = True
        Row("SO-1002").Selected = True
        ' One Confirm box, then one Ready to Pack box for each selected line, answered in the
        ' order they appear.
        Answer("Yes")
        Answer("OK")
        Answer("OK")
        Form.btnMarkReady.PerformClick()
        Assert.Equal({"Confirm", "Ready to Pack", "Ready to Pack"}, Captions)
        ' Each marked line is stored with status 5, with one UserActivity entry for each line that
        ' names the saved user.
        Assert.Equal("5", Line(1001).Attribute("Status").Value)
        Assert.Equal("5", Line(1002).Attribute("Status").Value)
        Dim activities = XDocument.Load(Store).Root.Elements("UserActivity").ToList()
        Assert.Equal(2, activities.Count)
        Assert.All(activities, Sub(a) Assert.Equal({"BackorderStatusChange", "U01"}, {a.Attribute("Type").Value, a.Attribute("UserID").Value}))
        Assert.Equal("S1", Row("SO-1001").Cells(7).Tag)
        ' The cached status shows again on a search, and the stored one after a restart.
        Tick("HNG-220")
        Form.btnSearchItem.PerformClick()
        Assert.Equal("S1", Row("SO-1001").Cells(7).Tag)
        Form.Close()
        ' A new form reads the stored status back from the core, so SO-1002 is still marked after
        ' the restart.
        Form = New FrmMain
        Form.Show()
        Pump(Function() Form.bsiCoreStatus.Caption = "IMS Core: OK")
        Assert.Equal("S1", Row("SO-1002").Cells(7).Tag)
    End Sub

    <Fact>
    Public Sub MarkReadyShowsAndLogsACoreFailureAndLogsNoActivityWithoutUser()
        Start()
        EditStore(Sub(core) core.Elements("BackOrderItem").Single(Function(e) e.Attribute("SOKey").Value = "1002").Remove())
        Form.dgvBackorderPick.ClearSelection()
        Row("SO-1001").Selected = True
        Row("SO-1002").Selected = True
        Answer("Yes")
        Answer("OK")
        Answer("OK")
        Form.btnMarkReady.PerformClick()
        Assert.Equal("5", Line(1001).Attribute("Status").Value)
        ' Without a current user no UserActivity is stored, even for the line that was marked.
        Assert.Empty(XDocument.Load(Store).Root.Elements("UserActivity"))
        Assert.Null(Row("SO-1002").Cells(7).Tag)
        Assert.Contains("Error marking Sales Order as Ready to Pack. Message: Sales order line 1002 is not on backorder.", File.ReadAllText(LogFile))
    End Sub

    <Fact>
    Public Sub RefreshReloadsTheLinesFromTheCore()
        Start()
        EditStore(Sub(core)
                      core.Elements("BackOrderItem").Single(Function(e) e.Attribute("SOKey").Value = "1004").SetAttributeValue("Status", 5)
                      core.Add(New XElement("BackOrderItem", New XAttribute("TranNo", "SO-1009"), New XAttribute("ItemID", "TAP-500"), New XAttribute("SOKey", "1009")))
                  End Sub)
        Form.btnRefresh.PerformClick()
        Assert.Equal(8, SalesOrders().Length)
        Assert.Equal("SO-1009", SalesOrders().Last())
        Assert.Equal("S1", Row("SO-1004").Cells(7).Tag)
        ' With the core gone, Refresh keeps the lines it has.
        File.Move(Store, Store & ".away")
        Form.btnRefresh.PerformClick()
        Assert.Equal(8, SalesOrders().Length)
    End Sub

    <Fact>
    Public Sub SelectAllSelectsEveryRow()
        Start()
        Form.btnSelectAll.PerformClick()
        Assert.Equal(7, Form.dgvBackorderPick.SelectedRows.Count)
    End Sub

    <Fact>
    Public Sub ExitClosesAndShutsTheCoreClientDown()
        Start()
        Form.btnExit.PerformClick()
        Assert.True(Form.IsDisposed)
        ' The disposed form's status item still reports the client's shutdown.
        Assert.Equal("IMS Core: Offline", Form.bsiCoreStatus.Caption)
        Assert.Contains(Form.bsiCoreStatus.SuperTip.Items, Function(item) item.ToString().Contains("shut down"))
    End Sub

    <Fact>
    Public Sub GridAndScrollBarStayInStep()
        Start(edit:=Sub(core)
                        ' Forty more lines, SO-3000 to SO-3039, bring the grid to 47 rows and give
                        ' the bar a maximum of 50.
                        For key = 3000 To 3039
                            core.Add(New XElement("BackOrderItem", New XAttribute("TranNo", "SO-" & key), New XAttribute("ItemID", "TAP-500"), New XAttribute("SOKey", key)))
                        Next
                    End Sub)
        Assert.Equal(50, Form.dgvPickScrollBar.Maximum)
        ' Calls the protected OnScroll of either control with a ThumbPosition event that carries
        ' the new value, as a drag would raise it.
        Dim raise = Sub(control As Control, value As Integer, orientation As ScrollOrientation) control.GetType().GetMethod("OnScroll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {New ScrollEventArgs(ScrollEventType.ThumbPosition, 0, value, orientation)})
        ' A bar value of 10 scrolls the grid so that row 10 is the first one shown, and a vertical
        ' grid scroll to 5 moves the bar to 5.
        raise(Form.dgvPickScrollBar, 10, ScrollOrientation.VerticalScroll)
        Assert.Equal(10, Form.dgvBackorderPick.FirstDisplayedScrollingRowIndex)
        raise(Form.dgvBackorderPick, 5, ScrollOrientation.VerticalScroll)
        Assert.Equal(5, Form.dgvPickScrollBar.Value)
        ' A horizontal scroll's pixel offset leaves the bar alone.
        raise(Form.dgvBackorderPick, 200, ScrollOrientation.HorizontalScroll)
        Assert.Equal(5, Form.dgvPickScrollBar.Value)
    End Sub
End Class
