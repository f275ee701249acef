' Stand-in for the maker's IMS Core client library (NorthernApex.GalaxyTrack.FenvoVia.Core and Core.IMS), which
' can't be had. The IMS Core server behind it is replaced by a small XML file store named by the endpoint; the
' README describes its layout, and SampleCore.xml is the sample store.
Namespace NorthernApex.GalaxyTrack.FenvoVia.Core
    Public Class CoreResponse
    End Class

    ' Every response is a message: after a failed call ErrMsg holds the reason.
    Public Class CoreMessage
        Inherits CoreResponse
        Public Property ErrMsg As String = ""
    End Class

    Public Class CoreAuthResponse
        Inherits CoreMessage
        Public Property IsError As Boolean
    End Class

    Public Class UserRecord
        Public Property UserID As String
        Public Property UserName As String
    End Class

    Public Class UserListResponse
        Inherits CoreMessage
        Public Property UserList As New List(Of UserRecord)
    End Class

    Public Class UserActivity
        Public Enum ActivityType
            BackorderStatusChange
        End Enum

        Public Property Type As ActivityType
        Public Property UserID As String

        Public Sub New(type As ActivityType, userID As String)
            Me.Type = type
            Me.UserID = userID
        End Sub
    End Class

    Public Class CoreClientControl
        Public Delegate Sub ConnectionStatusChangedDelegate(sender As Object, isconn As Boolean)
        Public Delegate Sub AuthenticationChangedDelegate(sender As Object, auth As CoreAuthResponse)
    End Class
End Namespace

Namespace NorthernApex.GalaxyTrack.FenvoVia.Core.IMS
    Public Class ItemMaster
        Public Property ItemID As String
        Public Property Description As String
    End Class

    Public Class ItemUnitMeasure
    End Class

    Public Class Inventory
    End Class

    Public Class BackOrderItem
        Public Property TranNo As String
        Public Property CustName As String
        Public Property ItemID As String
        Public Property QtyBO As Integer
        Public Property BackOrderedDate As Date
        Public Property SOKey As Integer
        Public Property Status As Integer
    End Class

    Public Class ItemMasterResponse
        Inherits CoreMessage
        Public Property Item As ItemMaster
    End Class

    Public Class ItemMasterListResponse
        Inherits CoreMessage
        Public Property ItemList As New List(Of ItemMaster)
    End Class

    Public Class BackOrderItemListResponse
        Inherits CoreMessage
        Public Property ItemList As New List(Of BackOrderItem)
    End Class

    ' The client: a background worker watches the store and raises the status events; every call reads the
    ' store afresh, and the two that change it save it at once.
    Public Class IMSCoreClientControl
        Public Event ConnectionStatusChanged As CoreClientControl.ConnectionStatusChangedDelegate
        Public Event AuthenticationChanged As CoreClientControl.AuthenticationChangedDelegate

        Private Shared ReadOnly StoreLock As New Object
        Private ReadOnly _storePath As String
        Private ReadOnly _hardwareID As String
        Private ReadOnly _stop As New ManualResetEvent(False)
        Private _worker As Thread
        Private _context As SynchronizationContext

        Public ReadOnly Property IsConnected As Boolean
        Public ReadOnly Property LastErrorMessage As String = ""

        ' The store is the endpoint name plus ".xml", in the program's folder unless the name is a full path.
        Public Sub New(endpointName As String, hardwareID As String)
            _storePath = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, endpointName & ".xml")
            _hardwareID = hardwareID
        End Sub

        ' The events come on the context of the thread that starts the client: a form's own thread, once its
        ' message loop runs.
        Public Sub Start()
            _context = If(SynchronizationContext.Current, New SynchronizationContext())
            _worker = New Thread(AddressOf Watch) With {.IsBackground = True}
            _worker.Start()
        End Sub

        ' Stops the worker, waiting at most that long, and reports the client offline.
        Public Sub ShutdownWithWait(milliseconds As Integer)
            _stop.Set()
            If _worker IsNot Nothing Then _worker.Join(milliseconds)
            _IsConnected = False
            _LastErrorMessage = "The IMS Core client was shut down."
            RaiseEvent ConnectionStatusChanged(Me, False)
        End Sub

        ' Checks the store at once and then every few seconds, and reports each change of state; on connecting
        ' it signs the device in.
        Private Sub Watch()
            Dim first As Boolean = True
            Do
                Dim check As New CoreMessage
                Dim connected As Boolean = Load(check) IsNot Nothing
                If first OrElse connected <> _IsConnected Then
                    first = False
                    _IsConnected = connected
                    _LastErrorMessage = check.ErrMsg
                    _context.Post(Sub(state) Report(connected), Nothing)
                End If
            Loop Until _stop.WaitOne(3000)
        End Sub

        ' Raises the change of state, unless the client has been shut down since.
        Private Sub Report(connected As Boolean)
            If _stop.WaitOne(0) Then Return
            RaiseEvent ConnectionStatusChanged(Me, connected)
            If connected Then RaiseEvent AuthenticationChanged(Me, SignIn())
        End Sub

        ' A plain sign-in stand-in: any device with a hardware ID is accepted.
        Private Function SignIn() As CoreAuthResponse
            If String.IsNullOrEmpty(_hardwareID) Then Return New CoreAuthResponse With {.IsError = True, .ErrMsg = "The device sent no hardware ID."}
            Return New CoreAuthResponse
        End Function

        Public Function ReadAllItemMasters(ByRef resp As ItemMasterListResponse) As Boolean
            resp = New ItemMasterListResponse
            Dim store As XDocument = Load(resp)
            If store Is Nothing Then Return False
            resp.ItemList = Records(Of ItemMaster)(store, "ItemMaster")
            Return True
        End Function

        Public Function ReadItemMaster(itemID As String, ByRef resp As ItemMasterResponse) As Boolean
            resp = New ItemMasterResponse
            Dim store As XDocument = Load(resp)
            If store Is Nothing Then Return False
            resp.Item = Records(Of ItemMaster)(store, "ItemMaster").FirstOrDefault(Function(item) item.ItemID = itemID)
            If resp.Item Is Nothing Then resp.ErrMsg = String.Format("Item {0} is not in the item master list.", itemID)
            Return resp.Item IsNot Nothing
        End Function

        Public Function GetAllUsers(ByRef resp As UserListResponse) As Boolean
            resp = New UserListResponse
            Dim store As XDocument = Load(resp)
            If store Is Nothing Then Return False
            resp.UserList = Records(Of UserRecord)(store, "User")
            Return True
        End Function

        Public Function GetCurrentBackOrderItems(ByRef resp As BackOrderItemListResponse) As Boolean
            resp = New BackOrderItemListResponse
            Dim store As XDocument = Load(resp)
            If store Is Nothing Then Return False
            resp.ItemList = Records(Of BackOrderItem)(store, "BackOrderItem")
            Return True
        End Function

        Public Function SetBackOrdertoPickState(soKey As Integer, ByRef rsp As CoreResponse) As Boolean
            Return Change(rsp, Function(core)
                                   Dim line As XElement = core.Elements("BackOrderItem").FirstOrDefault(Function(e) CInt(e.Attribute("SOKey")) = soKey)
                                   If line Is Nothing Then Return String.Format("Sales order line {0} is not on backorder.", soKey)
                                   line.SetAttributeValue("Status", 5)
                                   Return ""
                               End Function)
        End Function

        Public Function LogUserActivity(activity As UserActivity, ByRef rsp As CoreResponse) As Boolean
            Return Change(rsp, Function(core)
                                   core.Add(New XElement("UserActivity", New XAttribute("Type", activity.Type), New XAttribute("UserID", activity.UserID), New XAttribute("Time", DateTime.Now.ToString("s"))))
                                   Return ""
                               End Function)
        End Function

        ' Reads the store; Nothing, with the reason in message, when it can't be read.
        Private Function Load(message As CoreMessage) As XDocument
            Try
                SyncLock StoreLock
                    Return XDocument.Load(_storePath)
                End SyncLock
            Catch ex As Exception
                message.ErrMsg = String.Format("The IMS Core store {0} can't be read: {1}", _storePath, ex.Message)
                Return Nothing
            End Try
        End Function

        ' Applies edit to the store's root and saves it; edit returns "" or the reason it can't be done.
        Private Function Change(ByRef rsp As CoreResponse, edit As Func(Of XElement, String)) As Boolean
            Dim message As New CoreMessage
            rsp = message
            SyncLock StoreLock
                Dim store As XDocument = Load(message)
                If store Is Nothing Then Return False
                message.ErrMsg = edit(store.Root)
                If message.ErrMsg <> "" Then Return False
                store.Save(_storePath)
            End SyncLock
            Return True
        End Function

        ' One record for each element of that name, its attributes set on the properties of the same name.
        Private Shared Function Records(Of T As New)(store As XDocument, name As String) As List(Of T)
            Dim list As New List(Of T)
            For Each element In store.Root.Elements(name)
                Dim record As New T
                For Each attribute In element.Attributes()
                    Dim prop = GetType(T).GetProperty(attribute.Name.LocalName)
                    If prop IsNot Nothing Then prop.SetValue(record, Convert.ChangeType(attribute.Value, prop.PropertyType, CultureInfo.InvariantCulture))
                Next
                list.Add(record)
            Next
            Return list
        End Function
    End Class
End Namespace
