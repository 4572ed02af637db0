' Stand-in for the column, node and collection types of Infragistics.Win.UltraWinTree that UT calls.
Imports System.Collections.ObjectModel

Namespace Infragistics.Win.UltraWinTree

    Public Enum UltraTreeDisplayStyle
        WindowsVista
    End Enum

    Public Enum ViewStyle
        Grid
        OutlookExpress
    End Enum

    Public Enum AutoFitColumns
        None
        ResizeAllColumns
    End Enum

    Public Enum ScrollBounds
        ScrollToFill
    End Enum

    Public Class UltraTreeColumnSettings
        Public Property RootColumnSet As New UltraTreeColumnSet
        Public Property AutoFitColumns As AutoFitColumns
        ''' <summary>
        ''' BorderStyleCell, CellAppearance and HeaderStyle are only stored in this stub, whereas
        ''' the Infragistics tree draws its cells and headers with them.
        ''' </summary>
        Public Property BorderStyleCell As UIElementBorderStyle
        Public Property CellAppearance As New Appearance
        Public Property HeaderStyle As HeaderStyle
    End Class

    Public Class UltraTreeColumnSet
        Public ReadOnly Property Columns As New UltraTreeNodeColumnsCollection
    End Class

    Public Class UltraTreeNodeColumnsCollection
        Inherits Collection(Of UltraTreeNodeColumn)

        Public Overloads Function Add(ByVal key As String) As UltraTreeNodeColumn
            Dim column As New UltraTreeNodeColumn With {.Key = key}
            Add(column)
            Return column
        End Function

        Default Public Overloads ReadOnly Property Item(ByVal key As String) As UltraTreeNodeColumn
            Get
                Return Me.First(Function(column) column.Key = key)
            End Get
        End Property
    End Class

    Public Class UltraTreeNodeColumn
        Private _text As String

        Public Property Key As String
        Public Property DataType As Type
        Public Property AllowSorting As DefaultableBoolean
        Public Property ShowSortIndicators As DefaultableBoolean
        Public ReadOnly Property LayoutInfo As New UltraTreeNodeColumnLayoutInfo

        ' A column without a text of its own shows its key in the header.
        Public Property Text As String
            Get
                Return If(String.IsNullOrEmpty(_text), Key, _text)
            End Get
            Set(ByVal value As String)
                _text = value
            End Set
        End Property
    End Class

    Public Class UltraTreeNodeColumnLayoutInfo
        Public Property PreferredCellSize As Size
    End Class

    ''' <summary>
    ''' Nodes in this stub have no child Nodes collection, so every node is a top-level row, unlike
    ''' Infragistics, where each UltraTreeNode can hold children.
    ''' </summary>
    Public Class UltraTreeNode
        Private ReadOnly _cells As New Dictionary(Of UltraTreeNodeColumn, Object)
        Friend Tree As UltraTree

        ' The program never looks a node up by its key, so the stand-in keeps none.
        Public Sub New(ByVal key As String)
        End Sub

        Public Sub SetCellValue(ByVal column As UltraTreeNodeColumn, ByVal value As Object)
            _cells(column) = value
            If Tree IsNot Nothing Then Tree.Sync()
        End Sub

        Friend Function GetText(ByVal column As UltraTreeNodeColumn) As String
            Dim value As Object = Nothing
            Return If(_cells.TryGetValue(column, value) AndAlso value IsNot Nothing, value.ToString(), "")
        End Function
    End Class

    Public Class UltraTreeNodesCollection
        Inherits Collection(Of UltraTreeNode)

        Private ReadOnly _tree As UltraTree

        Friend Sub New(ByVal tree As UltraTree)
            _tree = tree
        End Sub

        Public Overloads Function Add(ByVal key As String) As UltraTreeNode
            Dim node As New UltraTreeNode(key)
            Add(node)
            Return node
        End Function

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As UltraTreeNode)
            item.Tree = _tree
            MyBase.InsertItem(index, item)
            _tree.Sync()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _tree.Sync()
        End Sub
    End Class

End Namespace
