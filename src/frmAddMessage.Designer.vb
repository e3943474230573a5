<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddMessage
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbDisplay = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.combKind = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbScroll = New System.Windows.Forms.CheckBox()
        Me.lblScrollPrompt = New System.Windows.Forms.Label()
        Me.UpDownDuration = New System.Windows.Forms.DomainUpDown()
        Me.txtText = New System.Windows.Forms.TextBox()
        Me.lblPrompt = New System.Windows.Forms.Label()
        Me.btn4Lines = New System.Windows.Forms.Button()
        Me.btnGraphics = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.cmbFont = New System.Windows.Forms.ComboBox()
        Me.lblFont = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(300, 13)
        Me.Label1.TabIndex = 100
        Me.Label1.Text = "Check if you want the message to be uploaded on the device."
        '
        'cbDisplay
        '
        Me.cbDisplay.AutoSize = True
        Me.cbDisplay.Location = New System.Drawing.Point(53, 25)
        Me.cbDisplay.Name = "cbDisplay"
        Me.cbDisplay.Size = New System.Drawing.Size(116, 17)
        Me.cbDisplay.TabIndex = 0
        Me.cbDisplay.Text = "Upload and display"
        Me.cbDisplay.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(218, 13)
        Me.Label2.TabIndex = 101
        Me.Label2.Text = "Select what kind of data you want to upload:"
        '
        'combKind
        '
        Me.combKind.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.combKind.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combKind.FormattingEnabled = True
        Me.combKind.ItemHeight = 13
        Me.combKind.Items.AddRange(New Object() {"Text", "Text (Up to 4 lines)", "Graphic", "Temperature", "Date", "Time"})
        Me.combKind.Location = New System.Drawing.Point(53, 61)
        Me.combKind.Name = "combKind"
        Me.combKind.Size = New System.Drawing.Size(174, 21)
        Me.combKind.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 85)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(181, 13)
        Me.Label3.TabIndex = 102
        Me.Label3.Text = "Choose the duration of this message:"
        '
        'cbScroll
        '
        Me.cbScroll.AutoSize = True
        Me.cbScroll.Location = New System.Drawing.Point(53, 179)
        Me.cbScroll.Name = "cbScroll"
        Me.cbScroll.Size = New System.Drawing.Size(72, 17)
        Me.cbScroll.TabIndex = 6
        Me.cbScroll.Text = "Scrollable"
        Me.cbScroll.UseVisualStyleBackColor = True
        '
        'lblScrollPrompt
        '
        Me.lblScrollPrompt.AutoSize = True
        Me.lblScrollPrompt.Location = New System.Drawing.Point(12, 163)
        Me.lblScrollPrompt.Name = "lblScrollPrompt"
        Me.lblScrollPrompt.Size = New System.Drawing.Size(300, 13)
        Me.lblScrollPrompt.TabIndex = 104
        Me.lblScrollPrompt.Text = "Check if you want the message to be uploaded on the device."
        '
        'UpDownDuration
        '
        Me.UpDownDuration.Location = New System.Drawing.Point(53, 101)
        Me.UpDownDuration.Name = "UpDownDuration"
        Me.UpDownDuration.ReadOnly = True
        Me.UpDownDuration.Size = New System.Drawing.Size(174, 20)
        Me.UpDownDuration.TabIndex = 2
        '
        'txtText
        '
        Me.txtText.Location = New System.Drawing.Point(53, 140)
        Me.txtText.Name = "txtText"
        Me.txtText.Size = New System.Drawing.Size(259, 20)
        Me.txtText.TabIndex = 3
        Me.txtText.Visible = False
        '
        'lblPrompt
        '
        Me.lblPrompt.AutoSize = True
        Me.lblPrompt.Location = New System.Drawing.Point(12, 124)
        Me.lblPrompt.Name = "lblPrompt"
        Me.lblPrompt.Size = New System.Drawing.Size(184, 13)
        Me.lblPrompt.TabIndex = 106
        Me.lblPrompt.Text = "Input the message that will be shown:"
        '
        'btn4Lines
        '
        Me.btn4Lines.Location = New System.Drawing.Point(53, 140)
        Me.btn4Lines.Name = "btn4Lines"
        Me.btn4Lines.Size = New System.Drawing.Size(174, 23)
        Me.btn4Lines.TabIndex = 5
        Me.btn4Lines.Text = "Configure Text"
        Me.btn4Lines.UseVisualStyleBackColor = True
        Me.btn4Lines.Visible = False
        '
        'btnGraphics
        '
        Me.btnGraphics.Location = New System.Drawing.Point(53, 140)
        Me.btnGraphics.Name = "btnGraphics"
        Me.btnGraphics.Size = New System.Drawing.Size(173, 23)
        Me.btnGraphics.TabIndex = 4
        Me.btnGraphics.Text = "Configure Graphics"
        Me.btnGraphics.UseVisualStyleBackColor = True
        Me.btnGraphics.Visible = False
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(15, 239)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(134, 23)
        Me.btnOK.TabIndex = 8
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(185, 239)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(134, 23)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'cmbFont
        '
        Me.cmbFont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFont.FormattingEnabled = True
        Me.cmbFont.ItemHeight = 13
        Me.cmbFont.Items.AddRange(New Object() {"Small", "Big", "Big Caps", "Rotated"})
        Me.cmbFont.Location = New System.Drawing.Point(56, 212)
        Me.cmbFont.Name = "cmbFont"
        Me.cmbFont.Size = New System.Drawing.Size(174, 21)
        Me.cmbFont.TabIndex = 7
        '
        'lblFont
        '
        Me.lblFont.AutoSize = True
        Me.lblFont.Location = New System.Drawing.Point(11, 196)
        Me.lblFont.Name = "lblFont"
        Me.lblFont.Size = New System.Drawing.Size(61, 13)
        Me.lblFont.TabIndex = 112
        Me.lblFont.Text = "Select font:"
        '
        'frmAddMessage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(335, 270)
        Me.Controls.Add(Me.cmbFont)
        Me.Controls.Add(Me.lblFont)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnGraphics)
        Me.Controls.Add(Me.btn4Lines)
        Me.Controls.Add(Me.lblPrompt)
        Me.Controls.Add(Me.txtText)
        Me.Controls.Add(Me.UpDownDuration)
        Me.Controls.Add(Me.cbScroll)
        Me.Controls.Add(Me.lblScrollPrompt)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.combKind)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cbDisplay)
        Me.Controls.Add(Me.Label1)
        Me.MinimumSize = New System.Drawing.Size(350, 240)
        Me.Name = "frmAddMessage"
        Me.Text = "Add new message"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbDisplay As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents combKind As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbScroll As System.Windows.Forms.CheckBox
    Friend WithEvents lblScrollPrompt As System.Windows.Forms.Label
    Friend WithEvents UpDownDuration As System.Windows.Forms.DomainUpDown
    Friend WithEvents txtText As System.Windows.Forms.TextBox
    Friend WithEvents lblPrompt As System.Windows.Forms.Label
    Friend WithEvents btn4Lines As System.Windows.Forms.Button
    Friend WithEvents btnGraphics As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents cmbFont As System.Windows.Forms.ComboBox
    Friend WithEvents lblFont As System.Windows.Forms.Label
End Class
