''' <summary>
''' Sets up an Infragistics UltraTree as a flat, two-column grid of Index and Value text cells when
''' the form is built, then rebuilds that tree and a second tree control with 100 rows on each
''' button click. Initialize must run before PopulateTrees, because cell values are stored against
''' the column objects it saves in IndexColumn and ValueColumn. Both trees draw their values from
''' one Random instance per click.
''' </summary>
Public Class MainForm

    ''' <summary>
    ''' Stays Nothing until Initialize adds the column; SetCellValue in PopulateTrees relies on it.
    ''' </summary>
    Private IndexColumn As Infragistics.Win.UltraWinTree.UltraTreeNodeColumn = Nothing
    Private ValueColumn As Infragistics.Win.UltraWinTree.UltraTreeNodeColumn = Nothing

    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Initialize()

    End Sub

    Private Sub Initialize()

        'INITIALIZE THE ULTRATREE SETTINGS.
        With uTree.ColumnSettings.RootColumnSet
            'Clear the existing columns
            .Columns.Clear()

            'File Structure Tree
            ''Display
            With uTree
                .DisplayStyle = Infragistics.Win.UltraWinTree.UltraTreeDisplayStyle.WindowsVista
                .ViewStyle = Infragistics.Win.UltraWinTree.ViewStyle.OutlookExpress

                .FullRowSelect = True
                .HideSelection = False
                ' A zero-size expansion indicator suits rows that are only added at root level, so
                ' nothing here expands.
                .ExpansionIndicatorSize = New Size(0, 0)
                .ScrollBounds = Infragistics.Win.UltraWinTree.ScrollBounds.ScrollToFill

                ''Column setting
                With .ColumnSettings
                    .BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Solid
                    .AutoFitColumns = Infragistics.Win.UltraWinTree.AutoFitColumns.ResizeAllColumns
                    .CellAppearance.BorderColor = System.Drawing.SystemColors.Control
                    .HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
                End With
            End With

            'INITIALIZE, THE INDEX COLUMN
            IndexColumn = .Columns.Add("Index")
            With IndexColumn
                .Text = "Index"
                .DataType = GetType(String)
                .LayoutInfo.PreferredCellSize = New System.Drawing.Size(CInt(Me.Width / 2), 0)
                .AllowSorting = Infragistics.Win.DefaultableBoolean.True
                .ShowSortIndicators = Infragistics.Win.DefaultableBoolean.True
                ' This replaces the half-form-width size set above, leaving a preferred cell
                ' height of 22 and a width of 0.
                .LayoutInfo.PreferredCellSize = New System.Drawing.Size(0, 22)
            End With

            'UltraTreeNode column, Value
            ValueColumn = .Columns.Add("Value")
            With ValueColumn
                .Text = "Value"
                .DataType = GetType(String)
                .LayoutInfo.PreferredCellSize = New System.Drawing.Size(CInt(Me.Width / 2), 0)
                .AllowSorting = Infragistics.Win.DefaultableBoolean.True
                .ShowSortIndicators = Infragistics.Win.DefaultableBoolean.True
                .LayoutInfo.PreferredCellSize = New System.Drawing.Size(0, 22)
            End With

        End With
    End Sub

    Private Sub PopulateTrees()
        Dim rnd As New Random()

        ' ULTRA TREE
        With uTree
            ' Painting stays suspended while the tree is cleared and refilled, so EndUpdate must
            ' follow.
            .BeginUpdate()
            .Nodes.Clear()

            For i As Integer = 0 To 99
                ' Each click clears and re-adds nodes with the keys "0" to "99".
                Dim node1 As Infragistics.Win.UltraWinTree.UltraTreeNode = uTree.Nodes.Add(i.ToString())
                ' D3 pads the index to three digits, so 7 becomes "007" and text sorting matches
                ' numeric order.
                node1.SetCellValue(IndexColumn, String.Format("{0:D3}", i))
                node1.SetCellValue(ValueColumn, rnd.NextDouble.ToString())
            Next

            .EndUpdate()
        End With

        With customTree
            .BeginUpdate()
            .Nodes.Clear()

            For i As Integer = 0 To 99
                ' The values come from the same generator, so they differ from the UltraTree's
                ' values.
                .AddNode(String.Format("{0:D3}", i), rnd.NextDouble.ToString())
            Next

            .EndUpdate()
        End With
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles Button1.Click
        Me.PopulateTrees()
    End Sub
End Class
