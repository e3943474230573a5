<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm2Lines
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
        Me.TextBoxLine1 = New System.Windows.Forms.TextBox()
        Me.TextBoxLine2 = New System.Windows.Forms.TextBox()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.chkScroll1 = New System.Windows.Forms.CheckBox()
        Me.TextBoxLine4 = New System.Windows.Forms.TextBox()
        Me.TextBoxLine3 = New System.Windows.Forms.TextBox()
        Me.chkScroll2 = New System.Windows.Forms.CheckBox()
        Me.chkScroll3 = New System.Windows.Forms.CheckBox()
        Me.chkScroll4 = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnClrFlds = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbLine1Font = New System.Windows.Forms.ComboBox()
        Me.cmbLine2Font = New System.Windows.Forms.ComboBox()
        Me.cmbLine3Font = New System.Windows.Forms.ComboBox()
        Me.cmbLine4Font = New System.Windows.Forms.ComboBox()
        Me.grpLine1 = New System.Windows.Forms.GroupBox()
        Me.btnTempL1 = New System.Windows.Forms.Button()
        Me.btnDateL1 = New System.Windows.Forms.Button()
        Me.btnTimeL1 = New System.Windows.Forms.Button()
        Me.grpLine2 = New System.Windows.Forms.GroupBox()
        Me.btnTempL2 = New System.Windows.Forms.Button()
        Me.btnDateL2 = New System.Windows.Forms.Button()
        Me.btnTimeL2 = New System.Windows.Forms.Button()
        Me.grpLine3 = New System.Windows.Forms.GroupBox()
        Me.btnTempL3 = New System.Windows.Forms.Button()
        Me.btnDateL3 = New System.Windows.Forms.Button()
        Me.btnTimeL3 = New System.Windows.Forms.Button()
        Me.grpLine4 = New System.Windows.Forms.GroupBox()
        Me.btnTempL4 = New System.Windows.Forms.Button()
        Me.btnDateL4 = New System.Windows.Forms.Button()
        Me.btnTimeL4 = New System.Windows.Forms.Button()
        Me.grpLine1.SuspendLayout()
        Me.grpLine2.SuspendLayout()
        Me.grpLine3.SuspendLayout()
        Me.grpLine4.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBoxLine1
        '
        Me.TextBoxLine1.Location = New System.Drawing.Point(46, 16)
        Me.TextBoxLine1.MaxLength = 4000
        Me.TextBoxLine1.Name = "TextBoxLine1"
        Me.TextBoxLine1.Size = New System.Drawing.Size(301, 20)
        Me.TextBoxLine1.TabIndex = 0
        '
        'TextBoxLine2
        '
        Me.TextBoxLine2.Location = New System.Drawing.Point(46, 16)
        Me.TextBoxLine2.Name = "TextBoxLine2"
        Me.TextBoxLine2.Size = New System.Drawing.Size(301, 20)
        Me.TextBoxLine2.TabIndex = 3
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(15, 401)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(137, 23)
        Me.btnOk.TabIndex = 15
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'chkScroll1
        '
        Me.chkScroll1.AutoSize = True
        Me.chkScroll1.Location = New System.Drawing.Point(390, 43)
        Me.chkScroll1.Name = "chkScroll1"
        Me.chkScroll1.Size = New System.Drawing.Size(72, 17)
        Me.chkScroll1.TabIndex = 2
        Me.chkScroll1.Text = "Scrollable"
        Me.chkScroll1.UseVisualStyleBackColor = True
        '
        'TextBoxLine4
        '
        Me.TextBoxLine4.Location = New System.Drawing.Point(46, 16)
        Me.TextBoxLine4.Name = "TextBoxLine4"
        Me.TextBoxLine4.Size = New System.Drawing.Size(301, 20)
        Me.TextBoxLine4.TabIndex = 9
        '
        'TextBoxLine3
        '
        Me.TextBoxLine3.Location = New System.Drawing.Point(46, 16)
        Me.TextBoxLine3.Name = "TextBoxLine3"
        Me.TextBoxLine3.Size = New System.Drawing.Size(301, 20)
        Me.TextBoxLine3.TabIndex = 6
        '
        'chkScroll2
        '
        Me.chkScroll2.AutoSize = True
        Me.chkScroll2.Location = New System.Drawing.Point(390, 42)
        Me.chkScroll2.Name = "chkScroll2"
        Me.chkScroll2.Size = New System.Drawing.Size(72, 17)
        Me.chkScroll2.TabIndex = 5
        Me.chkScroll2.Text = "Scrollable"
        Me.chkScroll2.UseVisualStyleBackColor = True
        '
        'chkScroll3
        '
        Me.chkScroll3.AutoSize = True
        Me.chkScroll3.Location = New System.Drawing.Point(390, 43)
        Me.chkScroll3.Name = "chkScroll3"
        Me.chkScroll3.Size = New System.Drawing.Size(72, 17)
        Me.chkScroll3.TabIndex = 8
        Me.chkScroll3.Text = "Scrollable"
        Me.chkScroll3.UseVisualStyleBackColor = True
        '
        'chkScroll4
        '
        Me.chkScroll4.AutoSize = True
        Me.chkScroll4.Location = New System.Drawing.Point(390, 43)
        Me.chkScroll4.Name = "chkScroll4"
        Me.chkScroll4.Size = New System.Drawing.Size(72, 17)
        Me.chkScroll4.TabIndex = 11
        Me.chkScroll4.Text = "Scrollable"
        Me.chkScroll4.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(481, 26)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Here you can set the number of the lines that will be shown and the text that wil" & _
    "l appear in each line. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Commonly devices can sho" & _
    "w up to four lines. Here are some tips:"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(405, 401)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(137, 23)
        Me.btnCancel.TabIndex = 17
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnClrFlds
        '
        Me.btnClrFlds.Location = New System.Drawing.Point(211, 401)
        Me.btnClrFlds.Name = "btnClrFlds"
        Me.btnClrFlds.Size = New System.Drawing.Size(137, 23)
        Me.btnClrFlds.TabIndex = 16
        Me.btnClrFlds.Text = "Clear fields"
        Me.btnClrFlds.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 35)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(277, 39)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "- You can use Tab key to move between fields" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- If you want to leave a" & _
    " blank line just leave it empty." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(ex.: Line1=""Hello"", L" & _
    "ine2="" "", Line3=""World"", Line4="" "")"
        '
        'cmbLine1Font
        '
        Me.cmbLine1Font.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLine1Font.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbLine1Font.FormattingEnabled = True
        Me.cmbLine1Font.Items.AddRange(New Object() {"Small", "Big", "Big Caps", "Rotated"})
        Me.cmbLine1Font.Location = New System.Drawing.Point(364, 16)
        Me.cmbLine1Font.MaxLength = 64
        Me.cmbLine1Font.Name = "cmbLine1Font"
        Me.cmbLine1Font.Size = New System.Drawing.Size(114, 21)
        Me.cmbLine1Font.TabIndex = 1
        '
        'cmbLine2Font
        '
        Me.cmbLine2Font.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLine2Font.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbLine2Font.FormattingEnabled = True
        Me.cmbLine2Font.Items.AddRange(New Object() {"Small", "Big", "Big Caps", "Rotated"})
        Me.cmbLine2Font.Location = New System.Drawing.Point(364, 16)
        Me.cmbLine2Font.MaxLength = 64
        Me.cmbLine2Font.Name = "cmbLine2Font"
        Me.cmbLine2Font.Size = New System.Drawing.Size(114, 21)
        Me.cmbLine2Font.TabIndex = 4
        '
        'cmbLine3Font
        '
        Me.cmbLine3Font.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLine3Font.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbLine3Font.FormattingEnabled = True
        Me.cmbLine3Font.Items.AddRange(New Object() {"Small", "Big", "Big Caps", "Rotated"})
        Me.cmbLine3Font.Location = New System.Drawing.Point(364, 16)
        Me.cmbLine3Font.MaxLength = 64
        Me.cmbLine3Font.Name = "cmbLine3Font"
        Me.cmbLine3Font.Size = New System.Drawing.Size(114, 21)
        Me.cmbLine3Font.TabIndex = 7
        '
        'cmbLine4Font
        '
        Me.cmbLine4Font.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLine4Font.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbLine4Font.FormattingEnabled = True
        Me.cmbLine4Font.Items.AddRange(New Object() {"Small", "Big", "Big Caps", "Rotated"})
        Me.cmbLine4Font.Location = New System.Drawing.Point(364, 16)
        Me.cmbLine4Font.MaxLength = 64
        Me.cmbLine4Font.Name = "cmbLine4Font"
        Me.cmbLine4Font.Size = New System.Drawing.Size(114, 21)
        Me.cmbLine4Font.TabIndex = 10
        '
        'grpLine1
        '
        Me.grpLine1.Controls.Add(Me.btnTempL1)
        Me.grpLine1.Controls.Add(Me.btnDateL1)
        Me.grpLine1.Controls.Add(Me.btnTimeL1)
        Me.grpLine1.Controls.Add(Me.cmbLine1Font)
        Me.grpLine1.Controls.Add(Me.chkScroll1)
        Me.grpLine1.Controls.Add(Me.TextBoxLine1)
        Me.grpLine1.Location = New System.Drawing.Point(15, 90)
        Me.grpLine1.Name = "grpLine1"
        Me.grpLine1.Size = New System.Drawing.Size(530, 70)
        Me.grpLine1.TabIndex = 18
        Me.grpLine1.TabStop = False
        Me.grpLine1.Text = "Line 1"
        '
        'btnTempL1
        '
        Me.btnTempL1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTempL1.Location = New System.Drawing.Point(251, 41)
        Me.btnTempL1.Margin = New System.Windows.Forms.Padding(0)
        Me.btnTempL1.Name = "btnTempL1"
        Me.btnTempL1.Size = New System.Drawing.Size(86, 23)
        Me.btnTempL1.TabIndex = 13
        Me.btnTempL1.TabStop = False
        Me.btnTempL1.Text = "Temperature"
        Me.btnTempL1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnTempL1.UseVisualStyleBackColor = True
        '
        'btnDateL1
        '
        Me.btnDateL1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDateL1.Location = New System.Drawing.Point(149, 41)
        Me.btnDateL1.Margin = New System.Windows.Forms.Padding(0)
        Me.btnDateL1.Name = "btnDateL1"
        Me.btnDateL1.Size = New System.Drawing.Size(86, 23)
        Me.btnDateL1.TabIndex = 13
        Me.btnDateL1.TabStop = False
        Me.btnDateL1.Text = "Date"
        Me.btnDateL1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDateL1.UseVisualStyleBackColor = True
        '
        'btnTimeL1
        '
        Me.btnTimeL1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTimeL1.Location = New System.Drawing.Point(46, 41)
        Me.btnTimeL1.Margin = New System.Windows.Forms.Padding(0)
        Me.btnTimeL1.Name = "btnTimeL1"
        Me.btnTimeL1.Size = New System.Drawing.Size(86, 23)
        Me.btnTimeL1.TabIndex = 13
        Me.btnTimeL1.TabStop = False
        Me.btnTimeL1.Text = "Time"
        Me.btnTimeL1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnTimeL1.UseVisualStyleBackColor = True
        '
        'grpLine2
        '
        Me.grpLine2.Controls.Add(Me.btnTempL2)
        Me.grpLine2.Controls.Add(Me.btnDateL2)
        Me.grpLine2.Controls.Add(Me.btnTimeL2)
        Me.grpLine2.Controls.Add(Me.cmbLine2Font)
        Me.grpLine2.Controls.Add(Me.chkScroll2)
        Me.grpLine2.Controls.Add(Me.TextBoxLine2)
        Me.grpLine2.Location = New System.Drawing.Point(15, 169)
        Me.grpLine2.Name = "grpLine2"
        Me.grpLine2.Size = New System.Drawing.Size(530, 70)
        Me.grpLine2.TabIndex = 19
        Me.grpLine2.TabStop = False
        Me.grpLine2.Text = "Line 2"
        '
        'btnTempL2
        '
        Me.btnTempL2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTempL2.Location = New System.Drawing.Point(251, 40)
        Me.btnTempL2.Margin = New System.Windows.Forms.Padding(0)
        Me.btnTempL2.Name = "btnTempL2"
        Me.btnTempL2.Size = New System.Drawing.Size(86, 23)
        Me.btnTempL2.TabIndex = 16
        Me.btnTempL2.TabStop = False
        Me.btnTempL2.Text = "Temperature"
        Me.btnTempL2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnTempL2.UseVisualStyleBackColor = True
        '
        'btnDateL2
        '
        Me.btnDateL2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDateL2.Location = New System.Drawing.Point(149, 40)
        Me.btnDateL2.Margin = New System.Windows.Forms.Padding(0)
        Me.btnDateL2.Name = "btnDateL2"
        Me.btnDateL2.Size = New System.Drawing.Size(86, 23)
        Me.btnDateL2.TabIndex = 15
        Me.btnDateL2.TabStop = False
        Me.btnDateL2.Text = "Date"
        Me.btnDateL2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDateL2.UseVisualStyleBackColor = True
        '
        'btnTimeL2
        '
        Me.btnTimeL2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTimeL2.Location = New System.Drawing.Point(46, 40)
        Me.btnTimeL2.Margin = New System.Windows.Forms.Padding(0)
        Me.btnTimeL2.Name = "btnTimeL2"
        Me.btnTimeL2.Size = New System.Drawing.Size(86, 23)
        Me.btnTimeL2.TabIndex = 14
        Me.btnTimeL2.TabStop = False
        Me.btnTimeL2.Text = "Time"
        Me.btnTimeL2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnTimeL2.UseVisualStyleBackColor = True
        '
        'grpLine3
        '
        Me.grpLine3.Controls.Add(Me.btnTempL3)
        Me.grpLine3.Controls.Add(Me.btnDateL3)
        Me.grpLine3.Controls.Add(Me.btnTimeL3)
        Me.grpLine3.Controls.Add(Me.cmbLine3Font)
        Me.grpLine3.Controls.Add(Me.chkScroll3)
        Me.grpLine3.Controls.Add(Me.TextBoxLine3)
        Me.grpLine3.Location = New System.Drawing.Point(15, 243)
        Me.grpLine3.Name = "grpLine3"
        Me.grpLine3.Size = New System.Drawing.Size(530, 70)
        Me.grpLine3.TabIndex = 23
        Me.grpLine3.TabStop = False
        Me.grpLine3.Text = "Line 3"
        '
        'btnTempL3
        '
        Me.btnTempL3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTempL3.Location = New System.Drawing.Point(251, 40)
        Me.btnTempL3.Margin = New System.Windows.Forms.Padding(0)
        Me.btnTempL3.Name = "btnTempL3"
        Me.btnTempL3.Size = New System.Drawing.Size(86, 23)
        Me.btnTempL3.TabIndex = 16
        Me.btnTempL3.TabStop = False
        Me.btnTempL3.Text = "Temperature"
        Me.btnTempL3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnTempL3.UseVisualStyleBackColor = True
        '
        'btnDateL3
        '
        Me.btnDateL3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDateL3.Location = New System.Drawing.Point(149, 40)
        Me.btnDateL3.Margin = New System.Windows.Forms.Padding(0)
        Me.btnDateL3.Name = "btnDateL3"
        Me.btnDateL3.Size = New System.Drawing.Size(86, 23)
        Me.btnDateL3.TabIndex = 15
        Me.btnDateL3.TabStop = False
        Me.btnDateL3.Text = "Date"
        Me.btnDateL3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDateL3.UseVisualStyleBackColor = True
        '
        'btnTimeL3
        '
        Me.btnTimeL3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTimeL3.Location = New System.Drawing.Point(46, 40)
        Me.btnTimeL3.Margin = New System.Windows.Forms.Padding(0)
        Me.btnTimeL3.Name = "btnTimeL3"
        Me.btnTimeL3.Size = New System.Drawing.Size(86, 23)
        Me.btnTimeL3.TabIndex = 14
        Me.btnTimeL3.TabStop = False
        Me.btnTimeL3.Text = "Time"
        Me.btnTimeL3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnTimeL3.UseVisualStyleBackColor = True
        '
        'grpLine4
        '
        Me.grpLine4.Controls.Add(Me.btnTempL4)
        Me.grpLine4.Controls.Add(Me.btnDateL4)
        Me.grpLine4.Controls.Add(Me.btnTimeL4)
        Me.grpLine4.Controls.Add(Me.cmbLine4Font)
        Me.grpLine4.Controls.Add(Me.chkScroll4)
        Me.grpLine4.Controls.Add(Me.TextBoxLine4)
        Me.grpLine4.Location = New System.Drawing.Point(15, 322)
        Me.grpLine4.Name = "grpLine4"
        Me.grpLine4.Size = New System.Drawing.Size(530, 70)
        Me.grpLine4.TabIndex = 24
        Me.grpLine4.TabStop = False
        Me.grpLine4.Text = "Line 4"
        '
        'btnTempL4
        '
        Me.btnTempL4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTempL4.Location = New System.Drawing.Point(251, 40)
        Me.btnTempL4.Margin = New System.Windows.Forms.Padding(0)
        Me.btnTempL4.Name = "btnTempL4"
        Me.btnTempL4.Size = New System.Drawing.Size(86, 23)
        Me.btnTempL4.TabIndex = 16
        Me.btnTempL4.TabStop = False
        Me.btnTempL4.Text = "Temperature"
        Me.btnTempL4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnTempL4.UseVisualStyleBackColor = True
        '
        'btnDateL4
        '
        Me.btnDateL4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDateL4.Location = New System.Drawing.Point(149, 40)
        Me.btnDateL4.Margin = New System.Windows.Forms.Padding(0)
        Me.btnDateL4.Name = "btnDateL4"
        Me.btnDateL4.Size = New System.Drawing.Size(86, 23)
        Me.btnDateL4.TabIndex = 15
        Me.btnDateL4.TabStop = False
        Me.btnDateL4.Text = "Date"
        Me.btnDateL4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDateL4.UseVisualStyleBackColor = True
        '
        'btnTimeL4
        '
        Me.btnTimeL4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTimeL4.Location = New System.Drawing.Point(46, 40)
        Me.btnTimeL4.Margin = New System.Windows.Forms.Padding(0)
        Me.btnTimeL4.Name = "btnTimeL4"
        Me.btnTimeL4.Size = New System.Drawing.Size(86, 23)
        Me.btnTimeL4.TabIndex = 14
        Me.btnTimeL4.TabStop = False
        Me.btnTimeL4.Text = "Time"
        Me.btnTimeL4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnTimeL4.UseVisualStyleBackColor = True
        '
        'frm2Lines
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ClientSize = New System.Drawing.Size(563, 435)
        Me.Controls.Add(Me.grpLine4)
        Me.Controls.Add(Me.grpLine3)
        Me.Controls.Add(Me.grpLine2)
        Me.Controls.Add(Me.grpLine1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btnClrFlds)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm2Lines"
        Me.Text = "Multi Lines Text"
        Me.grpLine1.ResumeLayout(False)
        Me.grpLine1.PerformLayout()
        Me.grpLine2.ResumeLayout(False)
        Me.grpLine2.PerformLayout()
        Me.grpLine3.ResumeLayout(False)
        Me.grpLine3.PerformLayout()
        Me.grpLine4.ResumeLayout(False)
        Me.grpLine4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBoxLine1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxLine2 As System.Windows.Forms.TextBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents chkScroll1 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxLine4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxLine3 As System.Windows.Forms.TextBox
    Friend WithEvents chkScroll2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkScroll3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkScroll4 As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnClrFlds As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbLine1Font As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLine2Font As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLine3Font As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLine4Font As System.Windows.Forms.ComboBox
    Friend WithEvents grpLine1 As System.Windows.Forms.GroupBox
    Friend WithEvents grpLine2 As System.Windows.Forms.GroupBox
    Friend WithEvents grpLine3 As System.Windows.Forms.GroupBox
    Friend WithEvents grpLine4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnTimeL1 As System.Windows.Forms.Button
    Friend WithEvents btnDateL1 As System.Windows.Forms.Button
    Friend WithEvents btnTempL1 As System.Windows.Forms.Button
    Friend WithEvents btnTempL2 As System.Windows.Forms.Button
    Friend WithEvents btnDateL2 As System.Windows.Forms.Button
    Friend WithEvents btnTimeL2 As System.Windows.Forms.Button
    Friend WithEvents btnTempL3 As System.Windows.Forms.Button
    Friend WithEvents btnDateL3 As System.Windows.Forms.Button
    Friend WithEvents btnTimeL3 As System.Windows.Forms.Button
    Friend WithEvents btnTempL4 As System.Windows.Forms.Button
    Friend WithEvents btnDateL4 As System.Windows.Forms.Button
    Friend WithEvents btnTimeL4 As System.Windows.Forms.Button
End Class
