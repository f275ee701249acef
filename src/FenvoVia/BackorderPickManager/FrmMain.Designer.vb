Namespace FenvoVia.BackorderPickManager
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim dgvBackorderPick_DefaultCellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.BarDockControl1 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl2 = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar3 = New DevExpress.XtraBars.Bar()
        Me.bsiCoreStatus = New DevExpress.XtraBars.BarStaticItem()
        Me.bsiUserStatus = New DevExpress.XtraBars.BarStaticItem()
        Me.bsiVersion = New DevExpress.XtraBars.BarStaticItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.bsiBarcodeStatus = New DevExpress.XtraBars.BarStaticItem()
        Me.bsiUser = New DevExpress.XtraBars.BarStaticItem()
        Me.bsiPrinterStatus = New DevExpress.XtraBars.BarStaticItem()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarDockControl3 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl4 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl5 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl6 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl7 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl8 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl9 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl10 = New DevExpress.XtraBars.BarDockControl()
        Me.BarStaticItem1 = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem2 = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem3 = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem4 = New DevExpress.XtraBars.BarStaticItem()
        Me.btnSearchItem = New DevExpress.XtraEditors.SimpleButton()
        Me.lblItemID = New DevExpress.XtraEditors.LabelControl()
        Me.btnMarkReady = New DevExpress.XtraEditors.SimpleButton()
        Me.dgvBackorderPick = New System.Windows.Forms.DataGridView()
        Me.TransNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CustName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QtyBO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Timestamp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SOKey = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Status = New System.Windows.Forms.DataGridViewImageColumn()
        Me.NorthernApexRFIDLogo225x1331 = New NorthernApex.NorthernApexRFIDLogo225x133()
        Me.FenvoViaLogo = New DevExpress.XtraEditors.PictureEdit()
        Me.dgvPickScrollBar = New System.Windows.Forms.VScrollBar()
        Me.OnScreenKeyboardButton4 = New NorthernApex.OnScreenKeyboardButton()
        Me.btnExit = New DevExpress.XtraEditors.SimpleButton()
        Me.btnOptions = New DevExpress.XtraEditors.SimpleButton()
        Me.cbItemIDs = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.btnSelectAll = New DevExpress.XtraEditors.SimpleButton()
        Me.btnRefresh = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvBackorderPick, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FenvoViaLogo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbItemIDs.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BarDockControl1
        '
        Me.BarDockControl1.CausesValidation = False
        Me.BarDockControl1.Dock = System.Windows.Forms.DockStyle.Right
        Me.BarDockControl1.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl1.Manager = Nothing
        Me.BarDockControl1.Size = New System.Drawing.Size(0, 0)
        '
        'BarDockControl2
        '
        Me.BarDockControl2.CausesValidation = False
        Me.BarDockControl2.Dock = System.Windows.Forms.DockStyle.Left
        Me.BarDockControl2.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl2.Manager = Nothing
        Me.BarDockControl2.Size = New System.Drawing.Size(0, 0)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1138, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 614)
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar3})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.bsiCoreStatus, Me.bsiBarcodeStatus, Me.bsiUser, Me.bsiVersion, Me.bsiPrinterStatus, Me.BarButtonItem1, Me.BarButtonItem2, Me.bsiUserStatus})
        Me.BarManager1.MaxItemId = 9
        Me.BarManager1.StatusBar = Me.Bar3
        '
        'Bar3
        '
        Me.Bar3.BarAppearance.Hovered.BackColor = System.Drawing.Color.Black
        Me.Bar3.BarAppearance.Hovered.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar3.BarAppearance.Hovered.ForeColor = System.Drawing.Color.White
        Me.Bar3.BarAppearance.Hovered.Options.UseBackColor = True
        Me.Bar3.BarAppearance.Hovered.Options.UseFont = True
        Me.Bar3.BarAppearance.Hovered.Options.UseForeColor = True
        Me.Bar3.BarAppearance.Normal.BackColor = System.Drawing.Color.Black
        Me.Bar3.BarAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar3.BarAppearance.Normal.ForeColor = System.Drawing.Color.White
        Me.Bar3.BarAppearance.Normal.Options.UseBackColor = True
        Me.Bar3.BarAppearance.Normal.Options.UseFont = True
        Me.Bar3.BarAppearance.Normal.Options.UseForeColor = True
        Me.Bar3.BarAppearance.Pressed.BackColor = System.Drawing.Color.Black
        Me.Bar3.BarAppearance.Pressed.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar3.BarAppearance.Pressed.ForeColor = System.Drawing.Color.White
        Me.Bar3.BarAppearance.Pressed.Options.UseBackColor = True
        Me.Bar3.BarAppearance.Pressed.Options.UseFont = True
        Me.Bar3.BarAppearance.Pressed.Options.UseForeColor = True
        Me.Bar3.BarName = "Status bar"
        Me.Bar3.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.Bar3.DockCol = 0
        Me.Bar3.DockRow = 0
        Me.Bar3.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.Bar3.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bsiCoreStatus), New DevExpress.XtraBars.LinkPersistInfo(Me.bsiUserStatus), New DevExpress.XtraBars.LinkPersistInfo(Me.bsiVersion)})
        Me.Bar3.OptionsBar.AllowQuickCustomization = False
        Me.Bar3.OptionsBar.DrawDragBorder = False
        Me.Bar3.OptionsBar.UseWholeRow = True
        Me.Bar3.Text = "Status bar"
        '
        'bsiCoreStatus
        '
        Me.bsiCoreStatus.Caption = "IMS Core: Not Connected"
        Me.bsiCoreStatus.Id = 0
        Me.bsiCoreStatus.ItemAppearance.Normal.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.bsiCoreStatus.ItemAppearance.Normal.ForeColor = System.Drawing.Color.Black
        Me.bsiCoreStatus.ItemAppearance.Normal.Options.UseBackColor = True
        Me.bsiCoreStatus.ItemAppearance.Normal.Options.UseForeColor = True
        Me.bsiCoreStatus.Name = "bsiCoreStatus"
        ToolTipTitleItem1.Text = "IMS Core does not appear to be running, click in the system tray and start the co" &
    "re."
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        Me.bsiCoreStatus.SuperTip = SuperToolTip1
        '
        'bsiUserStatus
        '
        Me.bsiUserStatus.Caption = "Current User: None Selected"
        Me.bsiUserStatus.Id = 8
        Me.bsiUserStatus.ItemAppearance.Normal.BackColor = System.Drawing.Color.Red
        Me.bsiUserStatus.ItemAppearance.Normal.Options.UseBackColor = True
        Me.bsiUserStatus.Name = "bsiUserStatus"
        '
        'bsiVersion
        '
        Me.bsiVersion.AutoSize = DevExpress.XtraBars.BarStaticItemSize.Content
        Me.bsiVersion.Caption = "Version "
        Me.bsiVersion.Id = 4
        Me.bsiVersion.ItemAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bsiVersion.ItemAppearance.Normal.Options.UseFont = True
        Me.bsiVersion.Name = "bsiVersion"
        Me.bsiVersion.Size = New System.Drawing.Size(32, 0)
        Me.bsiVersion.TextAlignment = System.Drawing.StringAlignment.Far
        Me.bsiVersion.Width = 32
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1138, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 614)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1138, 45)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 614)
        '
        'bsiBarcodeStatus
        '
        Me.bsiBarcodeStatus.Caption = "Initializing Ike"
        Me.bsiBarcodeStatus.Id = 1
        Me.bsiBarcodeStatus.ItemAppearance.Normal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.bsiBarcodeStatus.ItemAppearance.Normal.ForeColor = System.Drawing.Color.Black
        Me.bsiBarcodeStatus.ItemAppearance.Normal.Options.UseBackColor = True
        Me.bsiBarcodeStatus.ItemAppearance.Normal.Options.UseForeColor = True
        Me.bsiBarcodeStatus.Name = "bsiBarcodeStatus"
        '
        'bsiUser
        '
        Me.bsiUser.Caption = "Current User: None Selected"
        Me.bsiUser.Id = 3
        Me.bsiUser.ItemAppearance.Normal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.bsiUser.ItemAppearance.Normal.ForeColor = System.Drawing.Color.Black
        Me.bsiUser.ItemAppearance.Normal.Options.UseBackColor = True
        Me.bsiUser.ItemAppearance.Normal.Options.UseForeColor = True
        Me.bsiUser.Name = "bsiUser"
        '
        'bsiPrinterStatus
        '
        Me.bsiPrinterStatus.Caption = "Default Printer Not Set"
        Me.bsiPrinterStatus.Id = 5
        Me.bsiPrinterStatus.ItemAppearance.Normal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.bsiPrinterStatus.ItemAppearance.Normal.ForeColor = System.Drawing.Color.Black
        Me.bsiPrinterStatus.ItemAppearance.Normal.Options.UseBackColor = True
        Me.bsiPrinterStatus.ItemAppearance.Normal.Options.UseForeColor = True
        Me.bsiPrinterStatus.Name = "bsiPrinterStatus"
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "BarButtonItem1"
        Me.BarButtonItem1.Id = 6
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'BarButtonItem2
        '
        Me.BarButtonItem2.Caption = "BarButtonItem2"
        Me.BarButtonItem2.Id = 7
        Me.BarButtonItem2.ImageOptions.Image = CType(resources.GetObject("BarButtonItem2.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem2.Name = "BarButtonItem2"
        '
        'BarDockControl3
        '
        Me.BarDockControl3.CausesValidation = False
        Me.BarDockControl3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BarDockControl3.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl3.Manager = Nothing
        Me.BarDockControl3.Size = New System.Drawing.Size(0, 0)
        '
        'BarDockControl4
        '
        Me.BarDockControl4.CausesValidation = False
        Me.BarDockControl4.Dock = System.Windows.Forms.DockStyle.Right
        Me.BarDockControl4.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl4.Manager = Nothing
        Me.BarDockControl4.Size = New System.Drawing.Size(0, 0)
        '
        'BarDockControl5
        '
        Me.BarDockControl5.CausesValidation = False
        Me.BarDockControl5.Dock = System.Windows.Forms.DockStyle.Top
        Me.BarDockControl5.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl5.Manager = Nothing
        Me.BarDockControl5.Size = New System.Drawing.Size(0, 0)
        '
        'BarDockControl6
        '
        Me.BarDockControl6.CausesValidation = False
        Me.BarDockControl6.Dock = System.Windows.Forms.DockStyle.Left
        Me.BarDockControl6.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl6.Manager = Nothing
        Me.BarDockControl6.Size = New System.Drawing.Size(0, 0)
        '
        'BarDockControl7
        '
        Me.BarDockControl7.CausesValidation = False
        Me.BarDockControl7.Dock = System.Windows.Forms.DockStyle.Right
        Me.BarDockControl7.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl7.Manager = Nothing
        Me.BarDockControl7.Size = New System.Drawing.Size(0, 0)
        '
        'BarDockControl8
        '
        Me.BarDockControl8.CausesValidation = False
        Me.BarDockControl8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BarDockControl8.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl8.Manager = Me.BarManager1
        Me.BarDockControl8.Size = New System.Drawing.Size(0, 0)
        '
        'BarDockControl9
        '
        Me.BarDockControl9.CausesValidation = False
        Me.BarDockControl9.Dock = System.Windows.Forms.DockStyle.Left
        Me.BarDockControl9.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl9.Manager = Me.BarManager1
        Me.BarDockControl9.Size = New System.Drawing.Size(0, 0)
        '
        'BarDockControl10
        '
        Me.BarDockControl10.CausesValidation = False
        Me.BarDockControl10.Dock = System.Windows.Forms.DockStyle.Right
        Me.BarDockControl10.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl10.Manager = Me.BarManager1
        Me.BarDockControl10.Size = New System.Drawing.Size(0, 0)
        '
        'BarStaticItem1
        '
        Me.BarStaticItem1.AutoSize = DevExpress.XtraBars.BarStaticItemSize.Content
        Me.BarStaticItem1.Caption = "Version "
        Me.BarStaticItem1.Id = 4
        Me.BarStaticItem1.ItemAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarStaticItem1.ItemAppearance.Normal.Options.UseFont = True
        Me.BarStaticItem1.Name = "BarStaticItem1"
        Me.BarStaticItem1.Size = New System.Drawing.Size(32, 0)
        Me.BarStaticItem1.TextAlignment = System.Drawing.StringAlignment.Far
        Me.BarStaticItem1.Width = 32
        '
        'BarStaticItem2
        '
        Me.BarStaticItem2.Caption = "Initializing Ike"
        Me.BarStaticItem2.Id = 1
        Me.BarStaticItem2.ItemAppearance.Normal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.BarStaticItem2.ItemAppearance.Normal.ForeColor = System.Drawing.Color.Black
        Me.BarStaticItem2.ItemAppearance.Normal.Options.UseBackColor = True
        Me.BarStaticItem2.ItemAppearance.Normal.Options.UseForeColor = True
        Me.BarStaticItem2.Name = "BarStaticItem2"
        '
        'BarStaticItem3
        '
        Me.BarStaticItem3.Caption = "Initializing Ike"
        Me.BarStaticItem3.Id = 1
        Me.BarStaticItem3.ItemAppearance.Normal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.BarStaticItem3.ItemAppearance.Normal.ForeColor = System.Drawing.Color.Black
        Me.BarStaticItem3.ItemAppearance.Normal.Options.UseBackColor = True
        Me.BarStaticItem3.ItemAppearance.Normal.Options.UseForeColor = True
        Me.BarStaticItem3.Name = "BarStaticItem3"
        '
        'BarStaticItem4
        '
        Me.BarStaticItem4.Caption = "Initializing Ike"
        Me.BarStaticItem4.Id = 1
        Me.BarStaticItem4.ItemAppearance.Normal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.BarStaticItem4.ItemAppearance.Normal.ForeColor = System.Drawing.Color.Black
        Me.BarStaticItem4.ItemAppearance.Normal.Options.UseBackColor = True
        Me.BarStaticItem4.ItemAppearance.Normal.Options.UseForeColor = True
        Me.BarStaticItem4.Name = "BarStaticItem4"
        '
        'btnSearchItem
        '
        Me.btnSearchItem.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnSearchItem.Appearance.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnSearchItem.Appearance.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearchItem.Appearance.Options.UseBackColor = True
        Me.btnSearchItem.Appearance.Options.UseFont = True
        Me.btnSearchItem.ImageOptions.Image = CType(resources.GetObject("btnSearchItem.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSearchItem.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.RightCenter
        Me.btnSearchItem.Location = New System.Drawing.Point(304, 76)
        Me.btnSearchItem.Margin = New System.Windows.Forms.Padding(5)
        Me.btnSearchItem.Name = "btnSearchItem"
        Me.btnSearchItem.Size = New System.Drawing.Size(244, 70)
        Me.btnSearchItem.TabIndex = 129
        Me.btnSearchItem.Text = "Search"
        '
        'lblItemID
        '
        Me.lblItemID.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblItemID.Appearance.Font = New System.Drawing.Font("Segoe UI", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblItemID.Appearance.Options.UseFont = True
        Me.lblItemID.Location = New System.Drawing.Point(304, 23)
        Me.lblItemID.Name = "lblItemID"
        Me.lblItemID.Size = New System.Drawing.Size(161, 53)
        Me.lblItemID.TabIndex = 127
        Me.lblItemID.Text = "Item ID:"
        '
        'btnMarkReady
        '
        Me.btnMarkReady.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnMarkReady.Appearance.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnMarkReady.Appearance.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMarkReady.Appearance.Options.UseBackColor = True
        Me.btnMarkReady.Appearance.Options.UseFont = True
        Me.btnMarkReady.AppearanceDisabled.ForeColor = System.Drawing.Color.Silver
        Me.btnMarkReady.AppearanceDisabled.Options.UseForeColor = True
        Me.btnMarkReady.Enabled = False
        Me.btnMarkReady.ImageOptions.Image = CType(resources.GetObject("btnMarkReady.ImageOptions.Image"), System.Drawing.Image)
        Me.btnMarkReady.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.RightCenter
        Me.btnMarkReady.Location = New System.Drawing.Point(558, 76)
        Me.btnMarkReady.Margin = New System.Windows.Forms.Padding(5)
        Me.btnMarkReady.Name = "btnMarkReady"
        Me.btnMarkReady.Size = New System.Drawing.Size(215, 70)
        Me.btnMarkReady.TabIndex = 130
        Me.btnMarkReady.Text = "Mark Ready"
        '
        'dgvBackorderPick
        '
        Me.dgvBackorderPick.AllowUserToAddRows = False
        Me.dgvBackorderPick.AllowUserToDeleteRows = False
        Me.dgvBackorderPick.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvBackorderPick.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvBackorderPick.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvBackorderPick.BackgroundColor = System.Drawing.Color.LightSteelBlue
        Me.dgvBackorderPick.BorderStyle = System.Windows.Forms.BorderStyle.None
        dgvBackorderPick_DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        dgvBackorderPick_DefaultCellStyle.BackColor = System.Drawing.SystemColors.HighlightText
        dgvBackorderPick_DefaultCellStyle.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dgvBackorderPick_DefaultCellStyle.ForeColor = System.Drawing.SystemColors.WindowText
        dgvBackorderPick_DefaultCellStyle.SelectionBackColor = System.Drawing.SystemColors.Highlight
        dgvBackorderPick_DefaultCellStyle.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        dgvBackorderPick_DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBackorderPick.ColumnHeadersDefaultCellStyle = dgvBackorderPick_DefaultCellStyle
        Me.dgvBackorderPick.ColumnHeadersHeight = 47
        Me.dgvBackorderPick.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvBackorderPick.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TransNo, Me.CustName, Me.ItemID, Me.Description, Me.QtyBO, Me.Timestamp, Me.SOKey, Me.Status})
        Me.dgvBackorderPick.EnableHeadersVisualStyles = False
        Me.dgvBackorderPick.Location = New System.Drawing.Point(12, 175)
        Me.dgvBackorderPick.Name = "dgvBackorderPick"
        Me.dgvBackorderPick.RowHeadersVisible = False
        Me.dgvBackorderPick.RowHeadersWidth = 51
        Me.dgvBackorderPick.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvBackorderPick.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvBackorderPick.RowTemplate.Height = 40
        Me.dgvBackorderPick.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.dgvBackorderPick.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvBackorderPick.Size = New System.Drawing.Size(1116, 372)
        Me.dgvBackorderPick.TabIndex = 131
        '
        'TransNo
        '
        Me.TransNo.FillWeight = 72.76472!
        Me.TransNo.HeaderText = "Sales Order #"
        Me.TransNo.MaxInputLength = 100
        Me.TransNo.MinimumWidth = 6
        Me.TransNo.Name = "TransNo"
        Me.TransNo.ReadOnly = True
        Me.TransNo.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'CustName
        '
        Me.CustName.FillWeight = 102.21!
        Me.CustName.HeaderText = "Customer Name"
        Me.CustName.MinimumWidth = 6
        Me.CustName.Name = "CustName"
        Me.CustName.ReadOnly = True
        '
        'ItemID
        '
        Me.ItemID.FillWeight = 96.72244!
        Me.ItemID.HeaderText = "Item ID"
        Me.ItemID.MaxInputLength = 50
        Me.ItemID.MinimumWidth = 6
        Me.ItemID.Name = "ItemID"
        Me.ItemID.ReadOnly = True
        Me.ItemID.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'Description
        '
        Me.Description.FillWeight = 122.7906!
        Me.Description.HeaderText = "Description"
        Me.Description.MaxInputLength = 100
        Me.Description.MinimumWidth = 6
        Me.Description.Name = "Description"
        Me.Description.ReadOnly = True
        Me.Description.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'QtyBO
        '
        Me.QtyBO.FillWeight = 87.05054!
        Me.QtyBO.HeaderText = "Qty Not Packed"
        Me.QtyBO.MinimumWidth = 6
        Me.QtyBO.Name = "QtyBO"
        Me.QtyBO.ReadOnly = True
        '
        'Timestamp
        '
        Me.Timestamp.FillWeight = 102.21!
        Me.Timestamp.HeaderText = "Timestamp"
        Me.Timestamp.MinimumWidth = 6
        Me.Timestamp.Name = "Timestamp"
        Me.Timestamp.ReadOnly = True
        '
        'SOKey
        '
        Me.SOKey.HeaderText = "SOKey"
        Me.SOKey.MinimumWidth = 6
        Me.SOKey.Name = "SOKey"
        Me.SOKey.ReadOnly = True
        Me.SOKey.Visible = False
        '
        'Status
        '
        Me.Status.FillWeight = 102.21!
        Me.Status.HeaderText = "Status"
        Me.Status.Image = Global.My.Resources.Resources.cancel_32x32
        Me.Status.MinimumWidth = 6
        Me.Status.Name = "Status"
        Me.Status.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Status.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'NorthernApexRFIDLogo225x1331
        '
        Me.NorthernApexRFIDLogo225x1331.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NorthernApexRFIDLogo225x1331.Location = New System.Drawing.Point(900, 13)
        Me.NorthernApexRFIDLogo225x1331.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.NorthernApexRFIDLogo225x1331.Name = "NorthernApexRFIDLogo225x1331"
        Me.NorthernApexRFIDLogo225x1331.Size = New System.Drawing.Size(225, 133)
        Me.NorthernApexRFIDLogo225x1331.TabIndex = 132
        '
        'FenvoViaLogo
        '
        Me.FenvoViaLogo.EditValue = Global.My.Resources.Resources.FenvoViaLogo
        Me.FenvoViaLogo.Location = New System.Drawing.Point(12, 12)
        Me.FenvoViaLogo.MenuManager = Me.BarManager1
        Me.FenvoViaLogo.Name = "FenvoViaLogo"
        Me.FenvoViaLogo.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.FenvoViaLogo.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.FenvoViaLogo.Size = New System.Drawing.Size(225, 133)
        Me.FenvoViaLogo.TabIndex = 133
        '
        'dgvPickScrollBar
        '
        Me.dgvPickScrollBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPickScrollBar.Location = New System.Drawing.Point(1094, 175)
        Me.dgvPickScrollBar.Name = "dgvPickScrollBar"
        Me.dgvPickScrollBar.Size = New System.Drawing.Size(34, 372)
        Me.dgvPickScrollBar.TabIndex = 138
        '
        'OnScreenKeyboardButton4
        '
        Me.OnScreenKeyboardButton4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.OnScreenKeyboardButton4.FocusControl = Me.cbItemIDs
        Me.OnScreenKeyboardButton4.Location = New System.Drawing.Point(782, 58)
        Me.OnScreenKeyboardButton4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.OnScreenKeyboardButton4.Name = "OnScreenKeyboardButton4"
        Me.OnScreenKeyboardButton4.Size = New System.Drawing.Size(43, 41)
        Me.OnScreenKeyboardButton4.TabIndex = 139
        Me.OnScreenKeyboardButton4.TabStop = False
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.Appearance.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.Appearance.Options.UseFont = True
        Me.btnExit.AppearanceHovered.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.AppearanceHovered.Options.UseFont = True
        Me.btnExit.AppearancePressed.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.AppearancePressed.Options.UseFont = True
        Me.btnExit.ImageOptions.Image = CType(resources.GetObject("btnExit.ImageOptions.Image"), System.Drawing.Image)
        Me.btnExit.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.RightCenter
        Me.btnExit.Location = New System.Drawing.Point(952, 553)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Padding = New System.Windows.Forms.Padding(0, 0, 25, 0)
        Me.btnExit.Size = New System.Drawing.Size(176, 66)
        Me.btnExit.TabIndex = 144
        Me.btnExit.Text = "Exit"
        '
        'btnOptions
        '
        Me.btnOptions.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOptions.Appearance.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions.Appearance.Options.UseFont = True
        Me.btnOptions.AppearanceHovered.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions.AppearanceHovered.Options.UseFont = True
        Me.btnOptions.AppearancePressed.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions.AppearancePressed.Options.UseFont = True
        Me.btnOptions.Location = New System.Drawing.Point(771, 553)
        Me.btnOptions.Name = "btnOptions"
        Me.btnOptions.Size = New System.Drawing.Size(175, 66)
        Me.btnOptions.TabIndex = 149
        Me.btnOptions.Text = "Options"
        '
        'cbItemIDs
        '
        Me.cbItemIDs.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cbItemIDs.Enabled = False
        Me.cbItemIDs.Location = New System.Drawing.Point(436, 20)
        Me.cbItemIDs.Name = "cbItemIDs"
        Me.cbItemIDs.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbItemIDs.Properties.Appearance.Options.UseFont = True
        Me.cbItemIDs.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbItemIDs.Properties.AppearanceDropDown.Options.UseFont = True
        Me.cbItemIDs.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbItemIDs.Properties.IncrementalSearch = True
        Me.cbItemIDs.Properties.ItemAutoHeight = True
        Me.cbItemIDs.Properties.PopupFormSize = New System.Drawing.Size(323, 210)
        Me.cbItemIDs.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.cbItemIDs.Size = New System.Drawing.Size(337, 60)
        Me.cbItemIDs.TabIndex = 154
        '
        'btnSelectAll
        '
        Me.btnSelectAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelectAll.Appearance.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelectAll.Appearance.Options.UseFont = True
        Me.btnSelectAll.AppearanceHovered.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelectAll.AppearanceHovered.Options.UseFont = True
        Me.btnSelectAll.AppearancePressed.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelectAll.AppearancePressed.Options.UseFont = True
        Me.btnSelectAll.Location = New System.Drawing.Point(590, 553)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(175, 66)
        Me.btnSelectAll.TabIndex = 159
        Me.btnSelectAll.Text = "Select All"
        '
        'btnRefresh
        '
        Me.btnRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRefresh.Appearance.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRefresh.Appearance.Options.UseFont = True
        Me.btnRefresh.AppearanceHovered.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRefresh.AppearanceHovered.Options.UseFont = True
        Me.btnRefresh.AppearancePressed.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRefresh.AppearancePressed.Options.UseFont = True
        Me.btnRefresh.Enabled = False
        Me.btnRefresh.ImageOptions.Image = CType(resources.GetObject("btnRefresh.ImageOptions.Image"), System.Drawing.Image)
        Me.btnRefresh.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.RightCenter
        Me.btnRefresh.Location = New System.Drawing.Point(409, 553)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(175, 66)
        Me.btnRefresh.TabIndex = 164
        Me.btnRefresh.Text = "Refresh"
        '
        'FrmMain
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(1138, 659)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.btnSelectAll)
        Me.Controls.Add(Me.cbItemIDs)
        Me.Controls.Add(Me.btnOptions)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.OnScreenKeyboardButton4)
        Me.Controls.Add(Me.dgvPickScrollBar)
        Me.Controls.Add(Me.FenvoViaLogo)
        Me.Controls.Add(Me.NorthernApexRFIDLogo225x1331)
        Me.Controls.Add(Me.dgvBackorderPick)
        Me.Controls.Add(Me.btnMarkReady)
        Me.Controls.Add(Me.btnSearchItem)
        Me.Controls.Add(Me.lblItemID)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IconOptions.Image = CType(resources.GetObject("FrmMain.IconOptions.Image"), System.Drawing.Image)
        Me.MinimumSize = New System.Drawing.Size(1154, 698)
        Me.Name = "FrmMain"
        Me.Text = "Backorder Manager"
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvBackorderPick, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FenvoViaLogo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbItemIDs.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BarDockControl1 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl2 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar3 As DevExpress.XtraBars.Bar
    Friend WithEvents bsiCoreStatus As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents bsiBarcodeStatus As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents bsiUser As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents bsiVersion As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl3 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl4 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl5 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl6 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl7 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl8 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl9 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl10 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarStaticItem1 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem2 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem3 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem4 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents bsiPrinterStatus As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents FenvoViaLogo As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents NorthernApexRFIDLogo225x1331 As NorthernApex.NorthernApexRFIDLogo225x133
    Friend WithEvents dgvBackorderPick As System.Windows.Forms.DataGridView
    Friend WithEvents btnMarkReady As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnSearchItem As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblItemID As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dgvPickScrollBar As System.Windows.Forms.VScrollBar
    Friend WithEvents OnScreenKeyboardButton4 As NorthernApex.OnScreenKeyboardButton
    Friend WithEvents btnExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnOptions As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cbItemIDs As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents TransNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CustName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Description As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QtyBO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Timestamp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SOKey As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Status As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents bsiUserStatus As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents btnSelectAll As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnRefresh As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
