Imports System.Reflection
Imports Infragistics.Win.UltraWinTree
Imports UT
Imports Xunit

' One test a job of ../shared/JOBS.md, reading what the trees show: the rows and headers of the
' ListView that the tree stand-in hosts.
Public Class JobTests

    <Fact>
    Public Sub StartShowsMainFormWithEmptyTreesAndClosingEndsTheProgram()
        Dim shown As Form = Nothing
        Dim texts, shownHeaders As New List(Of String)
        Dim rowCount As Integer
        ' A WinForms Timer ticks on the message loop that Run starts, so the handler sees the
        ' shown form. It stops itself first so it fires once. Run blocks until that loop ends, and
        ' the test only goes on after the handler has closed the form.
        Dim timer As New Timer With {.Interval = 200, .Enabled = True}
        AddHandler timer.Tick, Sub()
                                   timer.Stop()
                                   shown = Application.OpenForms(0)
                                   ' The Text of each top-level control is taken in Controls
                                   ' order, so the expected list fixes both the order and the
                                   ' count of five controls.
                                   texts.AddRange(shown.Controls.Cast(Of Control).Select(Function(c) c.Text))
                                   For Each tree In shown.Controls.OfType(Of UltraTree)
                                       shownHeaders.AddRange(Headers(tree))
                                       rowCount += Rows(tree).Items.Count
                                   Next
                                   shown.Close()
                               End Sub
        Call New UT.My.MyApplication().Run(New String() {})
        timer.Dispose()
        Assert.IsType(Of MainForm)(shown)
        Assert.Equal("Form1", shown.Text)
        Assert.Equal({"Custom UltraTree", "UltraTree", "", "Populate", ""}, texts)
        Assert.Equal({"Index", "Value", "Index", "Value"}, shownHeaders)
        Assert.Equal(0, rowCount)
        Assert.True(shown.IsDisposed)
    End Sub

    <Fact>
    Public Sub PopulateFillsBothTreesAndASecondClickReplacesTheRows()
        Using form As New MainForm
            form.Show()
            form.Button1.PerformClick()
            Dim plain = Cells(form.uTree, 1)
            For Each tree As UltraTree In {form.uTree, form.customTree}
                ' "D3" pads each index to three digits, for example 7 gives "007". Matching the
                ' whole range in order shows the rows keep insertion order while no header has
                ' been clicked.
                Assert.Equal(Enumerable.Range(0, 100).Select(Function(i) i.ToString("D3")), Cells(tree, 0))
                Assert.All(Cells(tree, 1), Sub(value) Assert.True(CDbl(value) >= 0 AndAlso CDbl(value) < 1))
            Next
            Assert.NotEqual(plain, Cells(form.customTree, 1))

            form.Button1.PerformClick()
            ' After a second click a count of 100 rather than 200 shows the old rows were cleared
            ' before the refill.
            Assert.Equal(100, Rows(form.uTree).Items.Count)
            Assert.Equal(100, Rows(form.customTree).Items.Count)
            Assert.NotEqual(plain, Cells(form.uTree, 1))
        End Using
    End Sub

    <Fact>
    Public Sub HeaderClickSortsAscendingThenDescending()
        Using form As New MainForm
            form.Show()
            form.Button1.PerformClick()
            For Each tree As UltraTree In {form.uTree, form.customTree}
                ClickHeader(tree, 1)
                ' The check sorts with StringComparer.Ordinal, the same comparer Sync uses. "0.5"
                ' thus sorts before "0.25" descending by character codes, not by number.
                Assert.Equal(Cells(tree, 1).OrderBy(Function(v) v, StringComparer.Ordinal), Cells(tree, 1))
                Assert.Equal("Value ▲", Headers(tree)(1))
                ' A second click on the same header flips _descending, so the rows reverse and the
                ' arrow turns to ▼.
                ClickHeader(tree, 1)
                Assert.Equal(Cells(tree, 1).OrderByDescending(Function(v) v, StringComparer.Ordinal), Cells(tree, 1))
                Assert.Equal("Value ▼", Headers(tree)(1))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub Form1PopulateTreeFillsNamesAndValues()
        Using form As New Form1
            form.Show()
            form.Button1.PerformClick()
            Assert.Equal({"Name", "Value"}, Headers(form.ut))
            Assert.Equal(Enumerable.Range(0, 100).Select(Function(i) i.ToString("D3")), Cells(form.ut, 0))
            Assert.All(Cells(form.ut, 1), Sub(value) Assert.True(CDbl(value) >= 0 AndAlso CDbl(value) < 1))
        End Using
    End Sub

    <Fact>
    Public Sub CustomizedUltraTreeAddNodeShowsIndexAndValue()
        Using tree As New CustomizedUltraTree
            ' CreateControl runs OnCreateControl, whose Sync builds the header columns before any
            ' node is added.
            tree.CreateControl()
            tree.AddNode("7", "0.5")
            tree.AddNode("8", "0.25")
            Assert.Equal({"Index", "Value"}, Headers(tree))
            Assert.Equal({"7", "8"}, Cells(tree, 0))
            Assert.Equal({"0.5", "0.25"}, Cells(tree, 1))
        End Using
    End Sub

    ' ResizeAllColumns shares the tree's width; Form1's half-form columns overflow its tree.
    <Fact>
    Public Sub ColumnWidthsFollowAutoFit()
        Using form As New MainForm
            form.Show()
            Dim widths = Rows(form.uTree).Columns.Cast(Of ColumnHeader).Select(Function(c) c.Width).ToList()
            ' With ResizeAllColumns each width is (client width − scrollbar width) \ 2. For
            ' example a 400-pixel client width and a 17-pixel scrollbar give 191 for each column
            ' and a sum of 382.
            Assert.Equal(widths(0), widths(1))
            ' The sum falls short of the tree's width only by the scrollbar, the border and the
            ' remainder of the integer division, which stay under 40 pixels.
            Assert.InRange(widths.Sum(), form.uTree.Width - 40, form.uTree.Width)
        End Using
        Using form As New Form1
            form.Show()
            Dim widths = Rows(form.ut).Columns.Cast(Of ColumnHeader).Select(Function(c) c.Width)
            ' Here each header takes its column's PreferredCellSize width, which must be half the
            ' form's width. Two such columns add up to about the form's width and so exceed the
            ' narrower tree.
            Assert.All(widths, Sub(width) Assert.Equal(form.Width \ 2, width))
            Assert.True(widths.Sum() > form.ut.Width)
        End Using
    End Sub

    Private Shared Function Rows(ByVal tree As UltraTree) As ListView
        ' The hosted ListView is the first child, added in the UltraTree constructor.
        Return CType(tree.Controls(0), ListView)
    End Function

    Private Shared Function Headers(ByVal tree As UltraTree) As String()
        Return Rows(tree).Columns.Cast(Of ColumnHeader).Select(Function(c) c.Text).ToArray()
    End Function

    Private Shared Function Cells(ByVal tree As UltraTree, ByVal column As Integer) As String()
        Dim view As ListView = Rows(tree)
        ' In virtual mode each Items(i) read raises RetrieveVirtualItem, so the row is rebuilt
        ' from the tree's current order. SubItems(0) is the item's own text.
        Return Enumerable.Range(0, view.Items.Count).Select(Function(i) view.Items(i).SubItems(column).Text).ToArray()
    End Function

    ' A user's click reaches the header through the ListView's own protected OnColumnClick.
    Private Shared Sub ClickHeader(ByVal tree As UltraTree, ByVal column As Integer)
        ' Invoking the protected method raises ColumnClick, which reaches SortByColumn just as a
        ' mouse click on the header would.
        GetType(ListView).GetMethod("OnColumnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Rows(tree), {New ColumnClickEventArgs(column)})
    End Sub

End Class
