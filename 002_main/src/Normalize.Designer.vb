<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Normalize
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
        Me.txtXpoint1 = New System.Windows.Forms.TextBox
        Me.txtXpoint2 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.cmbYtarget1 = New System.Windows.Forms.ComboBox
        Me.cmbYtarget2 = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'txtXpoint1
        '
        Me.txtXpoint1.Location = New System.Drawing.Point(82, 12)
        Me.txtXpoint1.Name = "txtXpoint1"
        Me.txtXpoint1.Size = New System.Drawing.Size(100, 20)
        Me.txtXpoint1.TabIndex = 6
        '
        'txtXpoint2
        '
        Me.txtXpoint2.Location = New System.Drawing.Point(82, 64)
        Me.txtXpoint2.Name = "txtXpoint2"
        Me.txtXpoint2.Size = New System.Drawing.Size(100, 20)
        Me.txtXpoint2.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 41)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Y-Target 1"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(22, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "X-Point 1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 93)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Y-Target 2"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(22, 67)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "X-Point 2"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(26, 141)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 14
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(107, 141)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 15
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'cmbYtarget1
        '
        Me.cmbYtarget1.FormattingEnabled = True
        Me.cmbYtarget1.Items.AddRange(New Object() {"0.0", "1.0"})
        Me.cmbYtarget1.Location = New System.Drawing.Point(82, 38)
        Me.cmbYtarget1.Name = "cmbYtarget1"
        Me.cmbYtarget1.Size = New System.Drawing.Size(100, 21)
        Me.cmbYtarget1.TabIndex = 18
        '
        'cmbYtarget2
        '
        Me.cmbYtarget2.FormattingEnabled = True
        Me.cmbYtarget2.Items.AddRange(New Object() {"0.0", "1.0"})
        Me.cmbYtarget2.Location = New System.Drawing.Point(82, 93)
        Me.cmbYtarget2.Name = "cmbYtarget2"
        Me.cmbYtarget2.Size = New System.Drawing.Size(100, 21)
        Me.cmbYtarget2.TabIndex = 19
        '
        'Normalize
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(194, 176)
        Me.Controls.Add(Me.cmbYtarget2)
        Me.Controls.Add(Me.cmbYtarget1)
        Me.Controls.Add(Me.txtXpoint1)
        Me.Controls.Add(Me.txtXpoint2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Normalize"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Normalize"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtXpoint1 As System.Windows.Forms.TextBox
    Friend WithEvents txtXpoint2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents cmbYtarget1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbYtarget2 As System.Windows.Forms.ComboBox
End Class
