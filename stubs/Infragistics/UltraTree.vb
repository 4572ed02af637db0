' Stand-in for the Infragistics UltraTree control: a ListView in Details view hosted inside shows the
' columns of ColumnSettings.RootColumnSet as headers and one row per node, and a header click sorts.
Imports System.ComponentModel

Namespace Infragistics.Win.UltraWinTree

    Public Class UltraTree
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly _view As New ListView With {.View = View.Details, .VirtualMode = True, .Dock = DockStyle.Fill}
        Private _rows As New List(Of UltraTreeNode)
        Private _updating As Integer
        Private _sortColumn As UltraTreeNodeColumn
        Private _descending As Boolean

        Public ReadOnly Property ColumnSettings As New UltraTreeColumnSettings
        Public ReadOnly Property Nodes As UltraTreeNodesCollection
        ''' <summary>
        ''' In this stub DisplayStyle, ViewStyle, ExpansionIndicatorSize and ScrollBounds are only
        ''' stored and change nothing on screen, unlike the Infragistics UltraTree, where they set
        ''' the control's look and layout.
        ''' </summary>
        Public Property DisplayStyle As UltraTreeDisplayStyle
        Public Property ViewStyle As ViewStyle
        Public Property ExpansionIndicatorSize As Size
        Public Property ScrollBounds As ScrollBounds

        Public Sub New()
            Nodes = New UltraTreeNodesCollection(Me)
            AddHandler _view.RetrieveVirtualItem, AddressOf RetrieveRow
            AddHandler _view.ColumnClick, AddressOf SortByColumn
            AddHandler _view.SizeChanged, Sub() Sync()
            Controls.Add(_view)
        End Sub

        Public Property FullRowSelect As Boolean
            Get
                Return _view.FullRowSelect
            End Get
            Set(ByVal value As Boolean)
                _view.FullRowSelect = value
            End Set
        End Property

        Public Property HideSelection As Boolean
            Get
                Return _view.HideSelection
            End Get
            Set(ByVal value As Boolean)
                _view.HideSelection = value
            End Set
        End Property

        ' Until the matching EndUpdate, changes are gathered and shown together.
        Public Sub BeginUpdate()
            _updating += 1
        End Sub

        Public Sub EndUpdate()
            _updating -= 1
            Sync()
        End Sub

        Private Sub BeginInit() Implements ISupportInitialize.BeginInit
            BeginUpdate()
        End Sub

        Private Sub EndInit() Implements ISupportInitialize.EndInit
            EndUpdate()
        End Sub

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            Sync()
        End Sub

        ' Shows the current columns and nodes, in the order of the sort column when there is one.
        Friend Sub Sync()
            If _updating > 0 Then Return
            Dim columns As UltraTreeNodeColumnsCollection = ColumnSettings.RootColumnSet.Columns
            If _view.Columns.Count <> columns.Count Then
                _view.Columns.Clear()
                For Each column As UltraTreeNodeColumn In columns
                    _view.Columns.Add("")
                Next
            End If
            For i As Integer = 0 To columns.Count - 1
                Dim column As UltraTreeNodeColumn = columns(i)
                Dim header As ColumnHeader = _view.Columns(i)
                header.Text = column.Text
                If column Is _sortColumn AndAlso column.ShowSortIndicators = DefaultableBoolean.True Then
                    header.Text &= If(_descending, " ▼", " ▲")
                End If
                If ColumnSettings.AutoFitColumns = AutoFitColumns.ResizeAllColumns Then
                    header.Width = Math.Max(0, _view.ClientSize.Width - SystemInformation.VerticalScrollBarWidth) \ columns.Count
                ElseIf column.LayoutInfo.PreferredCellSize.Width > 0 Then
                    header.Width = column.LayoutInfo.PreferredCellSize.Width
                End If
            Next
            _rows = Nodes.ToList()
            If _sortColumn IsNot Nothing Then
                Dim byText As Func(Of UltraTreeNode, String) = Function(node) node.GetText(_sortColumn)
                _rows = If(_descending, _rows.OrderByDescending(byText, StringComparer.Ordinal),
                                        _rows.OrderBy(byText, StringComparer.Ordinal)).ToList()
            End If
            _view.VirtualListSize = _rows.Count
            _view.Invalidate()
        End Sub

        Private Sub RetrieveRow(ByVal sender As Object, ByVal e As RetrieveVirtualItemEventArgs)
            Dim node As UltraTreeNode = _rows(e.ItemIndex)
            e.Item = New ListViewItem(ColumnSettings.RootColumnSet.Columns.Select(Function(column) node.GetText(column)).ToArray())
        End Sub

        ' The first click on a header sorts ascending, the next one on the same header descending.
        Private Sub SortByColumn(ByVal sender As Object, ByVal e As ColumnClickEventArgs)
            Dim column As UltraTreeNodeColumn = ColumnSettings.RootColumnSet.Columns(e.Column)
            If column.AllowSorting <> DefaultableBoolean.True Then Return
            _descending = column Is _sortColumn AndAlso Not _descending
            _sortColumn = column
            Sync()
        End Sub

    End Class

End Namespace
