' Stand-in for the DevExpress control suite (not served by any registry here): a small working
' replacement on System.Windows.Forms with only the types and members that the module calls.
' A bar is a ToolStrip, a sub item a drop-down, an editor a TextBox/CheckBox/ComboBox, the grid
' a DataGridView.
Imports System.ComponentModel

Namespace DevExpress.Utils
    Public Enum HorzAlignment
        [Default] = 0
        Near = 1
        Center = 2
        Far = 3
    End Enum

    Public Class AppearanceOptions
        Public Property UseBackColor As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseImage As Boolean
        Public Property UseFont As Boolean
        Public Property UseTextOptions As Boolean
    End Class

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment
    End Class

    Public Class AppearanceObject
        Public Property BackColor As Color
        Public Property ForeColor As Color
        Public Property Font As Font
        Public Property GradientMode As System.Drawing.Drawing2D.LinearGradientMode
        Public ReadOnly Property Options As New AppearanceOptions
        Public ReadOnly Property TextOptions As New TextOptions
        Public ReadOnly Property Header As AppearanceObject
            Get
                If oHeader Is Nothing Then oHeader = New AppearanceObject
                Return oHeader
            End Get
        End Property
        Private oHeader As AppearanceObject
    End Class
End Namespace

Namespace DevExpress.LookAndFeel
    Public Enum LookAndFeelStyle
        Flat = 0
        UltraFlat = 1
        Style3D = 2
        Office2003 = 3
        Skin = 4
    End Enum

    Public Class UserLookAndFeel
        Public Property Style As LookAndFeelStyle
        Public Property UseDefaultLookAndFeel As Boolean = True
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Controls
    Public Enum BorderStyles
        [Default] = 0
        NoBorder = 1
        Simple = 2
    End Enum

    Public Enum CheckStyles
        Standard = 0
        Radio = 1
    End Enum

    Public Enum TextEditStyles
        Standard = 0
        DisableTextEditor = 1
        HideTextEditor = 2
    End Enum

    Public Enum ButtonPredefines
        Ellipsis = 0
        Combo = 1
    End Enum

    Public Class EditorButton
        Public Property Kind As ButtonPredefines = ButtonPredefines.Ellipsis
        Public Sub New()
        End Sub
        Public Sub New(ByVal kind As ButtonPredefines)
            Me.Kind = kind
        End Sub
    End Class

    Public Class EditorButtonCollection
        Inherits List(Of EditorButton)
        Public Overloads Sub AddRange(ByVal buttons As EditorButton())
            MyBase.AddRange(buttons)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Repository
    ''' <summary>The editor's Properties: what the designers set, applied to the owning control.</summary>
    Public Class RepositoryItem
        Implements ISupportInitialize
        Private ReadOnly oOwner As Control
        Private nMaxLength As Integer
        Private eCheckStyle As DevExpress.XtraEditors.Controls.CheckStyles

        Public Sub New(ByVal owner As Control)
            oOwner = owner
        End Sub

        Public Property AutoHeight As Boolean
        Public Property DropDownRows As Integer
        Public Property TextEditStyle As DevExpress.XtraEditors.Controls.TextEditStyles
        Public ReadOnly Property Buttons As New DevExpress.XtraEditors.Controls.EditorButtonCollection
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property AppearanceDisabled As New DevExpress.Utils.AppearanceObject

        Public Property Caption As String
            Get
                Return oOwner.Text
            End Get
            Set(ByVal value As String)
                oOwner.Text = value
            End Set
        End Property

        Public Property MaxLength As Integer
            Get
                Return nMaxLength
            End Get
            Set(ByVal value As Integer)
                nMaxLength = value
                If TypeOf oOwner Is TextBoxBase Then CType(oOwner, TextBoxBase).MaxLength = value
            End Set
        End Property

        Public Property CheckStyle As DevExpress.XtraEditors.Controls.CheckStyles
            Get
                Return eCheckStyle
            End Get
            Set(ByVal value As DevExpress.XtraEditors.Controls.CheckStyles)
                eCheckStyle = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors
    Public Class TextEdit
        Inherits TextBox
        Public Event EditValueChanged As EventHandler

        Public Sub New()
            Properties = New DevExpress.XtraEditors.Repository.RepositoryItem(Me)
        End Sub

        Public ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItem

        Public Property EditValue As Object
            Get
                ' EditValue always comes back as the text string, whatever object was set. In
                ' DevExpress, TextEdit.EditValue returns the object that was assigned.
                Return Text
            End Get
            Set(ByVal value As Object)
                Text = If(value Is Nothing, "", value.ToString)
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            RaiseEvent EditValueChanged(Me, e)
        End Sub
    End Class

    Public Class ButtonEdit
        Inherits TextEdit
    End Class

    Public Class MemoEdit
        Inherits TextEdit
        Public Sub New()
            Multiline = True
            ScrollBars = Windows.Forms.ScrollBars.Both
            ' Word wrap is off here. In DevExpress, a MemoEdit wraps words unless
            ' Properties.WordWrap is set to False.
            WordWrap = False
        End Sub
    End Class

    Public Class CheckEdit
        Inherits CheckBox

        Public Sub New()
            Properties = New DevExpress.XtraEditors.Repository.RepositoryItem(Me)
        End Sub

        Public ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItem

        Public Property EditValue As Object
            Get
                Return Checked
            End Get
            Set(ByVal value As Object)
                Checked = CBool(value)
            End Set
        End Property

        Public Overridable ReadOnly Property IsRadio As Boolean
            Get
                Return Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
            End Get
        End Property

        ' A radio editor is checked by a click and never unchecked by one; checking it unchecks the
        ' other radio editors of the same container.
        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            If IsRadio Then
                AutoCheck = False
                Checked = True
            End If
            MyBase.OnClick(e)
        End Sub

        Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
            ' Every radio-style CheckEdit in the same parent acts as one group. In DevExpress,
            ' radio-style check editors uncheck each other only when they share a RadioGroupIndex.
            If IsRadio AndAlso Checked AndAlso Parent IsNot Nothing Then
                For Each ctl As Control In Parent.Controls
                    If ctl IsNot Me AndAlso TypeOf ctl Is CheckEdit AndAlso CType(ctl, CheckEdit).IsRadio Then CType(ctl, CheckEdit).Checked = False
                Next
            End If
            MyBase.OnCheckedChanged(e)
        End Sub
    End Class

    Public Class ComboBoxEdit
        Inherits ComboBox
        Public Sub New()
            Properties = New DevExpress.XtraEditors.Repository.RepositoryItem(Me)
            ' The text part is always read-only here, and Properties.TextEditStyle is stored but
            ' not read. In DevExpress, a ComboBoxEdit lets the user type by default, and
            ' TextEditStyle controls that.
            DropDownStyle = ComboBoxStyle.DropDownList
        End Sub
        Public ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItem
    End Class

    Public Class SimpleButton
        Inherits Button
    End Class

    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize
        ''' <summary>
        ''' The Appearance and LookAndFeel values set on this panel are only stored and never
        ''' painted. In DevExpress they change how the control is drawn.
        ''' </summary>
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel

        Public Shadows Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
            Get
                Return If(MyBase.BorderStyle = Windows.Forms.BorderStyle.None, DevExpress.XtraEditors.Controls.BorderStyles.NoBorder, DevExpress.XtraEditors.Controls.BorderStyles.Simple)
            End Get
            Set(ByVal value As DevExpress.XtraEditors.Controls.BorderStyles)
                MyBase.BorderStyle = If(value = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder, Windows.Forms.BorderStyle.None, Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class GroupControl
        Inherits GroupBox
        Implements ISupportInitialize
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraTab
    Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize

        Public Property SelectedTabPage As XtraTabPage
            Get
                Return CType(SelectedTab, XtraTabPage)
            End Get
            Set(ByVal value As XtraTabPage)
                If TabPages.Contains(value) Then SelectedTab = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class XtraTabPage
        Inherits TabPage
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
    End Class
End Namespace

Namespace DevExpress.XtraBars
    Public Enum BarDockStyle
        None = 0
        Left = 1
        Top = 2
        Right = 3
        Bottom = 4
    End Enum

    Public Enum BarItemPaintStyle
        Standard = 0
        Caption = 1
        CaptionInMenu = 2
        CaptionGlyph = 3
    End Enum

    Public Class ItemClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property Item As BarItem
        Public Sub New(ByVal item As BarItem)
            Me.Item = item
        End Sub
    End Class

    Public Delegate Sub ItemClickEventHandler(ByVal sender As Object, ByVal e As ItemClickEventArgs)

    Public Class BarShortcut
        Public ReadOnly Property Key As Keys
        Public Sub New(ByVal key As Keys)
            Me.Key = key
        End Sub
    End Class

    Public Class LinkPersistInfo
        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property BeginGroup As Boolean
        Public Sub New(ByVal item As BarItem)
            Me.New(item, False)
        End Sub
        Public Sub New(ByVal item As BarItem, ByVal beginGroup As Boolean)
            Me.Item = item
            Me.BeginGroup = beginGroup
        End Sub
    End Class

    ''' <summary>The links of a bar or sub item: each item gets its tool strip entry when linked.</summary>
    Public Class LinksInfo
        Inherits List(Of LinkPersistInfo)
        Private ReadOnly oOwner As Object

        Friend Sub New(ByVal owner As Object)
            oOwner = owner
        End Sub

        Public Shadows Sub AddRange(ByVal links As LinkPersistInfo())
            For Each l As LinkPersistInfo In links
                Add(l)
                If TypeOf oOwner Is Bar Then
                    CType(oOwner, Bar).AddLink(l)
                Else
                    CType(oOwner, BarSubItem).AddLink(l)
                End If
            Next
        End Sub
    End Class

    Public Class BarItem
        Inherits Component
        Public Event ItemClick As ItemClickEventHandler
        Private strCaption As String = ""
        Private oGlyph As Image
        Private bEnabled As Boolean = True
        Private bVisible As Boolean = True
        Private oShortcut As BarShortcut
        Protected oTsItem As ToolStripItem

        Public Property Id As Integer
        Public Property Name As String
        Public Property PaintStyle As BarItemPaintStyle

        ''' <summary>The tool strip entry that shows this item, made when the item is linked.</summary>
        Public ReadOnly Property ToolStripItem As ToolStripItem
            Get
                Return oTsItem
            End Get
        End Property

        Public Property Caption As String
            Get
                Return strCaption
            End Get
            Set(ByVal value As String)
                strCaption = value
                Apply()
            End Set
        End Property

        Public Property Glyph As Image
            Get
                Return oGlyph
            End Get
            Set(ByVal value As Image)
                oGlyph = value
                Apply()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return bEnabled
            End Get
            Set(ByVal value As Boolean)
                bEnabled = value
                Apply()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return bVisible
            End Get
            Set(ByVal value As Boolean)
                bVisible = value
                Apply()
            End Set
        End Property

        Public Property ItemShortcut As BarShortcut
            Get
                Return oShortcut
            End Get
            Set(ByVal value As BarShortcut)
                oShortcut = value
                Apply()
            End Set
        End Property

        Friend Overridable Function CreateToolStripItem(ByVal bInMenu As Boolean) As ToolStripItem
            If bInMenu Then Return New ToolStripMenuItem
            Return New ToolStripButton
        End Function

        Friend Sub Link(ByVal bInMenu As Boolean)
            If oTsItem IsNot Nothing Then Return
            oTsItem = CreateToolStripItem(bInMenu)
            AddHandler oTsItem.Click, Sub(s, e) PerformClick()
            Apply()
        End Sub

        Protected Overridable Sub Apply()
            If oTsItem Is Nothing Then Return
            oTsItem.Text = strCaption
            oTsItem.Name = Name
            oTsItem.Image = oGlyph
            oTsItem.Enabled = bEnabled
            oTsItem.Visible = bVisible
            ' Every linked item shows both image and text, and PaintStyle is not read. In
            ' DevExpress, PaintStyle decides whether the caption, the glyph or both are shown.
            oTsItem.DisplayStyle = If(oGlyph Is Nothing OrElse TypeOf oTsItem Is ToolStripMenuItem, ToolStripItemDisplayStyle.ImageAndText, ToolStripItemDisplayStyle.ImageAndText)
            If TypeOf oTsItem Is ToolStripMenuItem AndAlso oShortcut IsNot Nothing Then CType(oTsItem, ToolStripMenuItem).ShortcutKeys = oShortcut.Key
        End Sub

        ''' <summary>Raises ItemClick as a user's click does.</summary>
        Public Overridable Sub PerformClick()
            If Not bEnabled Then Return
            RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me))
        End Sub
    End Class

    Public Class BarButtonItem
        Inherits BarItem
    End Class

    Public Class BarSubItem
        Inherits BarItem
        Private ReadOnly lstChildren As New List(Of LinkPersistInfo)

        Public ReadOnly Property LinksPersistInfo As LinksInfo

        Public Sub New()
            LinksPersistInfo = New LinksInfo(Me)
        End Sub

        Friend Overrides Function CreateToolStripItem(ByVal bInMenu As Boolean) As ToolStripItem
            Dim oItem As ToolStripDropDownItem
            If bInMenu Then oItem = New ToolStripMenuItem Else oItem = New ToolStripDropDownButton
            For Each l As LinkPersistInfo In lstChildren
                AddChild(oItem, l)
            Next
            Return oItem
        End Function

        Friend Sub AddLink(ByVal l As LinkPersistInfo)
            lstChildren.Add(l)
            If oTsItem IsNot Nothing Then AddChild(CType(oTsItem, ToolStripDropDownItem), l)
        End Sub

        Private Sub AddChild(ByVal oItem As ToolStripDropDownItem, ByVal l As LinkPersistInfo)
            l.Item.Link(True)
            If l.BeginGroup AndAlso oItem.DropDownItems.Count > 0 Then oItem.DropDownItems.Add(New ToolStripSeparator)
            oItem.DropDownItems.Add(l.Item.ToolStripItem)
        End Sub
    End Class

    Public Class BarOptions
        Public Property AllowQuickCustomization As Boolean
        Public Property DisableClose As Boolean
        Public Property DrawDragBorder As Boolean
        Public Property UseWholeRow As Boolean
    End Class

    Public Class Bar
        Inherits Component
        Public Property BarName As String
        Public Property DockCol As Integer
        Public Property DockRow As Integer
        Public Property DockStyle As BarDockStyle
        Public Property Text As String
        Public ReadOnly Property OptionsBar As New BarOptions
        Public ReadOnly Property LinksPersistInfo As LinksInfo
        ''' <summary>The tool strip that shows the bar.</summary>
        Public ReadOnly Property ToolStrip As New ToolStrip With {.Dock = Windows.Forms.DockStyle.Fill, .GripStyle = ToolStripGripStyle.Hidden}

        Public Sub New()
            LinksPersistInfo = New LinksInfo(Me)
        End Sub

        Friend Sub AddLink(ByVal l As LinkPersistInfo)
            l.Item.Link(False)
            If l.BeginGroup AndAlso ToolStrip.Items.Count > 0 Then ToolStrip.Items.Add(New ToolStripSeparator)
            ToolStrip.Items.Add(l.Item.ToolStripItem)
        End Sub
    End Class

    Public Class BarDockControl
        Inherits Control
    End Class

    Public Class BarManager
        Inherits Component
        Implements ISupportInitialize
        Public Property AllowCustomization As Boolean
        Public Property MaxItemId As Integer
        Private ctlForm As Control

        ''' <summary>The form whose keys reach the items' shortcuts.</summary>
        Public Property Form As Control
            Get
                Return ctlForm
            End Get
            Set(ByVal value As Control)
                ctlForm = value
                AddHandler value.KeyDown, AddressOf ShortcutPressed
            End Set
        End Property

        ' An enabled, visible item whose ItemShortcut is pressed in its form raises ItemClick as a click does.
        Private Sub ShortcutPressed(ByVal sender As Object, ByVal e As KeyEventArgs)
            Dim oItem As BarItem = Items.Find(Function(i) i.ItemShortcut IsNot Nothing AndAlso i.ItemShortcut.Key = e.KeyData AndAlso i.Enabled AndAlso i.Visible)
            If oItem Is Nothing Then Return
            e.Handled = True
            e.SuppressKeyPress = True
            oItem.PerformClick()
        End Sub
        Public ReadOnly Property Bars As New List(Of Bar)
        Public ReadOnly Property Items As New List(Of BarItem)
        Public ReadOnly Property DockControls As New DockControlList

        Public Class DockControlList
            Inherits List(Of BarDockControl)
            ' In the designer's order: top, bottom, left, right.
            Public Shadows Sub Add(ByVal ctl As BarDockControl)
                Dim vDock() As DockStyle = {DockStyle.Top, DockStyle.Bottom, DockStyle.Left, DockStyle.Right}
                If Count < 4 Then ctl.Dock = vDock(Count)
                ctl.Size = New Size(0, 0)
                MyBase.Add(ctl)
            End Sub
        End Class

        ' The top dock control holds the bars' tool strips.
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If DockControls.Count = 0 Then Return
            Dim oTop As BarDockControl = DockControls(0)
            ' Every bar goes into the top dock control, and its DockStyle, DockRow and DockCol are
            ' not read. In DevExpress, each bar docks where those properties say.
            For Each b As Bar In Bars
                oTop.Controls.Add(b.ToolStrip)
                oTop.Height = b.ToolStrip.PreferredSize.Height
            Next
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Columns
    Public Class GridColumn
        Inherits Component
        Private strCaption As String = ""
        Private bVisible As Boolean = True
        Private strFormat As String = ""
        Friend oCol As DataGridViewColumn

        Public Property Name As String
        Public Property FieldName As String

        Public Property Caption As String
            Get
                Return strCaption
            End Get
            Set(ByVal value As String)
                strCaption = value
                Apply()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return bVisible
            End Get
            Set(ByVal value As Boolean)
                bVisible = value
                Apply()
            End Set
        End Property

        ''' <summary>
        ''' DisplayFormat here is a plain .NET format string passed to the cell style. In
        ''' DevExpress, GridColumn.DisplayFormat is a FormatInfo object with a FormatType and a
        ''' FormatString.
        ''' </summary>
        Public Property DisplayFormat As String
            Get
                Return strFormat
            End Get
            Set(ByVal value As String)
                strFormat = value
                Apply()
            End Set
        End Property

        ''' <summary>The DataGridView column made for this column when the grid gets its data.</summary>
        Public ReadOnly Property GridViewColumn As DataGridViewColumn
            Get
                Return oCol
            End Get
        End Property

        Friend Overridable Function CreateColumn() As DataGridViewColumn
            Return New DataGridViewTextBoxColumn
        End Function

        Protected Overridable Sub Apply()
            If oCol Is Nothing Then Return
            oCol.HeaderText = strCaption
            oCol.Visible = bVisible
            oCol.DefaultCellStyle.Format = strFormat
        End Sub

        Friend Sub Bind()
            oCol = CreateColumn()
            oCol.Name = Name
            oCol.DataPropertyName = FieldName
            Apply()
        End Sub
    End Class

    Public Class GridColumnCollection
        Inherits List(Of GridColumn)
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Base
    Public Class CellValueChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As DevExpress.XtraGrid.Columns.GridColumn
        Public ReadOnly Property Value As Object
        Public Sub New(ByVal rowHandle As Integer, ByVal column As DevExpress.XtraGrid.Columns.GridColumn, ByVal value As Object)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.Value = value
        End Sub
    End Class

    Public Class FocusedRowChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property PrevFocusedRowHandle As Integer
        Public ReadOnly Property FocusedRowHandle As Integer
        Public Sub New(ByVal prev As Integer, ByVal focused As Integer)
            PrevFocusedRowHandle = prev
            FocusedRowHandle = focused
        End Sub
    End Class

    Public Class RowAllowEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public Property Allow As Boolean = True
        Public Sub New(ByVal rowHandle As Integer)
            Me.RowHandle = rowHandle
        End Sub
    End Class

    Public Class RowCellCustomDrawEventArgs
        Inherits EventArgs
    End Class

    Public Delegate Sub RowCellCustomDrawEventHandler(ByVal sender As Object, ByVal e As RowCellCustomDrawEventArgs)
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid
    ''' <summary>The grid's view: its columns and events over the DataGridView of its GridControl.</summary>
    Public Class GridView
        Inherits Component
        ''' <summary>
        ''' CustomDrawCell is never raised in this stub. DevExpress raises it for each cell the view
        ''' paints.
        ''' </summary>
        Public Event CustomDrawCell As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventHandler
        Public ReadOnly Property Columns As New DevExpress.XtraGrid.Columns.GridColumnCollection
        Public Property Name As String
        Public Property GridControl As DevExpress.XtraGrid.GridControl
        Public Property Enabled As Boolean = True
        Public Property ColumnPanelRowHeight As Integer

        Public ReadOnly Property FocusedRowHandle As Integer
            Get
                If GridControl Is Nothing OrElse GridControl.CurrentCell Is Nothing Then Return -1
                Return GridControl.CurrentCell.RowIndex
            End Get
        End Property
    End Class
End Namespace

Namespace DevExpress.XtraGrid
    Public Class GridControl
        Inherits DataGridView
        Private oView As DevExpress.XtraGrid.Views.Grid.GridView

        Public Sub New()
            AutoGenerateColumns = False
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            SelectionMode = DataGridViewSelectionMode.CellSelect
        End Sub

        Public Property MainView As DevExpress.XtraGrid.Views.Grid.GridView
            Get
                Return oView
            End Get
            Set(ByVal value As DevExpress.XtraGrid.Views.Grid.GridView)
                oView = value
                oView.GridControl = Me
            End Set
        End Property

        ''' <summary>Setting the data makes one DataGridView column for each column of the view.</summary>
        Public Shadows Property DataSource As Object
            Get
                Return MyBase.DataSource
            End Get
            Set(ByVal value As Object)
                If Columns.Count = 0 AndAlso oView IsNot Nothing Then
                    For Each c As DevExpress.XtraGrid.Columns.GridColumn In oView.Columns
                        c.Bind()
                        Columns.Add(c.GridViewColumn)
                    Next
                End If
                MyBase.DataSource = value
            End Set
        End Property
    End Class
End Namespace
