' Sets up a grid-style tree with two string columns, Index and Value, and adds rows to it through
' AddNode. The parameterless constructor creates the component container and then builds the
' columns. The container constructor chains to it before it registers itself. AddNode needs
' Initialize to have run, because it looks up both columns by their keys.
Imports System.ComponentModel

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinTree

Public Class CustomizedUltraTree
    Inherits UltraTree

    ''' <summary>
    ''' Created in InitializeComponent and disposed in Dispose only when disposing is true.
    ''' </summary>
    Private components As IContainer
    Private _IndexColumn As UltraTreeNodeColumn = Nothing
    Private _ValueColumn As UltraTreeNodeColumn = Nothing

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal container As IContainer)
        ' The columns are built before the control is added to the container.
        MyClass.New()
        If (container IsNot Nothing) Then
            container.Add(Me)
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base control is disposed even if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
    End Sub

    Public Sub New()
        InitializeComponent()
        Initialize()
    End Sub

    Private Sub Initialize()
        Dim rootColumnSet As UltraTreeColumnSet = ColumnSettings.RootColumnSet
        ' Emptying the set first means the two columns added below are its only ones.
        rootColumnSet.Columns.Clear()

        With Me
            .DisplayStyle = UltraTreeDisplayStyle.WindowsVista
            .ViewStyle = ViewStyle.Grid
            .FullRowSelect = True
            .HideSelection = False
            .ExpansionIndicatorSize = New Size(0, 0)
            .ScrollBounds = Infragistics.Win.UltraWinTree.ScrollBounds.ScrollToFill

            With .ColumnSettings
                .BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Solid
                .AutoFitColumns = AutoFitColumns.ResizeAllColumns
                .CellAppearance.BorderColor = SystemColors.Control
                .HeaderStyle = HeaderStyle.XPThemed
            End With
        End With

        ' AddNode finds its columns by these fields' keys in the root column set the tree holds then,
        ' since a designer may put a new set in place of this one.
        _IndexColumn = rootColumnSet.Columns.Add("Index")
        With _IndexColumn
            .Text = "Index"
            .DataType = GetType(System.String)
            ' A width of 151 gives CInt(75.5), which rounds to 76. A later assignment in this
            ' block replaces this size with width 0 and height 22.
            .LayoutInfo.PreferredCellSize = New Size(CInt(Me.Width / 2), 0)
            .AllowSorting = DefaultableBoolean.True
            .ShowSortIndicators = DefaultableBoolean.True
            .LayoutInfo.PreferredCellSize = New Size(0, 22)
        End With

        _ValueColumn = rootColumnSet.Columns.Add("Value")
        With _ValueColumn
            .Text = "Value"
            .DataType = GetType(System.String)
            .LayoutInfo.PreferredCellSize = New Size(CInt(Me.Width / 2), 0)
            .AllowSorting = DefaultableBoolean.True
            .ShowSortIndicators = DefaultableBoolean.True
            .LayoutInfo.PreferredCellSize = New Size(0, 22)
        End With
    End Sub

    Public Sub AddNode(ByVal index As String, ByVal value As String)
        ' The index text is also the node's key, and each node is added at the top level.
        Dim n As New UltraTreeNode(index)
        MyBase.Nodes.Add(n)
        n.SetCellValue(ColumnSettings.RootColumnSet.Columns(_IndexColumn.Key), index)
        n.SetCellValue(ColumnSettings.RootColumnSet.Columns(_ValueColumn.Key), value)
    End Sub

End Class
