<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.ut = New Infragistics.Win.UltraWinTree.UltraTree()
        Me.Button1 = New System.Windows.Forms.Button()
        CType(Me.ut, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ut
        '
        Me.ut.Location = New System.Drawing.Point(12, 12)
        Me.ut.Name = "ut"
        Me.ut.Size = New System.Drawing.Size(305, 295)
        Me.ut.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(323, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(107, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "PopulateTree"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(443, 319)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ut)
        Me.Name = "Form1"
        Me.Text = "Form1"
        CType(Me.ut, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ut As Infragistics.Win.UltraWinTree.UltraTree
    Friend WithEvents Button1 As System.Windows.Forms.Button

End Class
