<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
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
        Me.btnSetBrightness = New System.Windows.Forms.Button()
        Me.GroupBoxAutomatic = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TrackBarAutoMaxLevel = New System.Windows.Forms.TrackBar()
        Me.TrackBarAutoMinLevel = New System.Windows.Forms.TrackBar()
        Me.RadioButtonAutomatic = New System.Windows.Forms.RadioButton()
        Me.RadioButtonManual = New System.Windows.Forms.RadioButton()
        Me.GroupBoxManual = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TrackBarManualBrightnessLevel = New System.Windows.Forms.TrackBar()
        Me.btnSetTime = New System.Windows.Forms.Button()
        Me.btnSetDate = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblTime = New System.Windows.Forms.Label()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.GroupBoxAutomatic.SuspendLayout()
        CType(Me.TrackBarAutoMaxLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarAutoMinLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxManual.SuspendLayout()
        CType(Me.TrackBarManualBrightnessLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnSetBrightness
        '
        Me.btnSetBrightness.BackColor = System.Drawing.Color.SlateGray
        Me.btnSetBrightness.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSetBrightness.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnSetBrightness.ForeColor = System.Drawing.Color.White
        Me.btnSetBrightness.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSetBrightness.Location = New System.Drawing.Point(27, 353)
        Me.btnSetBrightness.Name = "btnSetBrightness"
        Me.btnSetBrightness.Size = New System.Drawing.Size(215, 34)
        Me.btnSetBrightness.TabIndex = 15
        Me.btnSetBrightness.Text = "Set Brightness"
        Me.btnSetBrightness.UseVisualStyleBackColor = False
        '
        'GroupBoxAutomatic
        '
        Me.GroupBoxAutomatic.Controls.Add(Me.Label2)
        Me.GroupBoxAutomatic.Controls.Add(Me.Label1)
        Me.GroupBoxAutomatic.Controls.Add(Me.TrackBarAutoMaxLevel)
        Me.GroupBoxAutomatic.Controls.Add(Me.TrackBarAutoMinLevel)
        Me.GroupBoxAutomatic.Enabled = False
        Me.GroupBoxAutomatic.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.GroupBoxAutomatic.ForeColor = System.Drawing.Color.White
        Me.GroupBoxAutomatic.Location = New System.Drawing.Point(103, 31)
        Me.GroupBoxAutomatic.Name = "GroupBoxAutomatic"
        Me.GroupBoxAutomatic.Size = New System.Drawing.Size(139, 316)
        Me.GroupBoxAutomatic.TabIndex = 14
        Me.GroupBoxAutomatic.TabStop = False
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(77, 288)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 18)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Max"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(15, 286)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 20)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Min"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TrackBarAutoMaxLevel
        '
        Me.TrackBarAutoMaxLevel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TrackBarAutoMaxLevel.LargeChange = 3
        Me.TrackBarAutoMaxLevel.Location = New System.Drawing.Point(77, 19)
        Me.TrackBarAutoMaxLevel.Maximum = 16
        Me.TrackBarAutoMaxLevel.Minimum = 1
        Me.TrackBarAutoMaxLevel.Name = "TrackBarAutoMaxLevel"
        Me.TrackBarAutoMaxLevel.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TrackBarAutoMaxLevel.Size = New System.Drawing.Size(45, 264)
        Me.TrackBarAutoMaxLevel.TabIndex = 3
        Me.TrackBarAutoMaxLevel.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.TrackBarAutoMaxLevel.Value = 16
        '
        'TrackBarAutoMinLevel
        '
        Me.TrackBarAutoMinLevel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TrackBarAutoMinLevel.LargeChange = 3
        Me.TrackBarAutoMinLevel.Location = New System.Drawing.Point(15, 19)
        Me.TrackBarAutoMinLevel.Maximum = 16
        Me.TrackBarAutoMinLevel.Minimum = 1
        Me.TrackBarAutoMinLevel.Name = "TrackBarAutoMinLevel"
        Me.TrackBarAutoMinLevel.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TrackBarAutoMinLevel.Size = New System.Drawing.Size(45, 264)
        Me.TrackBarAutoMinLevel.TabIndex = 2
        Me.TrackBarAutoMinLevel.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.TrackBarAutoMinLevel.Value = 1
        '
        'RadioButtonAutomatic
        '
        Me.RadioButtonAutomatic.ForeColor = System.Drawing.Color.White
        Me.RadioButtonAutomatic.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RadioButtonAutomatic.Location = New System.Drawing.Point(103, 12)
        Me.RadioButtonAutomatic.Name = "RadioButtonAutomatic"
        Me.RadioButtonAutomatic.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadioButtonAutomatic.Size = New System.Drawing.Size(107, 21)
        Me.RadioButtonAutomatic.TabIndex = 13
        Me.RadioButtonAutomatic.Text = "Automatic"
        Me.RadioButtonAutomatic.UseVisualStyleBackColor = True
        '
        'RadioButtonManual
        '
        Me.RadioButtonManual.ForeColor = System.Drawing.Color.White
        Me.RadioButtonManual.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RadioButtonManual.Location = New System.Drawing.Point(14, 12)
        Me.RadioButtonManual.Name = "RadioButtonManual"
        Me.RadioButtonManual.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadioButtonManual.Size = New System.Drawing.Size(71, 21)
        Me.RadioButtonManual.TabIndex = 12
        Me.RadioButtonManual.Text = "Manual"
        Me.RadioButtonManual.UseVisualStyleBackColor = True
        '
        'GroupBoxManual
        '
        Me.GroupBoxManual.Controls.Add(Me.Label4)
        Me.GroupBoxManual.Controls.Add(Me.TrackBarManualBrightnessLevel)
        Me.GroupBoxManual.Enabled = False
        Me.GroupBoxManual.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.GroupBoxManual.ForeColor = System.Drawing.Color.White
        Me.GroupBoxManual.Location = New System.Drawing.Point(27, 31)
        Me.GroupBoxManual.Name = "GroupBoxManual"
        Me.GroupBoxManual.Size = New System.Drawing.Size(58, 316)
        Me.GroupBoxManual.TabIndex = 11
        Me.GroupBoxManual.TabStop = False
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(6, 286)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 20)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Min"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TrackBarManualBrightnessLevel
        '
        Me.TrackBarManualBrightnessLevel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TrackBarManualBrightnessLevel.LargeChange = 3
        Me.TrackBarManualBrightnessLevel.Location = New System.Drawing.Point(6, 19)
        Me.TrackBarManualBrightnessLevel.Maximum = 16
        Me.TrackBarManualBrightnessLevel.Minimum = 1
        Me.TrackBarManualBrightnessLevel.Name = "TrackBarManualBrightnessLevel"
        Me.TrackBarManualBrightnessLevel.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TrackBarManualBrightnessLevel.Size = New System.Drawing.Size(45, 264)
        Me.TrackBarManualBrightnessLevel.TabIndex = 2
        Me.TrackBarManualBrightnessLevel.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.TrackBarManualBrightnessLevel.Value = 1
        '
        'btnSetTime
        '
        Me.btnSetTime.BackColor = System.Drawing.Color.SlateGray
        Me.btnSetTime.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSetTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnSetTime.ForeColor = System.Drawing.Color.White
        Me.btnSetTime.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSetTime.Location = New System.Drawing.Point(257, 117)
        Me.btnSetTime.Name = "btnSetTime"
        Me.btnSetTime.Size = New System.Drawing.Size(110, 34)
        Me.btnSetTime.TabIndex = 20
        Me.btnSetTime.Text = "Set Time"
        Me.btnSetTime.UseVisualStyleBackColor = False
        '
        'btnSetDate
        '
        Me.btnSetDate.BackColor = System.Drawing.Color.SlateGray
        Me.btnSetDate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSetDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnSetDate.ForeColor = System.Drawing.Color.White
        Me.btnSetDate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSetDate.Location = New System.Drawing.Point(257, 223)
        Me.btnSetDate.Name = "btnSetDate"
        Me.btnSetDate.Size = New System.Drawing.Size(110, 34)
        Me.btnSetDate.TabIndex = 21
        Me.btnSetDate.Text = "Set Date"
        Me.btnSetDate.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.SlateGray
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnClose.ForeColor = System.Drawing.Color.White
        Me.btnClose.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnClose.Location = New System.Drawing.Point(257, 353)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(110, 34)
        Me.btnClose.TabIndex = 22
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'lblTime
        '
        Me.lblTime.ForeColor = System.Drawing.Color.White
        Me.lblTime.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTime.Location = New System.Drawing.Point(257, 82)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(110, 32)
        Me.lblTime.TabIndex = 8
        Me.lblTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDate
        '
        Me.lblDate.ForeColor = System.Drawing.Color.White
        Me.lblDate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblDate.Location = New System.Drawing.Point(257, 188)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(110, 32)
        Me.lblDate.TabIndex = 23
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SteelBlue
        Me.ClientSize = New System.Drawing.Size(386, 410)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.lblTime)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSetDate)
        Me.Controls.Add(Me.btnSetTime)
        Me.Controls.Add(Me.btnSetBrightness)
        Me.Controls.Add(Me.GroupBoxAutomatic)
        Me.Controls.Add(Me.RadioButtonAutomatic)
        Me.Controls.Add(Me.RadioButtonManual)
        Me.Controls.Add(Me.GroupBoxManual)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmSettings"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Settings"
        Me.GroupBoxAutomatic.ResumeLayout(False)
        Me.GroupBoxAutomatic.PerformLayout()
        CType(Me.TrackBarAutoMaxLevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarAutoMinLevel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxManual.ResumeLayout(False)
        Me.GroupBoxManual.PerformLayout()
        CType(Me.TrackBarManualBrightnessLevel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnSetBrightness As System.Windows.Forms.Button
    Friend WithEvents GroupBoxAutomatic As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TrackBarAutoMaxLevel As System.Windows.Forms.TrackBar
    Friend WithEvents TrackBarAutoMinLevel As System.Windows.Forms.TrackBar
    Friend WithEvents RadioButtonAutomatic As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonManual As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBoxManual As System.Windows.Forms.GroupBox
    Friend WithEvents TrackBarManualBrightnessLevel As System.Windows.Forms.TrackBar
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnSetTime As System.Windows.Forms.Button
    Friend WithEvents btnSetDate As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
End Class
