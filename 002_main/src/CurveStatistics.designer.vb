<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CurveStatistics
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtSampleCount = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtXmin = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtXmax = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtYmin = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtYmax = New System.Windows.Forms.TextBox
        Me.btnOk = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtYmean = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtYstdv = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtYRMS = New System.Windows.Forms.TextBox
        Me.txtYPAR = New System.Windows.Forms.TextBox
        Me.txtDummy = New System.Windows.Forms.TextBox
        Me.txtSweeps = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.ckbEng = New System.Windows.Forms.CheckBox
        Me.cmbDigits = New System.Windows.Forms.ComboBox
        Me.lblDigits = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(102, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Name"
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.SystemColors.Window
        Me.txtName.Location = New System.Drawing.Point(143, 12)
        Me.txtName.Name = "txtName"
        Me.txtName.ReadOnly = True
        Me.txtName.Size = New System.Drawing.Size(163, 20)
        Me.txtName.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(38, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Number of Samples"
        '
        'txtSampleCount
        '
        Me.txtSampleCount.BackColor = System.Drawing.SystemColors.Window
        Me.txtSampleCount.Location = New System.Drawing.Point(143, 64)
        Me.txtSampleCount.Name = "txtSampleCount"
        Me.txtSampleCount.ReadOnly = True
        Me.txtSampleCount.Size = New System.Drawing.Size(163, 20)
        Me.txtSampleCount.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(46, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(91, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Minimum X-Value:"
        '
        'txtXmin
        '
        Me.txtXmin.BackColor = System.Drawing.SystemColors.Window
        Me.txtXmin.Location = New System.Drawing.Point(143, 90)
        Me.txtXmin.Name = "txtXmin"
        Me.txtXmin.ReadOnly = True
        Me.txtXmin.Size = New System.Drawing.Size(163, 20)
        Me.txtXmin.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(43, 119)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(94, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Maximum X-Value:"
        '
        'txtXmax
        '
        Me.txtXmax.BackColor = System.Drawing.SystemColors.Window
        Me.txtXmax.Location = New System.Drawing.Point(143, 116)
        Me.txtXmax.Name = "txtXmax"
        Me.txtXmax.ReadOnly = True
        Me.txtXmax.Size = New System.Drawing.Size(163, 20)
        Me.txtXmax.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(46, 145)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(91, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Minimum Y-Value:"
        '
        'txtYmin
        '
        Me.txtYmin.BackColor = System.Drawing.SystemColors.Window
        Me.txtYmin.Location = New System.Drawing.Point(143, 142)
        Me.txtYmin.Name = "txtYmin"
        Me.txtYmin.ReadOnly = True
        Me.txtYmin.Size = New System.Drawing.Size(163, 20)
        Me.txtYmin.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(43, 171)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(94, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Maximum Y-Value:"
        '
        'txtYmax
        '
        Me.txtYmax.BackColor = System.Drawing.SystemColors.Window
        Me.txtYmax.Location = New System.Drawing.Point(143, 168)
        Me.txtYmax.Name = "txtYmax"
        Me.txtYmax.ReadOnly = True
        Me.txtYmax.Size = New System.Drawing.Size(163, 20)
        Me.txtYmax.TabIndex = 5
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(231, 298)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 10
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(90, 197)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Y Mean:"
        '
        'txtYmean
        '
        Me.txtYmean.BackColor = System.Drawing.SystemColors.Window
        Me.txtYmean.Location = New System.Drawing.Point(143, 194)
        Me.txtYmean.Name = "txtYmean"
        Me.txtYmean.ReadOnly = True
        Me.txtYmean.Size = New System.Drawing.Size(163, 20)
        Me.txtYmean.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(29, 249)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(111, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Y Standard Deviation:"
        '
        'txtYstdv
        '
        Me.txtYstdv.BackColor = System.Drawing.SystemColors.Window
        Me.txtYstdv.Location = New System.Drawing.Point(143, 246)
        Me.txtYstdv.Name = "txtYstdv"
        Me.txtYstdv.ReadOnly = True
        Me.txtYstdv.Size = New System.Drawing.Size(163, 20)
        Me.txtYstdv.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(96, 223)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Y RMS"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 275)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(128, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Y Peak to Average Ratio:"
        '
        'txtYRMS
        '
        Me.txtYRMS.BackColor = System.Drawing.SystemColors.Window
        Me.txtYRMS.Location = New System.Drawing.Point(143, 220)
        Me.txtYRMS.Name = "txtYRMS"
        Me.txtYRMS.ReadOnly = True
        Me.txtYRMS.Size = New System.Drawing.Size(163, 20)
        Me.txtYRMS.TabIndex = 7
        '
        'txtYPAR
        '
        Me.txtYPAR.BackColor = System.Drawing.SystemColors.Window
        Me.txtYPAR.Location = New System.Drawing.Point(143, 272)
        Me.txtYPAR.Name = "txtYPAR"
        Me.txtYPAR.ReadOnly = True
        Me.txtYPAR.Size = New System.Drawing.Size(163, 20)
        Me.txtYPAR.TabIndex = 9
        '
        'txtDummy
        '
        Me.txtDummy.Location = New System.Drawing.Point(12, 12)
        Me.txtDummy.Name = "txtDummy"
        Me.txtDummy.ReadOnly = True
        Me.txtDummy.Size = New System.Drawing.Size(69, 20)
        Me.txtDummy.TabIndex = 1
        Me.txtDummy.Text = "ABC"
        Me.txtDummy.Visible = False
        '
        'txtSweeps
        '
        Me.txtSweeps.BackColor = System.Drawing.SystemColors.Window
        Me.txtSweeps.Location = New System.Drawing.Point(143, 38)
        Me.txtSweeps.Name = "txtSweeps"
        Me.txtSweeps.Size = New System.Drawing.Size(163, 20)
        Me.txtSweeps.TabIndex = 11
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(38, 41)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(97, 13)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "Number of Sweeps"
        '
        'ckbEng
        '
        Me.ckbEng.AutoSize = True
        Me.ckbEng.Checked = True
        Me.ckbEng.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbEng.Location = New System.Drawing.Point(46, 302)
        Me.ckbEng.Name = "ckbEng"
        Me.ckbEng.Size = New System.Drawing.Size(45, 17)
        Me.ckbEng.TabIndex = 13
        Me.ckbEng.Text = "Eng"
        Me.ckbEng.UseVisualStyleBackColor = True
        '
        'cmbDigits
        '
        Me.cmbDigits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDigits.FormattingEnabled = True
        Me.cmbDigits.Items.AddRange(New Object() {"1", "3", "6", "9", "12"})
        Me.cmbDigits.Location = New System.Drawing.Point(143, 298)
        Me.cmbDigits.Name = "cmbDigits"
        Me.cmbDigits.Size = New System.Drawing.Size(72, 21)
        Me.cmbDigits.TabIndex = 14
        '
        'lblDigits
        '
        Me.lblDigits.AutoSize = True
        Me.lblDigits.Location = New System.Drawing.Point(101, 303)
        Me.lblDigits.Name = "lblDigits"
        Me.lblDigits.Size = New System.Drawing.Size(36, 13)
        Me.lblDigits.TabIndex = 15
        Me.lblDigits.Text = "Digits:"
        '
        'CurveStatistics
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(318, 332)
        Me.Controls.Add(Me.lblDigits)
        Me.Controls.Add(Me.cmbDigits)
        Me.Controls.Add(Me.ckbEng)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtSweeps)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.txtDummy)
        Me.Controls.Add(Me.txtYPAR)
        Me.Controls.Add(Me.txtYmax)
        Me.Controls.Add(Me.txtYRMS)
        Me.Controls.Add(Me.txtXmax)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtYstdv)
        Me.Controls.Add(Me.txtYmin)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtYmean)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtXmin)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtSampleCount)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Name = "CurveStatistics"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Curve Statistics"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSampleCount As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtXmin As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtXmax As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtYmin As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtYmax As System.Windows.Forms.TextBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtYmean As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtYstdv As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtYRMS As System.Windows.Forms.TextBox
    Friend WithEvents txtYPAR As System.Windows.Forms.TextBox
    Friend WithEvents txtDummy As System.Windows.Forms.TextBox
    Friend WithEvents txtSweeps As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ckbEng As System.Windows.Forms.CheckBox
    Friend WithEvents cmbDigits As System.Windows.Forms.ComboBox
    Friend WithEvents lblDigits As System.Windows.Forms.Label
End Class
