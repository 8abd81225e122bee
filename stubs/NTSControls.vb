' Stand-in for the ERP host's NTS* controls: thin subclasses of the DevExpress replacement with the
' NTS members that the module calls.
Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors

Namespace SytaVan

    Public Class NTSLabel
        Inherits Label
        Public Property NTSDbField As String = ""
        Public Property Tooltip As String = ""
    End Class

    Public Class NTSButton
        Inherits SimpleButton
        Public Property ImagePath As String = ""
        Public Property ImageText As String = ""
        Public Property NTSContextMenu As ContextMenuStrip
    End Class

    Public Class NTSPanel
        Inherits PanelControl
        Public Property NTSActiveTrasparency As Boolean
    End Class

    Public Class NTSGroupBox
        Inherits GroupControl
    End Class

    Public Class NTSTabControl
        Inherits DevExpress.XtraTab.XtraTabControl
    End Class

    Public Class NTSTabPage
        Inherits DevExpress.XtraTab.XtraTabPage
        Public Property Enable As Boolean
            Get
                Return Enabled
            End Get
            Set(ByVal value As Boolean)
                Enabled = value
            End Set
        End Property
    End Class

    ''' <summary>The host's text box: caption for messages, old value, and ValidatedAndChanged, raised
    ''' when the user leaves the field with a value other than the one it had on entry.</summary>
    Public Class NTSTextBox
        Inherits ButtonEdit
        Public Event ValidatedAndChanged As EventHandler
        Public Property NTSDbField As String = ""
        Public Property NTSForzaVisZoom As Boolean
        Public Property NTSOldValue As String = ""
        Public Property NTSFormat As String = ""
        Public Property NTSCaption As String = ""

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            NTSOldValue = Text
            MyBase.OnEnter(e)
        End Sub

        Protected Overrides Sub OnValidated(ByVal e As EventArgs)
            MyBase.OnValidated(e)
            If Text <> NTSOldValue Then
                NTSOldValue = Text
                RaiseEvent ValidatedAndChanged(Me, e)
            End If
        End Sub
    End Class

    Public Class NTSTextBoxStr
        Inherits NTSTextBox
        Public Sub NTSSetParam(ByVal oMenu As CLE__MENU, ByVal strCaption As String, ByVal nMaxLen As Integer, Optional ByVal bAllowEmpty As Boolean = False)
            NTSCaption = strCaption
            If nMaxLen > 0 Then MaxLength = nMaxLen
        End Sub
    End Class

    Public Class NTSTextBoxNum
        Inherits NTSTextBox
        Public Property NTSTabe As Integer
        Public Sub NTSSetParamTabe(ByVal oMenu As CLE__MENU, ByVal strCaption As String, ByVal nTabe As Integer)
            NTSCaption = strCaption
            NTSTabe = nTabe
            TextAlign = HorizontalAlignment.Right
        End Sub
    End Class

    Public Class NTSTextBoxData
        Inherits NTSTextBox
        Public Sub NTSSetParam(ByVal oMenu As CLE__MENU, ByVal strCaption As String, ByVal bAllowEmpty As Boolean)
            NTSCaption = strCaption
        End Sub
    End Class

    Public Class NTSMemoBox
        Inherits MemoEdit
        Public Property NTSDbField As String = ""
        Public Sub NTSSetParam(ByVal oMenu As CLE__MENU, ByVal strCaption As String, ByVal nMaxLen As Integer, ByVal bAllowEmpty As Boolean)
            If nMaxLen > 0 Then MaxLength = nMaxLen Else MaxLength = 0
        End Sub
    End Class

    Public Class NTSCheckBox
        Inherits CheckEdit
        Public Property NTSCheckValue As String = "S"
        Public Property NTSUnCheckValue As String = "N"
        Public Property NTSCaption As String = ""
        Public Sub NTSSetParam(ByVal oMenu As CLE__MENU, ByVal strCaption As String, ByVal strCheck As String, ByVal strUnCheck As String)
            NTSCaption = strCaption
            NTSCheckValue = strCheck
            NTSUnCheckValue = strUnCheck
        End Sub
    End Class

    Public Class NTSRadioButton
        Inherits CheckEdit
        Public Property NTSCheckValue As String = "S"
        Public Property NTSCaption As String = ""
        ''' <summary>A radio button whatever the designer's CheckStyle.</summary>
        Public Overrides ReadOnly Property IsRadio As Boolean
            Get
                Return True
            End Get
        End Property
        Public Sub NTSSetParam(ByVal oMenu As CLE__MENU, ByVal strCaption As String, ByVal strCheck As String)
            NTSCaption = strCaption
            NTSCheckValue = strCheck
        End Sub
    End Class

    Public Class NTSComboBox
        Inherits ComboBoxEdit
        Public Property NTSDbField As String = ""
        Public Property NTSCaption As String = ""

        ' A value set before the list has its data is kept until the data comes.
        Public Shadows Property SelectedValue As Object
            Get
                Return MyBase.SelectedValue
            End Get
            Set(ByVal value As Object)
                If DataSource IsNot Nothing AndAlso ValueMember <> "" Then MyBase.SelectedValue = value
            End Set
        End Property

        Public Sub NTSSetParam(ByVal strCaption As String)
            NTSCaption = strCaption
        End Sub
    End Class

    ''' <summary>The host's file dialog: the members that both kinds share, over the WinForms dialog.</summary>
    Public Class NTSFileDialog(Of T As {FileDialog, New})
        Implements IDisposable
        Protected ReadOnly dlg As New T
        Public Property oMenu As CLE__MENU
        ''' <summary>
        ''' In this stub ShowHelp is only stored and never passed to the WinForms dialog, so the
        ''' dialog keeps the WinForms default of no Help button, whatever value is set here.
        ''' </summary>
        Public Property ShowHelp As Boolean
        Public Property Title As String
            Get
                Return dlg.Title
            End Get
            Set(ByVal value As String)
                dlg.Title = value
            End Set
        End Property
        Public Property DefaultExt As String
            Get
                Return dlg.DefaultExt
            End Get
            Set(ByVal value As String)
                dlg.DefaultExt = value
            End Set
        End Property
        Public Property Filter As String
            Get
                Return dlg.Filter
            End Get
            Set(ByVal value As String)
                dlg.Filter = value
            End Set
        End Property
        Public Property CheckPathExists As Boolean
            Get
                Return dlg.CheckPathExists
            End Get
            Set(ByVal value As Boolean)
                dlg.CheckPathExists = value
            End Set
        End Property
        Public Property InitialDirectory As String
            Get
                Return dlg.InitialDirectory
            End Get
            Set(ByVal value As String)
                dlg.InitialDirectory = value
            End Set
        End Property
        Public Property FileName As String
            Get
                Return dlg.FileName
            End Get
            Set(ByVal value As String)
                dlg.FileName = value
            End Set
        End Property
        Public Function ShowDialog() As DialogResult
            Return dlg.ShowDialog()
        End Function
        Public Sub Dispose() Implements IDisposable.Dispose
            dlg.Dispose()
        End Sub
    End Class

    Public Class NTSOpenFileDialog
        Inherits NTSFileDialog(Of OpenFileDialog)
        Public Property Multiselect As Boolean
            Get
                Return dlg.Multiselect
            End Get
            Set(ByVal value As Boolean)
                dlg.Multiselect = value
            End Set
        End Property
    End Class

    Public Class NTSSaveFileDialog
        Inherits NTSFileDialog(Of SaveFileDialog)
        Public Property OverwritePrompt As Boolean
            Get
                Return dlg.OverwritePrompt
            End Get
            Set(ByVal value As Boolean)
                dlg.OverwritePrompt = value
            End Set
        End Property
    End Class

    ' ---- Bars -------------------------------------------------------------------------------

    Public Class NTSBarManager
        Inherits BarManager
    End Class

    Public Class NTSBar
        Inherits Bar
        ''' <summary>Each item's caption becomes its tool tip.</summary>
        Public Sub NTSSetToolTip()
            For Each l As LinkPersistInfo In LinksPersistInfo
                If l.Item.ToolStripItem IsNot Nothing Then l.Item.ToolStripItem.ToolTipText = l.Item.Caption
            Next
        End Sub
    End Class

    ''' <summary>GlyphPath loads the item's image from a file when the file is there.</summary>
    Public Module NTSGlyph
        Friend Function LoadGlyph(ByVal strPath As String) As Image
            If strPath <> "" AndAlso IO.File.Exists(strPath) Then Return Image.FromFile(strPath)
            Return Nothing
        End Function
    End Module

    Public Class NTSBarButtonItem
        Inherits BarButtonItem
        Private strGlyphPath As String = ""
        Public Property GlyphPath As String
            Get
                Return strGlyphPath
            End Get
            Set(ByVal value As String)
                strGlyphPath = value
                Dim img As Image = LoadGlyph(value)
                If img IsNot Nothing Then Glyph = img
            End Set
        End Property
    End Class

    Public Class NTSBarSubItem
        Inherits BarSubItem
        Private strGlyphPath As String = ""
        Public Property GlyphPath As String
            Get
                Return strGlyphPath
            End Get
            Set(ByVal value As String)
                strGlyphPath = value
                Dim img As Image = LoadGlyph(value)
                If img IsNot Nothing Then Glyph = img
            End Set
        End Property
    End Class

    ''' <summary>A menu item; as a check box, each click toggles Checked and raises CheckedChanged.</summary>
    Public Class NTSBarMenuItem
        Inherits NTSBarButtonItem
        Public Event CheckedChanged As ItemClickEventHandler
        Public Property NTSIsCheckBox As Boolean
        Public Property Checked As Boolean

        Public Overrides Sub PerformClick()
            If Not Enabled Then Return
            If NTSIsCheckBox Then
                Checked = Not Checked
                RaiseEvent CheckedChanged(Me, New ItemClickEventArgs(Me))
            Else
                MyBase.PerformClick()
            End If
        End Sub
    End Class

    ' ---- Grid -------------------------------------------------------------------------------

    Public Class NTSGrid
        Inherits DevExpress.XtraGrid.GridControl
        Implements ISupportInitialize

        Public Sub New()
            AddHandler CellFormatting, AddressOf ColoraCella
            AddHandler CellFormatting, AddressOf TestoCombo
            AddHandler CurrentCellChanged, AddressOf CambioRiga
            AddHandler CellValueChanged, AddressOf CambioValore
            ' In this stub every data error the grid raises is swallowed. A WinForms DataGridView
            ' with no DataError handler shows an error dialog instead.
            AddHandler DataError, Sub(s, e) e.ThrowException = False
        End Sub

        Private ReadOnly Property View As NTSGridView
            Get
                Return CType(MainView, NTSGridView)
            End Get
        End Property

        Private nLastRow As Integer = -1
        Friend nRigaInAggiornamento As Integer = -1

        ''' <summary>The data row behind grid row n, Nothing when it has none.</summary>
        Friend Function RigaDati(ByVal n As Integer) As DataRowView
            Return TryCast(Rows(n).DataBoundItem, DataRowView)
        End Function

        ' While a row update runs, the grid's moves as its handlers reload the rows are no change of row.
        Private Sub CambioRiga(ByVal sender As Object, ByVal e As EventArgs)
            Dim nRow As Integer = View.FocusedRowHandle
            If nRow = nLastRow OrElse nRigaInAggiornamento >= 0 Then Return
            Dim nPrev As Integer = nLastRow
            nLastRow = nRow
            AggiornaRiga(nPrev)
            View.OnFocusedRowChanged(New DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs(nPrev, nRow))
        End Sub

        ' The focused row is announced again when the grid gets the focus, so that the handlers which
        ' act only for the focused grid see the row that the binding focused before the form showed.
        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            MyBase.OnEnter(e)
            If nLastRow >= 0 Then View.OnFocusedRowChanged(New DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs(nLastRow, nLastRow))
        End Sub

        Private Sub CambioValore(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            ' The value reaches the data row before the handlers see it, so the row counts as changed.
            Dim drv As DataRowView = RigaDati(e.RowIndex)
            If drv IsNot Nothing AndAlso drv.IsEdit Then drv.EndEdit()
            Dim oCol As DevExpress.XtraGrid.Columns.GridColumn = View.Columns.Find(Function(c) c.GridViewColumn Is Columns(e.ColumnIndex))
            View.OnCellValueChanged(New DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs(e.RowIndex, oCol, Rows(e.RowIndex).Cells(e.ColumnIndex).Value))
        End Sub

        ' A row left with changes raises BeforeRowUpdate, with that row current in the view while it
        ' runs; once the grid has moved, since its handlers may reload the rows.
        Private Sub AggiornaRiga(ByVal nRiga As Integer)
            If nRiga < 0 OrElse nRiga >= Rows.Count Then Return
            Dim drv As DataRowView = RigaDati(nRiga)
            If drv Is Nothing OrElse drv.Row.RowState <> DataRowState.Modified Then Return
            BeginInvoke(Sub()
                            nRigaInAggiornamento = nRiga
                            Try
                                View.OnBeforeRowUpdate(New DevExpress.XtraGrid.Views.Base.RowAllowEventArgs(nRiga))
                            Finally
                                nRigaInAggiornamento = -1
                            End Try
                        End Sub)
        End Sub

        ' Colours a cell from the row's backcolor_<column> value, where AddColumnBackColor asked for it.
        Private Sub ColoraCella(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse View Is Nothing Then Return
            Dim strCol As String = "backcolor_" & Columns(e.ColumnIndex).DataPropertyName
            If Not View.lstBackColor.Contains(strCol) Then Return
            Dim drv As DataRowView = RigaDati(e.RowIndex)
            If drv Is Nothing OrElse Not drv.Row.Table.Columns.Contains(strCol) Then Return
            Dim nColor As Integer = CLN__STD.NTSCInt(drv(strCol))
            If nColor <> -1 AndAlso nColor <> 0 Then e.CellStyle.BackColor = Color.FromArgb(nColor)
        End Sub

        ' A combo cell shows the text of its value.
        Private Sub TestoCombo(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse Not TypeOf Columns(e.ColumnIndex) Is DataGridViewComboBoxColumn Then Return
            Dim oCol As DataGridViewComboBoxColumn = CType(Columns(e.ColumnIndex), DataGridViewComboBoxColumn)
            Dim drs() As DataRow = CType(oCol.DataSource, DataTable).Select(oCol.ValueMember & " = " & CLN__STD.CStrSQL(e.Value))
            If drs.Length = 0 Then Return
            e.Value = drs(0)(oCol.DisplayMember)
            e.FormattingApplied = True
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class NTSGridView
        Inherits DevExpress.XtraGrid.Views.Grid.GridView
        Public Event NTSFocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Public Event NTSCellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs)
        Public Event NTSBeforeRowUpdate(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs)
        Friend ReadOnly lstBackColor As New List(Of String)
        Public Property NTSAllowInsert As Boolean
        Public Property NTSAllowDelete As Boolean
        Public Property NTSMenuContext As Object
        Public Property NTSCaption As String = ""

        Public Sub NTSSetParam(ByVal oMenu As CLE__MENU, ByVal strCaption As String)
            NTSCaption = strCaption
        End Sub

        ''' <summary>The cells of the column named after "backcolor_" take the colour held in that field.</summary>
        Public Sub AddColumnBackColor(ByVal strField As String)
            lstBackColor.Add(strField)
        End Sub

        Public Function NTSGetCurrentDataRow() As DataRow
            If GridControl Is Nothing OrElse GridControl.CurrentRow Is Nothing Then Return Nothing
            Dim gr As NTSGrid = CType(GridControl, NTSGrid)
            Dim drv As DataRowView = gr.RigaDati(If(gr.nRigaInAggiornamento >= 0, gr.nRigaInAggiornamento, gr.CurrentRow.Index))
            If drv Is Nothing Then Return Nothing
            Return drv.Row
        End Function

        Friend Sub OnFocusedRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
            RaiseEvent NTSFocusedRowChanged(Me, e)
        End Sub
        Friend Sub OnCellValueChanged(ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs)
            RaiseEvent NTSCellValueChanged(Me, e)
        End Sub
        Friend Sub OnBeforeRowUpdate(ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs)
            RaiseEvent NTSBeforeRowUpdate(Me, e)
        End Sub
    End Class

    ''' <summary>A grid column set up by NTSSetParam*: caption, format, combo or check values, and
    ''' Enabled, which makes it editable.</summary>
    Public Class NTSGridColumn
        Inherits DevExpress.XtraGrid.Columns.GridColumn
        Private bEnabled As Boolean = True
        Private dtCombo As DataTable
        Private strDisplay As String = ""
        Private strValue As String = ""
        Private strCheck As String = Nothing
        Private strUnCheck As String = Nothing

        Public Property Enabled As Boolean
            Get
                Return bEnabled
            End Get
            Set(ByVal value As Boolean)
                bEnabled = value
                Apply()
            End Set
        End Property

        Friend Overrides Function CreateColumn() As DataGridViewColumn
            If dtCombo IsNot Nothing Then
                Return New DataGridViewComboBoxColumn With {.DataSource = dtCombo, .DisplayMember = strDisplay, .ValueMember = strValue, .DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing}
            End If
            If strCheck IsNot Nothing Then
                Return New DataGridViewCheckBoxColumn With {.CellTemplate = New CheckCell, .TrueValue = strCheck, .FalseValue = strUnCheck, .IndeterminateValue = strUnCheck}
            End If
            Return MyBase.CreateColumn()
        End Function

        Protected Overrides Sub Apply()
            MyBase.Apply()
            If GridViewColumn IsNot Nothing Then GridViewColumn.ReadOnly = Not bEnabled
        End Sub

        ''' <summary>A check cell drawn ticked when its field holds the checked value ("S", "1").</summary>
        Private Class CheckCell
            Inherits DataGridViewCheckBoxCell
            Protected Overrides Function GetValue(ByVal rowIndex As Integer) As Object
                Dim o As Object = MyBase.GetValue(rowIndex)
                If TypeOf o Is String Then Return Equals(o, TrueValue)
                Return o
            End Function
        End Class

        Public Sub NTSSetParamSTR(ByVal oMenu As CLE__MENU, ByVal strCaption As String, ByVal nLen As Integer, Optional ByVal bAllowEmpty As Boolean = False)
            Caption = strCaption
        End Sub

        Public Sub NTSSetParamNUM(ByVal oMenu As CLE__MENU, ByVal strCaption As String, ByVal strFormat As String, ByVal nLen As Integer, Optional ByVal dMin As Decimal = 0, Optional ByVal dMax As Decimal = 0)
            Caption = strCaption
            DisplayFormat = If(strFormat = "0", "", strFormat)
        End Sub

        Public Sub NTSSetParamNUMTabe(ByVal oMenu As CLE__MENU, ByVal strCaption As String, ByVal nTabe As Integer)
            Caption = strCaption
        End Sub

        Public Sub NTSSetParamDATA(ByVal oMenu As CLE__MENU, ByVal strCaption As String, Optional ByVal bAllowEmpty As Boolean = True)
            Caption = strCaption
            DisplayFormat = "dd/MM/yyyy"
        End Sub

        Public Sub NTSSetParamCHK(ByVal oMenu As CLE__MENU, ByVal strCaption As String, ByVal strChecked As String, ByVal strUnChecked As String)
            Caption = strCaption
            strCheck = strChecked
            strUnCheck = strUnChecked
        End Sub

        Public Sub NTSSetParamCMB(ByVal oMenu As CLE__MENU, ByVal strCaption As String, ByVal dt As DataTable, ByVal strDisplayMember As String, ByVal strValueMember As String)
            Caption = strCaption
            dtCombo = dt
            strDisplay = strDisplayMember
            strValue = strValueMember
        End Sub
    End Class

End Namespace
