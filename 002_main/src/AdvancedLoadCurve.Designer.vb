<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AdvancedLoadCurve
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtFileName = New System.Windows.Forms.TextBox
        Me.btnBrowseFile = New System.Windows.Forms.Button
        Me.nudXcolumn = New System.Windows.Forms.NumericUpDown
        Me.LabelXcolumn = New System.Windows.Forms.Label
        Me.LabelYcoloumn = New System.Windows.Forms.Label
        Me.nudYcolumn = New System.Windows.Forms.NumericUpDown
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnLoad = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtTitle = New System.Windows.Forms.TextBox
        CType(Me.nudXcolumn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudYcolumn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(26, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "File:"
        '
        'txtFileName
        '
        Me.txtFileName.Location = New System.Drawing.Point(46, 12)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Size = New System.Drawing.Size(396, 20)
        Me.txtFileName.TabIndex = 1
        '
        'btnBrowseFile
        '
        Me.btnBrowseFile.Location = New System.Drawing.Point(17, 38)
        Me.btnBrowseFile.Name = "btnBrowseFile"
        Me.btnBrowseFile.Size = New System.Drawing.Size(75, 23)
        Me.btnBrowseFile.TabIndex = 2
        Me.btnBrowseFile.Text = "Browse"
        Me.btnBrowseFile.UseVisualStyleBackColor = True
        '
        'nudXcolumn
        '
        Me.nudXcolumn.Location = New System.Drawing.Point(104, 67)
        Me.nudXcolumn.Name = "nudXcolumn"
        Me.nudXcolumn.Size = New System.Drawing.Size(56, 20)
        Me.nudXcolumn.TabIndex = 3
        Me.nudXcolumn.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LabelXcolumn
        '
        Me.LabelXcolumn.AutoSize = True
        Me.LabelXcolumn.Location = New System.Drawing.Point(14, 74)
        Me.LabelXcolumn.Name = "LabelXcolumn"
        Me.LabelXcolumn.Size = New System.Drawing.Size(81, 13)
        Me.LabelXcolumn.TabIndex = 5
        Me.LabelXcolumn.Text = "X-Data Column:"
        '
        'LabelYcoloumn
        '
        Me.LabelYcoloumn.AutoSize = True
        Me.LabelYcoloumn.Location = New System.Drawing.Point(14, 95)
        Me.LabelYcoloumn.Name = "LabelYcoloumn"
        Me.LabelYcoloumn.Size = New System.Drawing.Size(81, 13)
        Me.LabelYcoloumn.TabIndex = 5
        Me.LabelYcoloumn.Text = "Y-Data Column:"
        '
        'nudYcolumn
        '
        Me.nudYcolumn.Location = New System.Drawing.Point(104, 93)
        Me.nudYcolumn.Name = "nudYcolumn"
        Me.nudYcolumn.Size = New System.Drawing.Size(56, 20)
        Me.nudYcolumn.TabIndex = 6
        Me.nudYcolumn.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(367, 95)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnLoad
        '
        Me.btnLoad.Location = New System.Drawing.Point(286, 95)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(75, 23)
        Me.btnLoad.TabIndex = 8
        Me.btnLoad.Text = "Load"
        Me.btnLoad.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(101, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(274, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Note: Column 0 corresponds to the row number in the file"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(180, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Title"
        '
        'txtTitle
        '
        Me.txtTitle.Location = New System.Drawing.Point(222, 67)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(220, 20)
        Me.txtTitle.TabIndex = 11
        '
        'AdvancedLoadCurve
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(454, 124)
        Me.Controls.Add(Me.txtTitle)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnLoad)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.nudYcolumn)
        Me.Controls.Add(Me.LabelYcoloumn)
        Me.Controls.Add(Me.LabelXcolumn)
        Me.Controls.Add(Me.nudXcolumn)
        Me.Controls.Add(Me.btnBrowseFile)
        Me.Controls.Add(Me.txtFileName)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "AdvancedLoadCurve"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Load Curve from File"
        CType(Me.nudXcolumn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudYcolumn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowseFile As System.Windows.Forms.Button
    Friend WithEvents nudXcolumn As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelXcolumn As System.Windows.Forms.Label
    Friend WithEvents LabelYcoloumn As System.Windows.Forms.Label
    Friend WithEvents nudYcolumn As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnLoad As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
End Class
