Public Class Form1

    Private nameColumn As Infragistics.Win.UltraWinTree.UltraTreeNodeColumn = Nothing
    Private valueColumn As Infragistics.Win.UltraWinTree.UltraTreeNodeColumn = Nothing

    'This application simply creates an usc tree with the names, 
    'populates the tree with a hundred random numbers and then sorts the Names.
    '
    '1. Run the app - click on the populate data button - you will notice that no scroll exists
    '
    '2. Click on the Name column and sort - the scroll correctly appears

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        InitializeTree()
    End Sub

    ''' <summary>
    ''' Must run after InitializeComponent, because ut is created there.
    ''' </summary>
    Private Sub InitializeTree()
        'create "vector like" reference to the available columns for the tree

        Dim columns As Infragistics.Win.UltraWinTree.UltraTreeColumnSet = ut.ColumnSettings.RootColumnSet
        'clear out any junk
        columns.Columns.Clear()


        'sets tree to display columns headers (see the designer, the free style likely has to be set there as well)
        With ut
            .DisplayStyle = Infragistics.Win.UltraWinTree.UltraTreeDisplayStyle.WindowsVista
            .ViewStyle = Infragistics.Win.UltraWinTree.ViewStyle.OutlookExpress
            With .ColumnSettings
                'define the borders
                .BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
                'auto fit columns
                .AutoFitColumns = Infragistics.Win.UltraWinTree.AutoFitColumns.None
            End With
        End With

        'create the name column
        nameColumn = columns.Columns.Add("Name")
        ' The width is taken from the form, not the tree, so the two halves together are wider
        ' than the tree's 305 pixels.
        With nameColumn
            .DataType = GetType(System.String)
            'set it for half the width
            .LayoutInfo.PreferredCellSize = New System.Drawing.Size((Me.Width / 2), 0)
            '(note: you may want to acquire the column header style object of one
            '       of the existing column and assign it to this column)
            'allow sorting 
            .AllowSorting = Infragistics.Win.DefaultableBoolean.True
            .ShowSortIndicators = Infragistics.Win.DefaultableBoolean.True
        End With

        'create the value column
        valueColumn = columns.Columns.Add("Value")
        With valueColumn
            .DataType = GetType(System.String)
            'set it for half the width
            .LayoutInfo.PreferredCellSize = New System.Drawing.Size((Me.Width / 2), 0)
            '(note: you may want to acquire the column header style object of one
            '       of the existing column and assign it to this column)
            'allow sorting 
            .AllowSorting = Infragistics.Win.DefaultableBoolean.True
            .ShowSortIndicators = Infragistics.Win.DefaultableBoolean.True
        End With

    End Sub

    ''' <summary>
    ''' Clearing first keeps the keys "0" to "99" unique across repeated clicks.
    ''' </summary>
    Private Sub PopulateTree()
        'clear all existing nodes, and repopulate
        ut.Nodes.Clear()

        ' Created once, outside the loop, so all hundred values come from one sequence.
        Dim random As New System.Random

        ' Zero padding to three digits makes the names sort in numeric order as text: 7 becomes
        ' "007" and comes before "010".
        For d As Integer = 0 To 99
            Dim oNode As Infragistics.Win.UltraWinTree.UltraTreeNode = ut.Nodes.Add(d.ToString)
            oNode.SetCellValue(nameColumn, System.String.Format("{0:D3}", d))
            ' The column type is String, so sorting by Value compares text; NextDouble gives
            ' values from 0 up to, but not including, 1.
            oNode.SetCellValue(valueColumn, random.NextDouble.ToString)
        Next
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        PopulateTree()
    End Sub
End Class
