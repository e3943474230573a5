<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DataGridViewMessages = New System.Windows.Forms.DataGridView()
        Me.Display = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Type = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Font = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.scroll = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Duration = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripComboBoxCommunicationType = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripTextBoxCommunicationSettings = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonSettings = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonGraphicLibrary = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonUpload = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.lblCompany = New System.Windows.Forms.Label()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnMoveDown = New System.Windows.Forms.Button()
        Me.btnMoveUp = New System.Windows.Forms.Button()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.btnEdit = New System.Windows.Forms.Button()
        CType(Me.DataGridViewMessages, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridViewMessages
        '
        Me.DataGridViewMessages.AllowUserToAddRows = False
        Me.DataGridViewMessages.AllowUserToDeleteRows = False
        Me.DataGridViewMessages.AllowUserToResizeRows = False
        Me.DataGridViewMessages.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewMessages.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewMessages.BackgroundColor = System.Drawing.Color.White
        Me.DataGridViewMessages.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridViewMessages.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        Me.DataGridViewMessages.ColumnHeadersHeight = 25
        Me.DataGridViewMessages.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridViewMessages.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Display, Me.Type, Me.Description, Me.Font, Me.scroll, Me.Duration})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewMessages.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewMessages.GridColor = System.Drawing.Color.Black
        Me.DataGridViewMessages.Location = New System.Drawing.Point(35, 83)
        Me.DataGridViewMessages.MultiSelect = False
        Me.DataGridViewMessages.Name = "DataGridViewMessages"
        Me.DataGridViewMessages.ReadOnly = True
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Book Antiqua", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewMessages.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewMessages.RowHeadersVisible = False
        Me.DataGridViewMessages.RowHeadersWidth = 25
        Me.DataGridViewMessages.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridViewMessages.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Book Antiqua", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.DataGridViewMessages.RowTemplate.Height = 25
        Me.DataGridViewMessages.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewMessages.Size = New System.Drawing.Size(739, 364)
        Me.DataGridViewMessages.TabIndex = 1
        '
        'Display
        '
        Me.Display.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Book Antiqua", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        DataGridViewCellStyle1.NullValue = False
        Me.Display.DefaultCellStyle = DataGridViewCellStyle1
        Me.Display.FillWeight = 34.65856!
        Me.Display.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Display.HeaderText = "Dislplay"
        Me.Display.MinimumWidth = 15
        Me.Display.Name = "Display"
        Me.Display.ReadOnly = True
        Me.Display.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Display.Width = 49
        '
        'Type
        '
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Book Antiqua", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Type.DefaultCellStyle = DataGridViewCellStyle2
        Me.Type.FillWeight = 45.04269!
        Me.Type.HeaderText = "Type"
        Me.Type.Items.AddRange(New Object() {"Text", "Text (Up to 4 lines)", "Graphic", "Time", "Date", "Temperature"})
        Me.Type.MinimumWidth = 20
        Me.Type.Name = "Type"
        Me.Type.ReadOnly = True
        '
        'Description
        '
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Book Antiqua", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Description.DefaultCellStyle = DataGridViewCellStyle3
        Me.Description.FillWeight = 132.3872!
        Me.Description.HeaderText = "Description"
        Me.Description.MinimumWidth = 60
        Me.Description.Name = "Description"
        Me.Description.ReadOnly = True
        Me.Description.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Font
        '
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Book Antiqua", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Font.DefaultCellStyle = DataGridViewCellStyle4
        Me.Font.FillWeight = 43.91183!
        Me.Font.HeaderText = "Font"
        Me.Font.Items.AddRange(New Object() {"Small", "Big", "Big Caps", "Rotated"})
        Me.Font.MinimumWidth = 20
        Me.Font.Name = "Font"
        Me.Font.ReadOnly = True
        '
        'scroll
        '
        Me.scroll.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.scroll.FillWeight = 14.92118!
        Me.scroll.HeaderText = "Scroll"
        Me.scroll.MinimumWidth = 10
        Me.scroll.Name = "scroll"
        Me.scroll.ReadOnly = True
        Me.scroll.Width = 39
        '
        'Duration
        '
        Me.Duration.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Book Antiqua", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Duration.DefaultCellStyle = DataGridViewCellStyle5
        Me.Duration.FillWeight = 23.02581!
        Me.Duration.HeaderText = "Duration"
        Me.Duration.MinimumWidth = 15
        Me.Duration.Name = "Duration"
        Me.Duration.ReadOnly = True
        Me.Duration.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Duration.Width = 53
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.SteelBlue
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonExit, Me.ToolStripSeparator1, Me.ToolStripComboBoxCommunicationType, Me.ToolStripTextBoxCommunicationSettings, Me.ToolStripSeparator2, Me.ToolStripButtonSettings, Me.ToolStripSeparator3, Me.ToolStripButtonGraphicLibrary, Me.ToolStripSeparator4, Me.ToolStripButtonUpload, Me.ToolStripProgressBar})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(876, 59)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButtonExit
        '
        Me.ToolStripButtonExit.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ToolStripButtonExit.ForeColor = System.Drawing.Color.White
        Me.ToolStripButtonExit.Image = CType(resources.GetObject("ToolStripButtonExit.Image"), System.Drawing.Image)
        Me.ToolStripButtonExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonExit.Name = "ToolStripButtonExit"
        Me.ToolStripButtonExit.Size = New System.Drawing.Size(71, 56)
        Me.ToolStripButtonExit.Text = "Exit"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 59)
        '
        'ToolStripComboBoxCommunicationType
        '
        Me.ToolStripComboBoxCommunicationType.AutoSize = False
        Me.ToolStripComboBoxCommunicationType.BackColor = System.Drawing.Color.White
        Me.ToolStripComboBoxCommunicationType.Name = "ToolStripComboBoxCommunicationType"
        Me.ToolStripComboBoxCommunicationType.Size = New System.Drawing.Size(121, 23)
        '
        'ToolStripTextBoxCommunicationSettings
        '
        Me.ToolStripTextBoxCommunicationSettings.AutoSize = False
        Me.ToolStripTextBoxCommunicationSettings.Name = "ToolStripTextBoxCommunicationSettings"
        Me.ToolStripTextBoxCommunicationSettings.Size = New System.Drawing.Size(120, 25)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 59)
        '
        'ToolStripButtonSettings
        '
        Me.ToolStripButtonSettings.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripButtonSettings.ForeColor = System.Drawing.Color.White
        Me.ToolStripButtonSettings.Image = CType(resources.GetObject("ToolStripButtonSettings.Image"), System.Drawing.Image)
        Me.ToolStripButtonSettings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonSettings.Name = "ToolStripButtonSettings"
        Me.ToolStripButtonSettings.Size = New System.Drawing.Size(70, 56)
        Me.ToolStripButtonSettings.Text = "Settings"
        Me.ToolStripButtonSettings.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 59)
        '
        'ToolStripButtonGraphicLibrary
        '
        Me.ToolStripButtonGraphicLibrary.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ToolStripButtonGraphicLibrary.ForeColor = System.Drawing.Color.White
        Me.ToolStripButtonGraphicLibrary.Image = CType(resources.GetObject("ToolStripButtonGraphicLibrary.Image"), System.Drawing.Image)
        Me.ToolStripButtonGraphicLibrary.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonGraphicLibrary.Name = "ToolStripButtonGraphicLibrary"
        Me.ToolStripButtonGraphicLibrary.Size = New System.Drawing.Size(121, 56)
        Me.ToolStripButtonGraphicLibrary.Text = "Graphic Library"
        Me.ToolStripButtonGraphicLibrary.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 59)
        '
        'ToolStripButtonUpload
        '
        Me.ToolStripButtonUpload.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ToolStripButtonUpload.ForeColor = System.Drawing.Color.White
        Me.ToolStripButtonUpload.Image = CType(resources.GetObject("ToolStripButtonUpload.Image"), System.Drawing.Image)
        Me.ToolStripButtonUpload.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonUpload.Name = "ToolStripButtonUpload"
        Me.ToolStripButtonUpload.Size = New System.Drawing.Size(63, 56)
        Me.ToolStripButtonUpload.Text = "Upload"
        Me.ToolStripButtonUpload.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.ToolStripButtonUpload.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripProgressBar
        '
        Me.ToolStripProgressBar.AutoSize = False
        Me.ToolStripProgressBar.Name = "ToolStripProgressBar"
        Me.ToolStripProgressBar.Size = New System.Drawing.Size(250, 15)
        Me.ToolStripProgressBar.Step = 1
        Me.ToolStripProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ToolStripProgressBar.Visible = False
        '
        'lblCompany
        '
        Me.lblCompany.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCompany.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCompany.Font = New System.Drawing.Font("Arial Black", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lblCompany.ForeColor = System.Drawing.Color.White
        Me.lblCompany.Location = New System.Drawing.Point(35, 450)
        Me.lblCompany.Name = "lblCompany"
        Me.lblCompany.Size = New System.Drawing.Size(804, 26)
        Me.lblCompany.TabIndex = 3
        Me.lblCompany.Text = "Northwind Displays"
        Me.lblCompany.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnAdd.Location = New System.Drawing.Point(789, 149)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(75, 23)
        Me.btnAdd.TabIndex = 2
        Me.btnAdd.Text = "Add"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnDelete.Location = New System.Drawing.Point(789, 207)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 23)
        Me.btnDelete.TabIndex = 4
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnMoveDown
        '
        Me.btnMoveDown.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnMoveDown.Location = New System.Drawing.Point(789, 298)
        Me.btnMoveDown.Name = "btnMoveDown"
        Me.btnMoveDown.Size = New System.Drawing.Size(75, 23)
        Me.btnMoveDown.TabIndex = 6
        Me.btnMoveDown.Text = "Move Down"
        Me.btnMoveDown.UseVisualStyleBackColor = True
        '
        'btnMoveUp
        '
        Me.btnMoveUp.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnMoveUp.Location = New System.Drawing.Point(789, 269)
        Me.btnMoveUp.Name = "btnMoveUp"
        Me.btnMoveUp.Size = New System.Drawing.Size(75, 23)
        Me.btnMoveUp.TabIndex = 5
        Me.btnMoveUp.Text = "MoveUp"
        Me.btnMoveUp.UseVisualStyleBackColor = True
        '
        'DataGridViewImageColumn1
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Book Antiqua", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        DataGridViewCellStyle8.NullValue = CType(resources.GetObject("DataGridViewCellStyle8.NullValue"), Object)
        Me.DataGridViewImageColumn1.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewImageColumn1.FillWeight = 5.0!
        Me.DataGridViewImageColumn1.HeaderText = ""
        Me.DataGridViewImageColumn1.Image = My.Resources.Resources.Up
        Me.DataGridViewImageColumn1.MinimumWidth = 10
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewImageColumn1.Width = 18
        '
        'DataGridViewImageColumn2
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Book Antiqua", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        DataGridViewCellStyle9.NullValue = CType(resources.GetObject("DataGridViewCellStyle9.NullValue"), Object)
        Me.DataGridViewImageColumn2.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewImageColumn2.FillWeight = 5.0!
        Me.DataGridViewImageColumn2.HeaderText = ""
        Me.DataGridViewImageColumn2.Image = My.Resources.Resources.Down
        Me.DataGridViewImageColumn2.MinimumWidth = 10
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        Me.DataGridViewImageColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewImageColumn2.Width = 17
        '
        'btnEdit
        '
        Me.btnEdit.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnEdit.Location = New System.Drawing.Point(789, 178)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(75, 23)
        Me.btnEdit.TabIndex = 3
        Me.btnEdit.Text = "Edit"
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SteelBlue
        Me.ClientSize = New System.Drawing.Size(876, 485)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.btnMoveDown)
        Me.Controls.Add(Me.btnMoveUp)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.lblCompany)
        Me.Controls.Add(Me.DataGridViewMessages)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(892, 523)
        Me.Name = "frmMain"
        Me.Text = "MoniTicker"
        CType(Me.DataGridViewMessages, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridViewMessages As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripComboBoxCommunicationType As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripTextBoxCommunicationSettings As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripProgressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripButtonUpload As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonGraphicLibrary As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblCompany As System.Windows.Forms.Label
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn2 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnMoveDown As System.Windows.Forms.Button
    Friend WithEvents btnMoveUp As System.Windows.Forms.Button
    Friend WithEvents ToolStripButtonSettings As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents Display As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Type As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Description As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Font As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents scroll As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Duration As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
