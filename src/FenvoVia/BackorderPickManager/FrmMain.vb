' Connects to the IMS core service and lets a user pick item IDs, view the backorder lines for
' those items in a grid, and mark the selected sales orders as ready to pack. OnLoad builds the
' core client from a hardware ID and the configured endpoint, attaches the connection and
' authentication handlers, then starts it. Each successful authentication reloads the item masters
' into the combo box. Only the first one, while initComplete is still True, also loads the users
' and backorder lines and fills the grid. Search and Refresh rebuild the grid from the cached
' backorder list, and Mark Ready writes status 5 into that cache so later rebuilds keep the check
' mark.
Imports IntelliLock.Licensing
Imports NorthernApex
Imports NorthernApex.GalaxyTrack.FenvoVia.Core
Imports NorthernApex.GalaxyTrack.FenvoVia.Core.IMS
Imports NorthernApex.Windows.Forms

Namespace FenvoVia.BackorderPickManager
<LicenseProvider(GetType(Licensing.EvaluationLicenseProvider))>
Public Class FrmMain
    ''' <summary>
    ''' A new options dialog is created on every Options click, so this only holds the most recent
    ''' one.
    ''' </summary>
    Private optionsForm As FrmOptions

    ''' <summary>
    ''' Replaced in btnOptions_Click when the endpoint changes, so both event handlers must be moved
    ''' from the old instance to the new one.
    ''' </summary>
    Private _coreClient As IMSCoreClientControl
    ''' <summary>
    ''' Passed to FrmOptions and overwritten whenever the client is rebuilt for a new endpoint.
    ''' </summary>
    Private _savedHardwareID As String = ""

    Private _loggedInUser As UserRecord
    ''' <summary>
    ''' Stays Nothing until the combo box value first changes, so Search does nothing before a
    ''' selection.
    ''' </summary>
    Private selectedItemIDs() As String

    ''' <summary>
    ''' Replaced on every successful authentication, and Refresh only shows backorder lines whose
    ''' ItemID matches an entry here.
    ''' </summary>
    Private pickItemList As New List(Of ItemMaster)
    Private itemConversion As New List(Of ItemUnitMeasure)
    Private currentInventory As New List(Of Inventory)

    Private backOrderPickItems As New List(Of BackOrderItem)             'List of items read from the BOPickList table filtered by selected pickitem
    ''' <summary>
    ''' Cache of every backorder line from the core; Mark Ready also edits the Status of its entries
    ''' locally.
    ''' </summary>
    Private backOrderItemMasterList As New List(Of BackOrderItem)
    ''' <summary>
    ''' Filled with AddRange only during the first authenticated load, then handed to FrmOptions for
    ''' the user lookup.
    ''' </summary>
    Private userList As New List(Of UserRecord)

    ''' <summary>
    ''' Starts True and is set False after the first full load or any Refresh, so later
    ''' authentications reload only the item masters.
    ''' </summary>
    Private initComplete As Boolean = True

    Public Sub New()

        InitializeComponent()
        ControlApp.InitializeStyle(Me)

        ' Appends the assembly version to whatever caption the designer set.
        bsiVersion.Caption &= My.Application.Info.Version.ToString

    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)

        Try
            MyBase.OnLoad(e)

            ' Log writers are cleared first so only the writers added here receive messages.
            Logger.AppLogger.Clear()
            Logger.AppLogger.Add(New Logger.FileLogger(Logger.LogLevel.Debug))

            Dim currentHardwareID As String     'get the hardware ID

            ' The result is also kept in _savedHardwareID, and the options path builds it with a
            ' different argument set, so the two IDs can differ.
            currentHardwareID = HardwareID.GetHardwareID(True, False, True, True, False, False)

            _coreClient = New IMSCoreClientControl(App.Configuration.CoreEndPointName, currentHardwareID)
            _savedHardwareID = currentHardwareID   'save the hardware ID in case we need to change the Endpoint'

            ' Configure event logging and add a log writer
            Logger.AppLogger.Add(New Logger.FileLogger(Logger.LogLevel.Error))
            Logger.AppLogger.LogMsg(Logger.LogLevel.Info, "Hardware ID: {0}", currentHardwareID)

            ' Configure the core client control
            AddHandler _coreClient.AuthenticationChanged, AddressOf Core_AuthenticationChanged
            AddHandler _coreClient.ConnectionStatusChanged, AddressOf Core_ConnectionStatusChanged


            _coreClient.Start()

        Catch ex As Exception
            ' Failures are only logged, so the form still opens with the core status left unset.
            Logger.AppLogger.LogMsg(Logger.LogLevel.Error, "{0} Exception Loading Form. {1}", Me.Text, ex.Message & vbCrLf & ex.ToString)
        End Try

    End Sub

    Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)

        MyBase.OnFormClosing(e)

        If _coreClient IsNot Nothing Then
            ' Gives the client a bounded wait to stop before the form finishes closing.
            _coreClient.ShutdownWithWait(1000)
        End If

    End Sub

    'Load the backorder items for the items selected in the combo box
    Private Sub btnSearchItem_Click(sender As Object, e As EventArgs) Handles btnSearchItem.Click

        If selectedItemIDs Is Nothing Then
            Return
        End If

        ' For more than 1000 IDs the user can cancel here, before the grid is cleared.
        If selectedItemIDs.Length > 1000 Then
            If BigMessageBox.Show(String.Format("You have selected to process {0} items. This may take a while to process.", selectedItemIDs.Length), "Many Items", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, 0) = DialogResult.No Then
                Return
            End If
        End If

        btnMarkReady.Enabled = False
        dgvBackorderPick.Rows.Clear()
        ' After the clear RowCount is 0, so the bar maximum becomes 3 until the rebuild below.
        dgvPickScrollBar.Maximum = dgvBackorderPick.RowCount + 3

        For Each selectedItemID In selectedItemIDs   'each selectedItemID is one item selected from the combo box'
            ' Splitting on spaces leaves empty entries, for example when two spaces sit together,
            ' and those are skipped.
            If selectedItemID = "" Then
                Continue For
            End If

            Dim readresponse As ItemMasterResponse = Nothing
            Dim pickItem As New ItemMaster
            ' One core round trip per selected ID; if the read fails, that ID adds no rows and no
            ' message is shown.
            If _coreClient.ReadItemMaster(selectedItemID, readresponse) Then 'get the master item from the core
                pickItem = readresponse.Item                         'the one item to load the backorder items for

                For Each backOrderPickItem In backOrderItemMasterList                    'search for items in the BOPickList table that match the master SKU
                    If backOrderPickItem.ItemID = selectedItemID Then
                        ' Column order is TranNo, CustName, ItemID, Description, QtyBO,
                        ' BackOrderedDate, SOKey, with column 7 holding the status image.
                        ' Inserting at row 0 reverses the load order until the sort below.
                        dgvBackorderPick.Rows.Insert(0, backOrderPickItem.TranNo, backOrderPickItem.CustName, pickItem.ItemID, pickItem.Description, backOrderPickItem.QtyBO, backOrderPickItem.BackOrderedDate, backOrderPickItem.SOKey)

                        ' Status 5 is the value Mark Ready writes into the cache, so those rows
                        ' get the green check image and the "S1" tag.
                        If backOrderPickItem.Status = 5 Then
                            Dim currentRow As DataGridViewRow = dgvBackorderPick.Rows(0)
                            Dim img As Bitmap = My.Resources.apply_32x32
                            currentRow.Cells(7).Value = img
                            currentRow.Cells(7).Tag = "S1"
                        End If
                    End If
                Next
            End If
        Next
        btnMarkReady.Enabled = True
        ' Orders the rows by TranNo, column 0, ascending, which undoes the reversal from inserting
        ' at the top.
        dgvBackorderPick.Sort(dgvBackorderPick.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
        dgvPickScrollBar.Maximum = dgvBackorderPick.RowCount + 3

    End Sub

    Private Sub btnOptions_Click(sender As Object, e As EventArgs) Handles btnOptions.Click

        ' Both values are captured before the dialog so changes FrmOptions makes to the
        ' configuration can be detected afterwards.
        Dim connection As String = App.Configuration.CoreEndPointName
        Dim username As String = App.Configuration.SavedUserID

        optionsForm = New FrmOptions(_savedHardwareID, userList)

        If optionsForm.ShowDialog = DialogResult.OK Then

            ' A changed endpoint means the old client is detached and stopped before a replacement
            ' is built and started.
            If connection <> App.Configuration.CoreEndPointName Then
                If _coreClient IsNot Nothing Then
                    RemoveHandler _coreClient.ConnectionStatusChanged, AddressOf Core_ConnectionStatusChanged
                    RemoveHandler _coreClient.AuthenticationChanged, AddressOf Core_AuthenticationChanged
                    _coreClient.ShutdownWithWait(1000)
                End If

                Dim newHardwareID As String

                newHardwareID = HardwareID.GetHardwareID(True, True, True, True, True, False)

                _coreClient = New IMSCoreClientControl(App.Configuration.CoreEndPointName, newHardwareID)
                _savedHardwareID = newHardwareID


                ' The log writers are rebuilt in the same order as at load, and the new hardware
                ' ID is written at error level.
                Logger.AppLogger.Clear()
                Logger.AppLogger.Add(New Logger.FileLogger(Logger.LogLevel.Debug))
                Logger.AppLogger.Add(New Logger.FileLogger(Logger.LogLevel.Error))
                Logger.AppLogger.LogMsg(Logger.LogLevel.Error, "Hardware ID: {0}", newHardwareID)

                AddHandler _coreClient.AuthenticationChanged, AddressOf Core_AuthenticationChanged
                AddHandler _coreClient.ConnectionStatusChanged, AddressOf Core_ConnectionStatusChanged

                _coreClient.Start()
            End If

            ' When the saved user is unchanged, nothing further happens; otherwise the user is
            ' looked up again below.
            If username = App.Configuration.SavedUserID Then
                Return
            End If

            ' Reset first so a saved ID with no match in userList shows "No User Selected". If
            ' several entries match, the last one wins.
            _loggedInUser = Nothing
            For Each user In userList
                If user.UserID = App.Configuration.SavedUserID Then
                    _loggedInUser = user
                End If
            Next
            RefreshUserStatus()
        End If
    End Sub

    'User clicks the mark as ready to pack button
    ' The selected items are updated in the core database so the packer can see then at the next logon'
    Private Sub btnMarkReady_Click(sender As Object, e As EventArgs) Handles btnMarkReady.Click

        If dgvBackorderPick.SelectedRows.Count = 0 Then
            Return
        End If

        If BigMessageBox.Show("Do you want to mark all selected items as ready to pack?", "Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, 0) = DialogResult.No Then
            Return
        End If

        Dim rsp As CoreResponse = Nothing

        ' Each selected row gets its own core call, its own message box and a 250 ms pause, so the
        ' time grows with the selection.
        For Each row As DataGridViewRow In dgvBackorderPick.SelectedRows
            ' Column 6 holds the SOKey, converted to Integer for the core call.
            If _coreClient.SetBackOrdertoPickState(CInt(row.Cells(6).Value), rsp) = True Then   'mark the order as ready to pack'
                Dim img As Bitmap = My.Resources.apply_32x32                                              'change the image on the list view to green check mark
                row.Cells(7).Value = img
                row.Cells(7).Tag = "S1"
                ' Every cached line with this SOKey gets Status 5, so a later Search or Refresh
                ' redraws the check mark without re-reading the core.
                For Each item In backOrderItemMasterList
                    If item.SOKey = row.Cells(6).Value Then
                        backOrderItemMasterList(backOrderItemMasterList.IndexOf(item)).Status = 5
                    End If
                Next


                If _loggedInUser IsNot Nothing Then
                    ' Activity is logged only when a user is known, and the result of this call is
                    ' not checked.
                    _coreClient.LogUserActivity(New UserActivity(UserActivity.ActivityType.BackorderStatusChange, _loggedInUser.UserID), rsp) 'update the core as to what user just marked the sales order as ready to pack
                End If

                BigMessageBox.Show("The Sales Order has been marked as Ready to Pack.", "Ready to Pack", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, 0)

            Else
                ' The response is cast to CoreMessage to read the error text shown and logged for
                ' this row.
                BigMessageBox.Show(String.Format("There was a problem marking the sales order as ready to pack. Error Message: {0}", CType(rsp, CoreMessage).ErrMsg), "Ready to Pack", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, 0)
                Logger.AppLogger.LogMsg(Logger.LogLevel.Error, "{0} Error marking Sales Order as Ready to Pack. Message: {1}", Me.Text, CType(rsp, CoreMessage).ErrMsg)
            End If

            ' Blocks the UI thread for 250 ms between rows.
            System.Threading.Thread.Sleep(250)

        Next

    End Sub

    'if the user clicks the refresh button, get the BackorderItems from the core
    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click

        ' Both buttons stay disabled while the grid is rebuilt. Mark Ready comes back only if rows
        ' were added.
        btnMarkReady.Enabled = False
        btnRefresh.Enabled = False
        dgvBackorderPick.Rows.Clear()

        Dim backOrderResp As BackOrderItemListResponse = Nothing
        ' The cache is replaced when the core answers, and only lines whose item is in the loaded
        ' item master list get a row.
        If _coreClient.GetCurrentBackOrderItems(backOrderResp) Then
            backOrderItemMasterList = backOrderResp.ItemList
        End If

        ' Every cached line is compared with every item master; for example, 200 lines and 500
        ' items make 100,000 comparisons.
        For Each backOrderPickItem In backOrderItemMasterList                    'search for items in the BOPickList table that match the master SKU

            For Each pickItem As ItemMaster In pickItemList
                If pickItem.ItemID = backOrderPickItem.ItemID Then
                    dgvBackorderPick.Rows.Insert(0, backOrderPickItem.TranNo, backOrderPickItem.CustName, pickItem.ItemID, pickItem.Description, backOrderPickItem.QtyBO, backOrderPickItem.BackOrderedDate, backOrderPickItem.SOKey)

                    If backOrderPickItem.Status = 5 Then
                        Dim currentRow As DataGridViewRow = dgvBackorderPick.Rows(0)
                        Dim img As Bitmap = My.Resources.apply_32x32
                        currentRow.Cells(7).Value = img
                        currentRow.Cells(7).Tag = "S1"
                    End If
                End If
            Next
        Next

        If dgvBackorderPick.Rows.Count > 0 Then
            btnMarkReady.Enabled = True
        End If
        btnRefresh.Enabled = True

        dgvBackorderPick.Sort(dgvBackorderPick.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
        dgvPickScrollBar.Maximum = dgvBackorderPick.RowCount + 3

        ' After a manual refresh, later authentications no longer reload users or the grid.
        initComplete = False

    End Sub

#Region "User Change Selection Methods"

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

#End Region

#Region "Core Client Event Handlers"
    Private Sub Core_ConnectionStatusChanged(sender As Object, isconn As Boolean)

        ' Core events can arrive off the UI thread, so the call is re-posted with BeginInvoke and
        ' handled on the UI thread.
        If InvokeRequired Then
            BeginInvoke(New CoreClientControl.ConnectionStatusChangedDelegate(AddressOf Core_ConnectionStatusChanged), sender, isconn)
        Else
            ' Only the offline case is handled here. The OK state is set by the authentication
            ' handler, which also clears the tooltip items these calls append.
            If Not isconn Then
                bsiCoreStatus.Caption = "IMS Core: Offline"
                bsiCoreStatus.SuperTip.Items.Add(_coreClient.LastErrorMessage)
                bsiCoreStatus.ItemAppearance.Normal.BackColor = Color.Red
                bsiCoreStatus.ItemAppearance.Normal.ForeColor = Color.White
            End If
        End If
    End Sub

    ' Authentication Changed Event Delegate
    Private Sub Core_AuthenticationChanged(sender As Object, auth As NorthernApex.GalaxyTrack.FenvoVia.Core.CoreAuthResponse)

        If InvokeRequired Then

            BeginInvoke(New CoreClientControl.AuthenticationChangedDelegate(AddressOf Core_AuthenticationChanged), sender, auth)
        Else

            If Not auth.IsError Then
                bsiCoreStatus.Caption = "IMS Core: OK"
                bsiCoreStatus.SuperTip.Items.Clear()
                bsiCoreStatus.ItemAppearance.Normal.BackColor = Color.Green
                bsiCoreStatus.ItemAppearance.Normal.ForeColor = Color.White

                ' The combo box is emptied and disabled, and it stays disabled if the item master
                ' read fails.
                cbItemIDs.Properties.Items.Clear()

                cbItemIDs.Text = ""
                cbItemIDs.Enabled = False

                Dim itemMasterListResp As ItemMasterListResponse = Nothing
                If _coreClient.ReadAllItemMasters(itemMasterListResp) Then
                    pickItemList = itemMasterListResp.ItemList

                    cbItemIDs.Enabled = True
                    For Each it In pickItemList
                        cbItemIDs.Properties.Items.Add(it.ItemID)
                    Next
                End If

                ' The users, backorder lines and grid load only the first time, or until a Refresh
                ' clears the flag.
                If initComplete Then


                    Dim userResponse As UserListResponse = Nothing
                    ' Users are read only while connected. AddRange appends, but this block runs
                    ' only once.
                    If _coreClient.IsConnected Then
                        If _coreClient.GetAllUsers(userResponse) Then                        'get all the users'
                            userList.AddRange(userResponse.UserList)
                        End If

                        ' The saved user ID is matched against the list, and the last matching
                        ' entry wins.
                        For Each user In userList
                            If user.UserID = App.Configuration.SavedUserID Then
                                _loggedInUser = user
                            End If
                        Next
                    End If

                    Dim backOrderResp As BackOrderItemListResponse = Nothing
                    ' Same load as Refresh: the cache is replaced only if the core answers, and
                    ' rows are added only for items in pickItemList.
                    If _coreClient.GetCurrentBackOrderItems(backOrderResp) Then
                        backOrderItemMasterList = backOrderResp.ItemList
                    End If

                    For Each backOrderPickItem In backOrderItemMasterList                    'search for items in the BOPickList table that match the master SKU
                        For Each pickItem As ItemMaster In pickItemList
                            If pickItem.ItemID = backOrderPickItem.ItemID Then
                                dgvBackorderPick.Rows.Insert(0, backOrderPickItem.TranNo, backOrderPickItem.CustName, pickItem.ItemID, pickItem.Description, backOrderPickItem.QtyBO, backOrderPickItem.BackOrderedDate, backOrderPickItem.SOKey)

                                If backOrderPickItem.Status = 5 Then
                                    Dim currentRow As DataGridViewRow = dgvBackorderPick.Rows(0)
                                    Dim img As Bitmap = My.Resources.apply_32x32
                                    currentRow.Cells(7).Value = img
                                    currentRow.Cells(7).Tag = "S1"
                                End If
                            End If
                        Next
                    Next

                    RefreshUserStatus()    'get the name of the logged in user and update the status bar'
                    If dgvBackorderPick.Rows.Count > 0 Then
                        btnMarkReady.Enabled = True
                    End If

                    btnRefresh.Enabled = True

                    dgvBackorderPick.Sort(dgvBackorderPick.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
                    ' The bar maximum is the row count plus 3, for example 3 for an empty grid and
                    ' 13 for ten rows.
                    dgvPickScrollBar.Maximum = dgvBackorderPick.RowCount + 3
                    initComplete = False
                End If

            Else
                ' A failed authentication shows the error in the tooltip and disables item
                ' selection and Mark Ready.
                bsiCoreStatus.Caption = "IMS Core: Not Authenticated"
                bsiCoreStatus.SuperTip.Items.Clear()
                bsiCoreStatus.SuperTip.Items.Add(auth.ErrMsg)
                bsiCoreStatus.ItemAppearance.Normal.BackColor = Color.Red
                bsiCoreStatus.ItemAppearance.Normal.ForeColor = Color.White

                cbItemIDs.Properties.Items.Clear()

                cbItemIDs.Text = ""
                cbItemIDs.Enabled = False
                btnMarkReady.Enabled = False

            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows yellow with "No User Selected" when no user is resolved, otherwise the user name on
    ''' green.
    ''' </summary>
    Private Sub RefreshUserStatus()

        If _loggedInUser Is Nothing Then
            bsiUserStatus.Caption = "Current User: No User Selected"
            bsiUserStatus.ItemAppearance.Normal.ForeColor = Color.Black
            bsiUserStatus.ItemAppearance.Normal.BackColor = Color.Yellow
            Return
        End If

        bsiUserStatus.Caption = "Current User: " & _loggedInUser.UserName
        bsiUserStatus.ItemAppearance.Normal.ForeColor = Color.White
        bsiUserStatus.ItemAppearance.Normal.BackColor = Color.Green
    End Sub

#End Region


    Private Sub cbItemIDs_EditValueChanged(sender As Object, e As EventArgs) Handles cbItemIDs.EditValueChanged
        ' Removes any literal "System.Object[]" text, then splits on single spaces, so "A1 B2"
        ' gives {"A1", "B2"} and an ID containing a space is split in two.
        selectedItemIDs = cbItemIDs.EditValue.ToString.Replace("System.Object[]", "").Split(New Char() {" "c})  'parse the checklistbox to find the selected itemID from the checklist box'

    End Sub

    Private Sub dgvBackorderPick_Scroll(sender As Object, e As ScrollEventArgs) Handles dgvBackorderPick.Scroll

        ' Keeps the external bar in step when the grid scrolls vertically by wheel or keyboard.
        If e.ScrollOrientation = ScrollOrientation.VerticalScroll Then
            ' The grid's new scroll position is copied straight into the external bar's Value.
            dgvPickScrollBar.Value = e.NewValue
        End If

    End Sub

    Private Sub dgvPickScrollBar_Scroll(sender As Object, e As ScrollEventArgs) Handles dgvPickScrollBar.Scroll

        ' The index is -1 when the grid shows no rows, so the bar is ignored in that case.
        If dgvBackorderPick.FirstDisplayedScrollingRowIndex >= 0 Then
            dgvBackorderPick.FirstDisplayedScrollingRowIndex = e.NewValue
        End If

    End Sub

    Private Sub btnSelectAll_Click(sender As Object, e As EventArgs) Handles btnSelectAll.Click
        ' Selects every row, so Mark Ready then processes the whole grid one row at a time.
        dgvBackorderPick.SelectAll()
    End Sub
End Class
End Namespace
