<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTreeColumnSet1 As Infragistics.Win.UltraWinTree.UltraTreeColumnSet = New Infragistics.Win.UltraWinTree.UltraTreeColumnSet
        Dim UltraTreeNodeColumn1 As Infragistics.Win.UltraWinTree.UltraTreeNodeColumn = New Infragistics.Win.UltraWinTree.UltraTreeNodeColumn
        Dim UltraTreeNodeColumn2 As Infragistics.Win.UltraWinTree.UltraTreeNodeColumn = New Infragistics.Win.UltraWinTree.UltraTreeNodeColumn
        Me.uTree = New Infragistics.Win.UltraWinTree.UltraTree
        Me.Button1 = New System.Windows.Forms.Button
        Me.customTree = New UT.CustomizedUltraTree(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        CType(Me.uTree, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.customTree, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'uTree
        '
        Me.uTree.Location = New System.Drawing.Point(12, 90)
        Me.uTree.Name = "uTree"
        Me.uTree.Size = New System.Drawing.Size(305, 272)
        Me.uTree.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(616, 49)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Populate"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'customTree
        '
        Me.customTree.ColumnSettings.AutoFitColumns = Infragistics.Win.UltraWinTree.AutoFitColumns.ResizeAllColumns
        Me.customTree.ColumnSettings.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance1.BorderColor = System.Drawing.SystemColors.Control
        Me.customTree.ColumnSettings.CellAppearance = Appearance1
        Me.customTree.ColumnSettings.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        UltraTreeNodeColumn1.AllowSorting = Infragistics.Win.DefaultableBoolean.[True]
        UltraTreeNodeColumn1.DataType = GetType(String)
        UltraTreeNodeColumn1.Key = "Index"
        UltraTreeNodeColumn1.LayoutInfo.PreferredCellSize = New System.Drawing.Size(0, 22)
        UltraTreeNodeColumn1.ShowSortIndicators = Infragistics.Win.DefaultableBoolean.[True]
        UltraTreeNodeColumn1.Text = "Index"
        UltraTreeNodeColumn2.AllowSorting = Infragistics.Win.DefaultableBoolean.[True]
        UltraTreeNodeColumn2.DataType = GetType(String)
        UltraTreeNodeColumn2.Key = "Value"
        UltraTreeNodeColumn2.LayoutInfo.PreferredCellSize = New System.Drawing.Size(0, 22)
        UltraTreeNodeColumn2.ShowSortIndicators = Infragistics.Win.DefaultableBoolean.[True]
        UltraTreeNodeColumn2.Text = "Value"
        UltraTreeColumnSet1.Columns.Add(UltraTreeNodeColumn1)
        UltraTreeColumnSet1.Columns.Add(UltraTreeNodeColumn2)
        Me.customTree.ColumnSettings.RootColumnSet = UltraTreeColumnSet1
        Me.customTree.DisplayStyle = Infragistics.Win.UltraWinTree.UltraTreeDisplayStyle.WindowsVista
        Me.customTree.ExpansionIndicatorSize = New System.Drawing.Size(0, 0)
        Me.customTree.FullRowSelect = True
        Me.customTree.HideSelection = False
        Me.customTree.Location = New System.Drawing.Point(323, 90)
        Me.customTree.Name = "customTree"
        Me.customTree.ScrollBounds = Infragistics.Win.UltraWinTree.ScrollBounds.ScrollToFill
        Me.customTree.Size = New System.Drawing.Size(305, 270)
        Me.customTree.TabIndex = 2
        Me.customTree.ViewStyle = Infragistics.Win.UltraWinTree.ViewStyle.OutlookExpress
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 71)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "UltraTree"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(320, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(129, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Custom UltraTree"
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(649, 372)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.customTree)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.uTree)
        Me.Name = "MainForm"
        Me.Text = "Form1"
        CType(Me.uTree, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.customTree, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents uTree As Infragistics.Win.UltraWinTree.UltraTree
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents customTree As CustomizedUltraTree
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label

End Class
