' Stand-in for DevExpress WinForms (XtraEditors, XtraBars, Utils), which no registry here serves: only the types
' and members the forms use, drawn with plain Windows Forms controls. Members that only carry designer values are
' plain properties.
Namespace DevExpress.Utils
    Public Class AppearanceOptions
        Public Property UseBackColor As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseFont As Boolean
    End Class

    ' One appearance serves every Appearance* property. Setting a value sets its Use option, and a value whose Use
    ' option is set shows on the control or item it is applied to.
    Public Class AppearanceObject
        Private _backColor As Color
        Private _foreColor As Color
        Private _font As Font
        Friend Event Changed As EventHandler

        Public ReadOnly Property Options As New AppearanceOptions

        Public Property BackColor As Color
            Get
                Return _backColor
            End Get
            Set(value As Color)
                _backColor = value
                Options.UseBackColor = True
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return _foreColor
            End Get
            Set(value As Color)
                _foreColor = value
                Options.UseForeColor = True
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Font As Font
            Get
                Return _font
            End Get
            Set(value As Font)
                _font = value
                Options.UseFont = True
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        ' target is a control or a tool strip item: both have these three properties.
        Friend Sub ApplyTo(target As Object)
            If Options.UseBackColor Then target.BackColor = BackColor
            If Options.UseForeColor Then target.ForeColor = ForeColor
            If Options.UseFont AndAlso Font IsNot Nothing Then target.Font = Font
        End Sub
    End Class

    Public Class SuperToolTip
        ' Title items and plain strings; together they make the tooltip's text.
        Public ReadOnly Property Items As New List(Of Object)
    End Class

    Public Class ToolTipTitleItem
        Public Property Text As String

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Controls
    Public Enum ButtonPredefines
        Combo
        DropDown
    End Enum

    Public Enum CameraMenuItemVisibility
        Auto
    End Enum

    Public Enum PictureSizeMode
        Zoom = PictureBoxSizeMode.Zoom
    End Enum

    Public Enum TextEditStyles
        Standard
    End Enum

    Public Class EditorButton
        Public Property Kind As ButtonPredefines

        Public Sub New(kind As ButtonPredefines)
            Me.Kind = kind
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors
    Public Enum ImageAlignToText
        RightCenter
    End Enum

    Public Class ImageOptions
        Public Property Image As Image
        Public Property ImageToTextAlignment As ImageAlignToText
    End Class

    Public Class IconOptions
        Public Property Image As Image
    End Class

    Public Class XtraForm
        Inherits Form
        ''' <summary>
        ''' Appearance and IconOptions are kept but never applied to the form in this stub, whereas
        ''' a DevExpress XtraForm is drawn with its appearance and shows that icon.
        ''' </summary>
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property IconOptions As New IconOptions
    End Class

    ' The Properties of every editor: what the designers set on them, applied to the editor when the designer
    ' ends its initialization.
    Public Class RepositoryItem
        Implements ISupportInitialize
        Private ReadOnly _apply As Action

        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearanceDropDown As New AppearanceObject
        Public ReadOnly Property Buttons As New List(Of EditorButton)
        Public ReadOnly Property Items As IList
        Public Property MaxLength As Integer
        Public Property IncrementalSearch As Boolean
        Public Property ItemAutoHeight As Boolean
        Public Property PopupFormSize As Size
        Public Property TextEditStyle As TextEditStyles
        Public Property SizeMode As PictureSizeMode
        Public Property ShowCameraMenuItem As CameraMenuItemVisibility

        Friend Sub New(items As IList, apply As Action)
            Me.Items = items
            _apply = apply
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ''' <summary>
        ''' The settings reach the editor only once, here; changes made to Properties after EndInit
        ''' are not applied in this stub, unlike DevExpress, where a repository item's changes show
        ''' on the editor at once.
        ''' </summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _apply()
        End Sub
    End Class

    Public Class SimpleButton
        Inherits Button
        Public ReadOnly Property Appearance As New AppearanceObject
        ''' <summary>
        ''' The hovered, pressed and disabled appearances are stored but never drawn in this stub,
        ''' whereas a DevExpress SimpleButton uses them in those states.
        ''' </summary>
        Public ReadOnly Property AppearanceHovered As New AppearanceObject
        Public ReadOnly Property AppearancePressed As New AppearanceObject
        Public ReadOnly Property AppearanceDisabled As New AppearanceObject
        Public ReadOnly Property ImageOptions As New ImageOptions

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            Appearance.ApplyTo(Me)
            Image = ImageOptions.Image
        End Sub
    End Class

    Public Class LabelControl
        Inherits Label
        Public ReadOnly Property Appearance As New AppearanceObject

        Public Sub New()
            AutoSize = True
        End Sub

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            Appearance.ApplyTo(Me)
        End Sub
    End Class

    Public Class TextEdit
        Inherits TextBox
        Public ReadOnly Property Properties As RepositoryItem

        Public Sub New()
            Properties = New RepositoryItem(Nothing, Sub()
                                                         Properties.Appearance.ApplyTo(Me)
                                                         If Properties.MaxLength > 0 Then MaxLength = Properties.MaxLength
                                                     End Sub)
        End Sub
    End Class

    Public Class ComboBoxEdit
        Inherits ComboBox
        Public ReadOnly Property Properties As RepositoryItem

        Public Sub New()
            Properties = New RepositoryItem(Items, Sub() Properties.Appearance.ApplyTo(Me))
        End Sub

        ' Setting it shows that text; once an item is chosen, it is that item's text.
        Public Shadows Property SelectedText As String
            Get
                Return If(SelectedIndex >= 0, GetItemText(SelectedItem), Text)
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property
    End Class

    ' A text box showing the ticked items, joined by single spaces, and a button that drops the list of items
    ' down below it to tick them in.
    Public Class CheckedComboBoxEdit
        Inherits UserControl
        Private WithEvents _box As New TextBox
        Private WithEvents _arrow As New Button With {.Text = "v"}
        Private WithEvents _list As New CheckedListBox With {.CheckOnClick = True, .Visible = False}

        Public Event EditValueChanged As EventHandler
        Public ReadOnly Property Properties As RepositoryItem

        Public Sub New()
            Properties = New RepositoryItem(_list.Items, Sub()
                                                             Properties.Appearance.ApplyTo(_box)
                                                             Properties.AppearanceDropDown.ApplyTo(_list)
                                                         End Sub)
            Controls.AddRange(New Control() {_box, _arrow, _list})
        End Sub

        ''' <summary>
        ''' This stub's EditValue is read-only and is just the box's text, while a DevExpress
        ''' editor's EditValue can also be set.
        ''' </summary>
        Public ReadOnly Property EditValue As Object
            Get
                Return _box.Text
            End Get
        End Property

        ' Ticks the items named in the text, separated by spaces; "" clears the ticks.
        Public Overrides Property Text As String
            Get
                Return _box.Text
            End Get
            Set(value As String)
                For i = 0 To _list.Items.Count - 1
                    _list.SetItemChecked(i, value.Split(" "c).Contains(_list.GetItemText(_list.Items(i))))
                Next
                _box.Text = value
            End Set
        End Property

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Dim high As Integer = _box.Height
            _box.SetBounds(0, 0, Width - high, high)
            _arrow.SetBounds(Width - high, 0, high, high)
            _list.SetBounds(0, high, Width, Properties.PopupFormSize.Height)
            Height = high + If(_list.Visible, _list.Height, 0)
        End Sub

        Private Sub Arrow_Click(sender As Object, e As EventArgs) Handles _arrow.Click
            _list.Visible = Not _list.Visible
            BringToFront()
            PerformLayout()
        End Sub

        ' ItemCheck comes before the tick changes, so the new state is taken from e.
        Private Sub List_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles _list.ItemCheck
            _box.Text = String.Join(" ", Enumerable.Range(0, _list.Items.Count).Where(Function(i) If(i = e.Index, e.NewValue = CheckState.Checked, _list.GetItemChecked(i))).Select(Function(i) _list.GetItemText(_list.Items(i))))
        End Sub

        Private Sub Box_TextChanged(sender As Object, e As EventArgs) Handles _box.TextChanged
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class PictureEdit
        Inherits PictureBox
        Public ReadOnly Property Properties As RepositoryItem
        Public Property MenuManager As XtraBars.BarManager

        Public Sub New()
            Properties = New RepositoryItem(Nothing, Sub() SizeMode = CType(Properties.SizeMode, PictureBoxSizeMode))
        End Sub

        Public Property EditValue As Object
            Get
                Return Image
            End Get
            Set(value As Object)
                ' The value must be an Image here, so a byte array throws InvalidCastException in
                ' this stub, though a DevExpress PictureEdit accepts image bytes as its value.
                Image = CType(value, Image)
            End Set
        End Property
    End Class
End Namespace

Namespace DevExpress.XtraBars
    Public Enum BarCanDockStyle
        Bottom
    End Enum

    Public Enum BarDockStyle
        Bottom = DockStyle.Bottom
    End Enum

    Public Enum BarStaticItemSize
        Content
    End Enum

    Public Class StateAppearances
        Public ReadOnly Property Normal As New AppearanceObject
        Public ReadOnly Property Hovered As New AppearanceObject
        Public ReadOnly Property Pressed As New AppearanceObject
    End Class

    Public Class BarOptions
        Public Property AllowQuickCustomization As Boolean
        Public Property DrawDragBorder As Boolean
        Public Property UseWholeRow As Boolean
    End Class

    Public Class LinkPersistInfo
        Public ReadOnly Property Item As BarItem

        Public Sub New(item As BarItem)
            Me.Item = item
        End Sub
    End Class

    Public Class Bar
        Public ReadOnly Property BarAppearance As New StateAppearances
        Public ReadOnly Property LinksPersistInfo As New List(Of LinkPersistInfo)
        Public ReadOnly Property OptionsBar As New BarOptions
        Public Property BarName As String
        Public Property CanDockStyle As BarCanDockStyle
        Public Property DockCol As Integer
        Public Property DockRow As Integer
        Public Property DockStyle As BarDockStyle
        Public Property Text As String
    End Class

    ' A bar item is a status label: Caption is its text, ItemAppearance.Normal its look, kept live, and SuperTip
    ' its tooltip.
    Public Class BarItem
        Inherits ToolStripStatusLabel
        Public Property Id As Integer
        Public Property SuperTip As SuperToolTip
        Public ReadOnly Property ItemAppearance As New StateAppearances

        Public Sub New()
            AddHandler ItemAppearance.Normal.Changed, Sub() ItemAppearance.Normal.ApplyTo(Me)
        End Sub

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        Protected Overrides Sub OnMouseEnter(e As EventArgs)
            If SuperTip IsNot Nothing Then ToolTipText = String.Join(vbLf, SuperTip.Items)
            MyBase.OnMouseEnter(e)
        End Sub
    End Class

    Public Class BarStaticItem
        Inherits BarItem
        Public Shadows Property AutoSize As BarStaticItemSize
        Public Property TextAlignment As StringAlignment
    End Class

    Public Class BarButtonItem
        Inherits BarItem
        Public ReadOnly Property ImageOptions As New XtraEditors.ImageOptions
    End Class

    Public Class BarDockControl
        Inherits StatusStrip
        Public Property Manager As BarManager

        Public Sub New()
            AutoSize = False
            SizingGrip = False
            ShowItemToolTips = True
        End Sub
    End Class

    Public Class BarManager
        Inherits Component
        Implements ISupportInitialize

        Public ReadOnly Property Bars As New List(Of Bar)
        Public ReadOnly Property DockControls As New List(Of BarDockControl)
        Public ReadOnly Property Items As New List(Of BarItem)
        Public Property Form As Control
        Public Property MaxItemId As Integer
        Public Property StatusBar As Bar

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ' Shows the status bar, in its look, with its linked items in the dock control on its side.
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ' Only the status bar is shown, and this throws when StatusBar is Nothing or no dock
            ' control is on its side; DevExpress docks every bar in Bars and does not require a
            ' status bar.
            Dim dock As BarDockControl = DockControls.First(Function(d) CInt(d.Dock) = CInt(StatusBar.DockStyle))
            StatusBar.BarAppearance.Normal.ApplyTo(dock)
            dock.Items.AddRange(StatusBar.LinksPersistInfo.Select(Function(link) CType(link.Item, ToolStripItem)).ToArray())
        End Sub
    End Class
End Namespace
