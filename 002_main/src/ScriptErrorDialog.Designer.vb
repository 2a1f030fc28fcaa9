<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ScriptErrorDialog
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblErrorType = New System.Windows.Forms.Label
        Me.txtErrorLine = New System.Windows.Forms.TextBox
        Me.lblHint = New System.Windows.Forms.Label
        Me.btnRetry = New System.Windows.Forms.Button
        Me.btnSkip = New System.Windows.Forms.Button
        Me.btnAbort = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblErrorType
        '
        Me.lblErrorType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorType.Location = New System.Drawing.Point(12, 9)
        Me.lblErrorType.Name = "lblErrorType"
        Me.lblErrorType.Size = New System.Drawing.Size(460, 32)
        Me.lblErrorType.TabIndex = 0
        Me.lblErrorType.Text = "Error in line 0:"
        '
        'txtErrorLine
        '
        Me.txtErrorLine.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtErrorLine.Location = New System.Drawing.Point(12, 44)
        Me.txtErrorLine.Multiline = True
        Me.txtErrorLine.Name = "txtErrorLine"
        Me.txtErrorLine.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtErrorLine.Size = New System.Drawing.Size(460, 60)
        Me.txtErrorLine.TabIndex = 1
        '
        'lblHint
        '
        Me.lblHint.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHint.Location = New System.Drawing.Point(12, 108)
        Me.lblHint.Name = "lblHint"
        Me.lblHint.Size = New System.Drawing.Size(460, 18)
        Me.lblHint.TabIndex = 5
        Me.lblHint.Text = "Correct the line and retry it, skip it, or abort the script."
        '
        'btnRetry
        '
        Me.btnRetry.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRetry.DialogResult = System.Windows.Forms.DialogResult.Retry
        Me.btnRetry.Location = New System.Drawing.Point(235, 130)
        Me.btnRetry.Name = "btnRetry"
        Me.btnRetry.Size = New System.Drawing.Size(75, 23)
        Me.btnRetry.TabIndex = 2
        Me.btnRetry.Text = "Retry"
        Me.btnRetry.UseVisualStyleBackColor = True
        '
        'btnSkip
        '
        Me.btnSkip.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSkip.DialogResult = System.Windows.Forms.DialogResult.Ignore
        Me.btnSkip.Location = New System.Drawing.Point(316, 130)
        Me.btnSkip.Name = "btnSkip"
        Me.btnSkip.Size = New System.Drawing.Size(75, 23)
        Me.btnSkip.TabIndex = 3
        Me.btnSkip.Text = "Skip"
        Me.btnSkip.UseVisualStyleBackColor = True
        '
        'btnAbort
        '
        Me.btnAbort.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAbort.DialogResult = System.Windows.Forms.DialogResult.Abort
        Me.btnAbort.Location = New System.Drawing.Point(397, 130)
        Me.btnAbort.Name = "btnAbort"
        Me.btnAbort.Size = New System.Drawing.Size(75, 23)
        Me.btnAbort.TabIndex = 4
        Me.btnAbort.Text = "Abort"
        Me.btnAbort.UseVisualStyleBackColor = True
        '
        'ScriptErrorDialog
        '
        Me.AcceptButton = Me.btnRetry
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnSkip
        Me.ClientSize = New System.Drawing.Size(484, 162)
        Me.Controls.Add(Me.lblErrorType)
        Me.Controls.Add(Me.txtErrorLine)
        Me.Controls.Add(Me.lblHint)
        Me.Controls.Add(Me.btnRetry)
        Me.Controls.Add(Me.btnSkip)
        Me.Controls.Add(Me.btnAbort)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(400, 190)
        Me.Name = "ScriptErrorDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Script error"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblErrorType As System.Windows.Forms.Label
    Friend WithEvents txtErrorLine As System.Windows.Forms.TextBox
    Friend WithEvents lblHint As System.Windows.Forms.Label
    Friend WithEvents btnRetry As System.Windows.Forms.Button
    Friend WithEvents btnSkip As System.Windows.Forms.Button
    Friend WithEvents btnAbort As System.Windows.Forms.Button
End Class
