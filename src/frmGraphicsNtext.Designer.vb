<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGraphicsNtext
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
        Me.cmbLine4Font = New System.Windows.Forms.ComboBox()
        Me.cmbLine3Font = New System.Windows.Forms.ComboBox()
        Me.cmbLine2Font = New System.Windows.Forms.ComboBox()
        Me.cmbLine1Font = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnClrFlds = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkScroll4 = New System.Windows.Forms.CheckBox()
        Me.chkScroll3 = New System.Windows.Forms.CheckBox()
        Me.chkScroll2 = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxLine4 = New System.Windows.Forms.TextBox()
        Me.TextBoxLine3 = New System.Windows.Forms.TextBox()
        Me.chkScroll1 = New System.Windows.Forms.CheckBox()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxLine2 = New System.Windows.Forms.TextBox()
        Me.TextBoxLine1 = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'cmbLine4Font
        '
        Me.cmbLine4Font.FormattingEnabled = True
        Me.cmbLine4Font.Items.AddRange(New Object() {"Small", "Big", "Big Caps"})
        Me.cmbLine4Font.Location = New System.Drawing.Point(342, 260)
        Me.cmbLine4Font.MaxLength = 64
        Me.cmbLine4Font.Name = "cmbLine4Font"
        Me.cmbLine4Font.Size = New System.Drawing.Size(114, 21)
        Me.cmbLine4Font.TabIndex = 31
        '
        'cmbLine3Font
        '
        Me.cmbLine3Font.FormattingEnabled = True
        Me.cmbLine3Font.Items.AddRange(New Object() {"Small", "Big", "Big Caps"})
        Me.cmbLine3Font.Location = New System.Drawing.Point(342, 214)
        Me.cmbLine3Font.MaxLength = 64
        Me.cmbLine3Font.Name = "cmbLine3Font"
        Me.cmbLine3Font.Size = New System.Drawing.Size(114, 21)
        Me.cmbLine3Font.TabIndex = 27
        '
        'cmbLine2Font
        '
        Me.cmbLine2Font.FormattingEnabled = True
        Me.cmbLine2Font.Items.AddRange(New Object() {"Small", "Big", "Big Caps"})
        Me.cmbLine2Font.Location = New System.Drawing.Point(342, 165)
        Me.cmbLine2Font.MaxLength = 64
        Me.cmbLine2Font.Name = "cmbLine2Font"
        Me.cmbLine2Font.Size = New System.Drawing.Size(114, 21)
        Me.cmbLine2Font.TabIndex = 24
        '
        'cmbLine1Font
        '
        Me.cmbLine1Font.FormattingEnabled = True
        Me.cmbLine1Font.Items.AddRange(New Object() {"Small", "Big", "Big Caps"})
        Me.cmbLine1Font.Location = New System.Drawing.Point(342, 116)
        Me.cmbLine1Font.MaxLength = 64
        Me.cmbLine1Font.Name = "cmbLine1Font"
        Me.cmbLine1Font.Size = New System.Drawing.Size(114, 21)
        Me.cmbLine1Font.TabIndex = 19
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 36)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(307, 39)
        Me.Label7.TabIndex = 38
        Me.Label7.Text = "- You can use Tab key to move between fields" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- If you want to leave a blank line just" & _
    " leave it empty." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(ex.: Line1=" & Global.Microsoft.VisualBasic.ChrW(34) & "Hello" & Global.Microsoft.VisualBasic.ChrW(34) & ", Line2=empty," & _
    " Line3=" & Global.Microsoft.VisualBasic.ChrW(34) & "World" & Global.Microsoft.VisualBasic.ChrW(34) & ", Line4=empty)"
        '
        'btnClrFlds
        '
        Me.btnClrFlds.Location = New System.Drawing.Point(217, 301)
        Me.btnClrFlds.Name = "btnClrFlds"
        Me.btnClrFlds.Size = New System.Drawing.Size(137, 23)
        Me.btnClrFlds.TabIndex = 36
        Me.btnClrFlds.Text = "Clear fields"
        Me.btnClrFlds.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(407, 301)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(137, 23)
        Me.btnCancel.TabIndex = 37
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(536, 26)
        Me.Label5.TabIndex = 34
        Me.Label5.Text = "Here you can set and use a few combinations of graphics and text." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Commonly dev" & _
    "ices can show up to 1 graphic file (16x16, 16x32, 32x16) and two lines of text. " & _
    "Here are some tips:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(24, 188)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(520, 23)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "Line 3"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'chkScroll4
        '
        Me.chkScroll4.AutoSize = True
        Me.chkScroll4.Location = New System.Drawing.Point(472, 264)
        Me.chkScroll4.Name = "chkScroll4"
        Me.chkScroll4.Size = New System.Drawing.Size(72, 17)
        Me.chkScroll4.TabIndex = 32
        Me.chkScroll4.Text = "Scrollable"
        Me.chkScroll4.UseVisualStyleBackColor = True
        '
        'chkScroll3
        '
        Me.chkScroll3.AutoSize = True
        Me.chkScroll3.Location = New System.Drawing.Point(472, 217)
        Me.chkScroll3.Name = "chkScroll3"
        Me.chkScroll3.Size = New System.Drawing.Size(72, 17)
        Me.chkScroll3.TabIndex = 28
        Me.chkScroll3.Text = "Scrollable"
        Me.chkScroll3.UseVisualStyleBackColor = True
        '
        'chkScroll2
        '
        Me.chkScroll2.AutoSize = True
        Me.chkScroll2.Location = New System.Drawing.Point(472, 168)
        Me.chkScroll2.Name = "chkScroll2"
        Me.chkScroll2.Size = New System.Drawing.Size(72, 17)
        Me.chkScroll2.TabIndex = 25
        Me.chkScroll2.Text = "Scrollable"
        Me.chkScroll2.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(24, 235)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(520, 23)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "Line 4"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'TextBoxLine4
        '
        Me.TextBoxLine4.Location = New System.Drawing.Point(24, 261)
        Me.TextBoxLine4.Name = "TextBoxLine4"
        Me.TextBoxLine4.Size = New System.Drawing.Size(301, 20)
        Me.TextBoxLine4.TabIndex = 29
        '
        'TextBoxLine3
        '
        Me.TextBoxLine3.Location = New System.Drawing.Point(24, 214)
        Me.TextBoxLine3.Name = "TextBoxLine3"
        Me.TextBoxLine3.Size = New System.Drawing.Size(301, 20)
        Me.TextBoxLine3.TabIndex = 26
        '
        'chkScroll1
        '
        Me.chkScroll1.AutoSize = True
        Me.chkScroll1.Location = New System.Drawing.Point(472, 119)
        Me.chkScroll1.Name = "chkScroll1"
        Me.chkScroll1.Size = New System.Drawing.Size(72, 17)
        Me.chkScroll1.TabIndex = 21
        Me.chkScroll1.Text = "Scrollable"
        Me.chkScroll1.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(24, 301)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(137, 23)
        Me.btnOk.TabIndex = 35
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(24, 139)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(520, 23)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Line 2"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(24, 90)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(520, 23)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Line 1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'TextBoxLine2
        '
        Me.TextBoxLine2.Location = New System.Drawing.Point(24, 165)
        Me.TextBoxLine2.Name = "TextBoxLine2"
        Me.TextBoxLine2.Size = New System.Drawing.Size(301, 20)
        Me.TextBoxLine2.TabIndex = 23
        '
        'TextBoxLine1
        '
        Me.TextBoxLine1.Location = New System.Drawing.Point(24, 116)
        Me.TextBoxLine1.MaxLength = 4000
        Me.TextBoxLine1.Name = "TextBoxLine1"
        Me.TextBoxLine1.Size = New System.Drawing.Size(301, 20)
        Me.TextBoxLine1.TabIndex = 18
        '
        'frmGraphicsNtext
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(559, 339)
        Me.Controls.Add(Me.cmbLine4Font)
        Me.Controls.Add(Me.cmbLine3Font)
        Me.Controls.Add(Me.cmbLine2Font)
        Me.Controls.Add(Me.cmbLine1Font)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btnClrFlds)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.chkScroll4)
        Me.Controls.Add(Me.chkScroll3)
        Me.Controls.Add(Me.chkScroll2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBoxLine4)
        Me.Controls.Add(Me.TextBoxLine3)
        Me.Controls.Add(Me.chkScroll1)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBoxLine2)
        Me.Controls.Add(Me.TextBoxLine1)
        Me.Name = "frmGraphicsNtext"
        Me.ShowInTaskbar = False
        Me.Text = "Graphics and text"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbLine4Font As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLine3Font As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLine2Font As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLine1Font As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnClrFlds As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkScroll4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkScroll3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkScroll2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBoxLine4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxLine3 As System.Windows.Forms.TextBox
    Friend WithEvents chkScroll1 As System.Windows.Forms.CheckBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxLine2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxLine1 As System.Windows.Forms.TextBox
End Class
