<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AeroForm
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.pb1 = New System.Windows.Forms.PictureBox()
        Me.pb2 = New System.Windows.Forms.PictureBox()
        Me.pb3 = New System.Windows.Forms.PictureBox()
        Me.pb4 = New System.Windows.Forms.PictureBox()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.lbl2 = New System.Windows.Forms.Label()
        Me.lbl3 = New System.Windows.Forms.Label()
        Me.lbl4 = New System.Windows.Forms.Label()
        Me.pb20 = New System.Windows.Forms.PictureBox()
        Me.lbl20 = New System.Windows.Forms.Label()
        Me.pb19 = New System.Windows.Forms.PictureBox()
        Me.lbl19 = New System.Windows.Forms.Label()
        Me.pb18 = New System.Windows.Forms.PictureBox()
        Me.lbl18 = New System.Windows.Forms.Label()
        Me.pb17 = New System.Windows.Forms.PictureBox()
        Me.lbl17 = New System.Windows.Forms.Label()
        Me.pb16 = New System.Windows.Forms.PictureBox()
        Me.lbl16 = New System.Windows.Forms.Label()
        Me.pb15 = New System.Windows.Forms.PictureBox()
        Me.lbl15 = New System.Windows.Forms.Label()
        Me.pb14 = New System.Windows.Forms.PictureBox()
        Me.lbl14 = New System.Windows.Forms.Label()
        Me.pb13 = New System.Windows.Forms.PictureBox()
        Me.lbl13 = New System.Windows.Forms.Label()
        Me.pb12 = New System.Windows.Forms.PictureBox()
        Me.lbl12 = New System.Windows.Forms.Label()
        Me.pb11 = New System.Windows.Forms.PictureBox()
        Me.lbl11 = New System.Windows.Forms.Label()
        Me.pb10 = New System.Windows.Forms.PictureBox()
        Me.lbl10 = New System.Windows.Forms.Label()
        Me.pb9 = New System.Windows.Forms.PictureBox()
        Me.lbl9 = New System.Windows.Forms.Label()
        Me.pb8 = New System.Windows.Forms.PictureBox()
        Me.lbl8 = New System.Windows.Forms.Label()
        Me.pb7 = New System.Windows.Forms.PictureBox()
        Me.lbl7 = New System.Windows.Forms.Label()
        Me.pb6 = New System.Windows.Forms.PictureBox()
        Me.lbl6 = New System.Windows.Forms.Label()
        Me.pb5 = New System.Windows.Forms.PictureBox()
        Me.lbl5 = New System.Windows.Forms.Label()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.btnSendDeviceLibrary = New System.Windows.Forms.Button()
        Me.btnSelectGraphic = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.pb1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top _
            Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.pb1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.pb2, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.pb3, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.pb4, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl3, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl4, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.pb20, 3, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl20, 3, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.pb19, 2, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl19, 2, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.pb18, 1, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl18, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.pb17, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl17, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.pb16, 3, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl16, 3, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.pb15, 2, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl15, 2, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.pb14, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl14, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.pb13, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl13, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.pb12, 3, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl12, 3, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.pb11, 2, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl11, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.pb10, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl10, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.pb9, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl9, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.pb8, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl8, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.pb7, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl7, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.pb6, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl6, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.pb5, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl5, 0, 2)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 10
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(624, 373)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'pb1
        '
        Me.pb1.BackColor = System.Drawing.Color.DimGray
        Me.pb1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pb1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pb1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pb1.Location = New System.Drawing.Point(3, 23)
        Me.pb1.Name = "pb1"
        Me.pb1.Size = New System.Drawing.Size(150, 48)
        Me.pb1.TabIndex = 0
        Me.pb1.TabStop = False
        '
        'pb2
        '
        Me.pb2.BackColor = System.Drawing.Color.DimGray
        Me.pb2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pb2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pb2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pb2.Location = New System.Drawing.Point(159, 23)
        Me.pb2.Name = "pb2"
        Me.pb2.Size = New System.Drawing.Size(150, 48)
        Me.pb2.TabIndex = 1
        Me.pb2.TabStop = False
        '
        'pb3
        '
        Me.pb3.BackColor = System.Drawing.Color.DimGray
        Me.pb3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pb3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pb3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pb3.Location = New System.Drawing.Point(315, 23)
        Me.pb3.Name = "pb3"
        Me.pb3.Size = New System.Drawing.Size(150, 48)
        Me.pb3.TabIndex = 2
        Me.pb3.TabStop = False
        '
        'pb4
        '
        Me.pb4.BackColor = System.Drawing.Color.DimGray
        Me.pb4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pb4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pb4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pb4.Location = New System.Drawing.Point(471, 23)
        Me.pb4.Name = "pb4"
        Me.pb4.Size = New System.Drawing.Size(150, 48)
        Me.pb4.TabIndex = 3
        Me.pb4.TabStop = False
        '
        'lbl1
        '
        Me.lbl1.AutoSize = True
        Me.lbl1.BackColor = System.Drawing.Color.Black
        Me.lbl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl1.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl1.ForeColor = System.Drawing.Color.White
        Me.lbl1.Location = New System.Drawing.Point(3, 0)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(150, 20)
        Me.lbl1.TabIndex = 20
        Me.lbl1.Text = "..."
        Me.lbl1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl2
        '
        Me.lbl2.AutoSize = True
        Me.lbl2.BackColor = System.Drawing.Color.Black
        Me.lbl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl2.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl2.Location = New System.Drawing.Point(159, 0)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(150, 20)
        Me.lbl2.TabIndex = 21
        Me.lbl2.Text = "..."
        Me.lbl2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl3
        '
        Me.lbl3.AutoSize = True
        Me.lbl3.BackColor = System.Drawing.Color.Black
        Me.lbl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl3.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl3.Location = New System.Drawing.Point(315, 0)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(150, 20)
        Me.lbl3.TabIndex = 22
        Me.lbl3.Text = "..."
        Me.lbl3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl4
        '
        Me.lbl4.AutoSize = True
        Me.lbl4.BackColor = System.Drawing.Color.Black
        Me.lbl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl4.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl4.Location = New System.Drawing.Point(471, 0)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(150, 20)
        Me.lbl4.TabIndex = 23
        Me.lbl4.Text = "..."
        Me.lbl4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pb20
        '
        Me.pb20.BackColor = System.Drawing.Color.DimGray
        Me.pb20.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pb20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pb20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pb20.Location = New System.Drawing.Point(471, 319)
        Me.pb20.Name = "pb20"
        Me.pb20.Size = New System.Drawing.Size(150, 51)
        Me.pb20.TabIndex = 19
        Me.pb20.TabStop = False
        '
        'lbl20
        '
        Me.lbl20.AutoSize = True
        Me.lbl20.BackColor = System.Drawing.Color.Black
        Me.lbl20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl20.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl20.Location = New System.Drawing.Point(471, 296)
        Me.lbl20.Name = "lbl20"
        Me.lbl20.Size = New System.Drawing.Size(150, 20)
        Me.lbl20.TabIndex = 39
        Me.lbl20.Text = "..."
        Me.lbl20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pb19
        '
        Me.pb19.BackColor = System.Drawing.Color.DimGray
        Me.pb19.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pb19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pb19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pb19.Location = New System.Drawing.Point(315, 319)
        Me.pb19.Name = "pb19"
        Me.pb19.Size = New System.Drawing.Size(150, 51)
        Me.pb19.TabIndex = 18
        Me.pb19.TabStop = False
        '
        'lbl19
        '
        Me.lbl19.AutoSize = True
        Me.lbl19.BackColor = System.Drawing.Color.Black
        Me.lbl19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl19.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl19.Location = New System.Drawing.Point(315, 296)
        Me.lbl19.Name = "lbl19"
        Me.lbl19.Size = New System.Drawing.Size(150, 20)
        Me.lbl19.TabIndex = 38
        Me.lbl19.Text = "..."
        Me.lbl19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pb18
        '
        Me.pb18.BackColor = System.Drawing.Color.DimGray
        Me.pb18.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pb18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pb18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pb18.Location = New System.Drawing.Point(159, 319)
        Me.pb18.Name = "pb18"
        Me.pb18.Size = New System.Drawing.Size(150, 51)
        Me.pb18.TabIndex = 17
        Me.pb18.TabStop = False
        '
        'lbl18
        '
        Me.lbl18.AutoSize = True
        Me.lbl18.BackColor = System.Drawing.Color.Black
        Me.lbl18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl18.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl18.Location = New System.Drawing.Point(159, 296)
        Me.lbl18.Name = "lbl18"
        Me.lbl18.Size = New System.Drawing.Size(150, 20)
        Me.lbl18.TabIndex = 37
        Me.lbl18.Text = "..."
        Me.lbl18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pb17
        '
        Me.pb17.BackColor = System.Drawing.Color.DimGray
        Me.pb17.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pb17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pb17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pb17.Location = New System.Drawing.Point(3, 319)
        Me.pb17.Name = "pb17"
        Me.pb17.Size = New System.Drawing.Size(150, 51)
        Me.pb17.TabIndex = 16
        Me.pb17.TabStop = False
        '
        'lbl17
        '
        Me.lbl17.AutoSize = True
        Me.lbl17.BackColor = System.Drawing.Color.Black
        Me.lbl17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl17.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl17.Location = New System.Drawing.Point(3, 296)
        Me.lbl17.Name = "lbl17"
        Me.lbl17.Size = New System.Drawing.Size(150, 20)
        Me.lbl17.TabIndex = 36
        Me.lbl17.Text = "..."
        Me.lbl17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pb16
        '
        Me.pb16.BackColor = System.Drawing.Color.DimGray
        Me.pb16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pb16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pb16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pb16.Location = New System.Drawing.Point(471, 245)
        Me.pb16.Name = "pb16"
        Me.pb16.Size = New System.Drawing.Size(150, 48)
        Me.pb16.TabIndex = 15
        Me.pb16.TabStop = False
        '
        'lbl16
        '
        Me.lbl16.AutoSize = True
        Me.lbl16.BackColor = System.Drawing.Color.Black
        Me.lbl16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl16.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl16.Location = New System.Drawing.Point(471, 222)
        Me.lbl16.Name = "lbl16"
        Me.lbl16.Size = New System.Drawing.Size(150, 20)
        Me.lbl16.TabIndex = 35
        Me.lbl16.Text = "..."
        Me.lbl16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pb15
        '
        Me.pb15.BackColor = System.Drawing.Color.DimGray
        Me.pb15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pb15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pb15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pb15.Location = New System.Drawing.Point(315, 245)
        Me.pb15.Name = "pb15"
        Me.pb15.Size = New System.Drawing.Size(150, 48)
        Me.pb15.TabIndex = 14
        Me.pb15.TabStop = False
        '
        'lbl15
        '
        Me.lbl15.AutoSize = True
        Me.lbl15.BackColor = System.Drawing.Color.Black
        Me.lbl15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl15.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl15.Location = New System.Drawing.Point(315, 222)
        Me.lbl15.Name = "lbl15"
        Me.lbl15.Size = New System.Drawing.Size(150, 20)
        Me.lbl15.TabIndex = 34
        Me.lbl15.Text = "..."
        Me.lbl15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pb14
        '
        Me.pb14.BackColor = System.Drawing.Color.DimGray
        Me.pb14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pb14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pb14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pb14.Location = New System.Drawing.Point(159, 245)
        Me.pb14.Name = "pb14"
        Me.pb14.Size = New System.Drawing.Size(150, 48)
        Me.pb14.TabIndex = 13
        Me.pb14.TabStop = False
        '
        'lbl14
        '
        Me.lbl14.AutoSize = True
        Me.lbl14.BackColor = System.Drawing.Color.Black
        Me.lbl14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl14.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl14.Location = New System.Drawing.Point(159, 222)
        Me.lbl14.Name = "lbl14"
        Me.lbl14.Size = New System.Drawing.Size(150, 20)
        Me.lbl14.TabIndex = 33
        Me.lbl14.Text = "..."
        Me.lbl14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pb13
        '
        Me.pb13.BackColor = System.Drawing.Color.DimGray
        Me.pb13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pb13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pb13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pb13.Location = New System.Drawing.Point(3, 245)
        Me.pb13.Name = "pb13"
        Me.pb13.Size = New System.Drawing.Size(150, 48)
        Me.pb13.TabIndex = 12
        Me.pb13.TabStop = False
        '
        'lbl13
        '
        Me.lbl13.AutoSize = True
        Me.lbl13.BackColor = System.Drawing.Color.Black
        Me.lbl13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl13.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl13.Location = New System.Drawing.Point(3, 222)
        Me.lbl13.Name = "lbl13"
        Me.lbl13.Size = New System.Drawing.Size(150, 20)
        Me.lbl13.TabIndex = 32
        Me.lbl13.Text = "..."
        Me.lbl13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pb12
        '
        Me.pb12.BackColor = System.Drawing.Color.DimGray
        Me.pb12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pb12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pb12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pb12.Location = New System.Drawing.Point(471, 171)
        Me.pb12.Name = "pb12"
        Me.pb12.Size = New System.Drawing.Size(150, 48)
        Me.pb12.TabIndex = 11
        Me.pb12.TabStop = False
        '
        'lbl12
        '
        Me.lbl12.AutoSize = True
        Me.lbl12.BackColor = System.Drawing.Color.Black
        Me.lbl12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl12.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl12.Location = New System.Drawing.Point(471, 148)
        Me.lbl12.Name = "lbl12"
        Me.lbl12.Size = New System.Drawing.Size(150, 20)
        Me.lbl12.TabIndex = 31
        Me.lbl12.Text = "..."
        Me.lbl12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pb11
        '
        Me.pb11.BackColor = System.Drawing.Color.DimGray
        Me.pb11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pb11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pb11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pb11.Location = New System.Drawing.Point(315, 171)
        Me.pb11.Name = "pb11"
        Me.pb11.Size = New System.Drawing.Size(150, 48)
        Me.pb11.TabIndex = 10
        Me.pb11.TabStop = False
        '
        'lbl11
        '
        Me.lbl11.AutoSize = True
        Me.lbl11.BackColor = System.Drawing.Color.Black
        Me.lbl11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl11.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl11.Location = New System.Drawing.Point(315, 148)
        Me.lbl11.Name = "lbl11"
        Me.lbl11.Size = New System.Drawing.Size(150, 20)
        Me.lbl11.TabIndex = 30
        Me.lbl11.Text = "..."
        Me.lbl11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pb10
        '
        Me.pb10.BackColor = System.Drawing.Color.DimGray
        Me.pb10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pb10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pb10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pb10.Location = New System.Drawing.Point(159, 171)
        Me.pb10.Name = "pb10"
        Me.pb10.Size = New System.Drawing.Size(150, 48)
        Me.pb10.TabIndex = 9
        Me.pb10.TabStop = False
        '
        'lbl10
        '
        Me.lbl10.AutoSize = True
        Me.lbl10.BackColor = System.Drawing.Color.Black
        Me.lbl10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl10.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl10.Location = New System.Drawing.Point(159, 148)
        Me.lbl10.Name = "lbl10"
        Me.lbl10.Size = New System.Drawing.Size(150, 20)
        Me.lbl10.TabIndex = 29
        Me.lbl10.Text = "..."
        Me.lbl10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pb9
        '
        Me.pb9.BackColor = System.Drawing.Color.DimGray
        Me.pb9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pb9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pb9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pb9.Location = New System.Drawing.Point(3, 171)
        Me.pb9.Name = "pb9"
        Me.pb9.Size = New System.Drawing.Size(150, 48)
        Me.pb9.TabIndex = 8
        Me.pb9.TabStop = False
        '
        'lbl9
        '
        Me.lbl9.AutoSize = True
        Me.lbl9.BackColor = System.Drawing.Color.Black
        Me.lbl9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl9.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl9.Location = New System.Drawing.Point(3, 148)
        Me.lbl9.Name = "lbl9"
        Me.lbl9.Size = New System.Drawing.Size(150, 20)
        Me.lbl9.TabIndex = 28
        Me.lbl9.Text = "..."
        Me.lbl9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pb8
        '
        Me.pb8.BackColor = System.Drawing.Color.DimGray
        Me.pb8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pb8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pb8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pb8.Location = New System.Drawing.Point(471, 97)
        Me.pb8.Name = "pb8"
        Me.pb8.Size = New System.Drawing.Size(150, 48)
        Me.pb8.TabIndex = 7
        Me.pb8.TabStop = False
        '
        'lbl8
        '
        Me.lbl8.AutoSize = True
        Me.lbl8.BackColor = System.Drawing.Color.Black
        Me.lbl8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl8.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl8.Location = New System.Drawing.Point(471, 74)
        Me.lbl8.Name = "lbl8"
        Me.lbl8.Size = New System.Drawing.Size(150, 20)
        Me.lbl8.TabIndex = 27
        Me.lbl8.Text = "..."
        Me.lbl8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pb7
        '
        Me.pb7.BackColor = System.Drawing.Color.DimGray
        Me.pb7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pb7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pb7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pb7.Location = New System.Drawing.Point(315, 97)
        Me.pb7.Name = "pb7"
        Me.pb7.Size = New System.Drawing.Size(150, 48)
        Me.pb7.TabIndex = 6
        Me.pb7.TabStop = False
        '
        'lbl7
        '
        Me.lbl7.AutoSize = True
        Me.lbl7.BackColor = System.Drawing.Color.Black
        Me.lbl7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl7.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl7.Location = New System.Drawing.Point(315, 74)
        Me.lbl7.Name = "lbl7"
        Me.lbl7.Size = New System.Drawing.Size(150, 20)
        Me.lbl7.TabIndex = 26
        Me.lbl7.Text = "..."
        Me.lbl7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pb6
        '
        Me.pb6.BackColor = System.Drawing.Color.DimGray
        Me.pb6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pb6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pb6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pb6.Location = New System.Drawing.Point(159, 97)
        Me.pb6.Name = "pb6"
        Me.pb6.Size = New System.Drawing.Size(150, 48)
        Me.pb6.TabIndex = 5
        Me.pb6.TabStop = False
        '
        'lbl6
        '
        Me.lbl6.AutoSize = True
        Me.lbl6.BackColor = System.Drawing.Color.Black
        Me.lbl6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl6.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl6.Location = New System.Drawing.Point(159, 74)
        Me.lbl6.Name = "lbl6"
        Me.lbl6.Size = New System.Drawing.Size(150, 20)
        Me.lbl6.TabIndex = 25
        Me.lbl6.Text = "..."
        Me.lbl6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pb5
        '
        Me.pb5.BackColor = System.Drawing.Color.DimGray
        Me.pb5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pb5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pb5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pb5.Location = New System.Drawing.Point(3, 97)
        Me.pb5.Name = "pb5"
        Me.pb5.Size = New System.Drawing.Size(150, 48)
        Me.pb5.TabIndex = 4
        Me.pb5.TabStop = False
        '
        'lbl5
        '
        Me.lbl5.AutoSize = True
        Me.lbl5.BackColor = System.Drawing.Color.Black
        Me.lbl5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl5.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl5.Location = New System.Drawing.Point(3, 74)
        Me.lbl5.Name = "lbl5"
        Me.lbl5.Size = New System.Drawing.Size(150, 20)
        Me.lbl5.TabIndex = 24
        Me.lbl5.Text = "..."
        Me.lbl5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.BackColor = System.Drawing.Color.Transparent
        Me.btnAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.btnAdd.ForeColor = System.Drawing.Color.Black
        Me.btnAdd.Location = New System.Drawing.Point(6, 398)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(69, 29)
        Me.btnAdd.TabIndex = 4
        Me.btnAdd.Text = "Add"
        Me.btnAdd.UseVisualStyleBackColor = False
        '
        'btnRemove
        '
        Me.btnRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnRemove.BackColor = System.Drawing.Color.Transparent
        Me.btnRemove.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.btnRemove.ForeColor = System.Drawing.Color.Black
        Me.btnRemove.Location = New System.Drawing.Point(81, 398)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(72, 29)
        Me.btnRemove.TabIndex = 5
        Me.btnRemove.Text = "Remove"
        Me.btnRemove.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.Black
        Me.btnClose.Location = New System.Drawing.Point(474, 398)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(138, 29)
        Me.btnClose.TabIndex = 6
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.OpenFileDialog1.Filter = "BMP files (*.bmp)|*.bmp|All files (*.*)|*.*"
        '
        'btnSendDeviceLibrary
        '
        Me.btnSendDeviceLibrary.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSendDeviceLibrary.BackColor = System.Drawing.Color.Transparent
        Me.btnSendDeviceLibrary.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.btnSendDeviceLibrary.ForeColor = System.Drawing.Color.Black
        Me.btnSendDeviceLibrary.Location = New System.Drawing.Point(162, 398)
        Me.btnSendDeviceLibrary.Name = "btnSendDeviceLibrary"
        Me.btnSendDeviceLibrary.Size = New System.Drawing.Size(240, 29)
        Me.btnSendDeviceLibrary.TabIndex = 8
        Me.btnSendDeviceLibrary.Text = "Send Library to Device"
        Me.btnSendDeviceLibrary.UseVisualStyleBackColor = False
        '
        'btnSelectGraphic
        '
        Me.btnSelectGraphic.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSelectGraphic.BackColor = System.Drawing.Color.Transparent
        Me.btnSelectGraphic.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.btnSelectGraphic.ForeColor = System.Drawing.Color.Black
        Me.btnSelectGraphic.Location = New System.Drawing.Point(162, 398)
        Me.btnSelectGraphic.Name = "btnSelectGraphic"
        Me.btnSelectGraphic.Size = New System.Drawing.Size(303, 29)
        Me.btnSelectGraphic.TabIndex = 9
        Me.btnSelectGraphic.Text = "OK"
        Me.btnSelectGraphic.UseVisualStyleBackColor = False
        Me.btnSelectGraphic.Visible = False
        '
        'AeroForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(624, 446)
        Me.Controls.Add(Me.btnSelectGraphic)
        Me.Controls.Add(Me.btnSendDeviceLibrary)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(640, 480)
        Me.Name = "AeroForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Graphic Library"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.pb1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pb1 As System.Windows.Forms.PictureBox
    Friend WithEvents pb2 As System.Windows.Forms.PictureBox
    Friend WithEvents pb3 As System.Windows.Forms.PictureBox
    Friend WithEvents pb4 As System.Windows.Forms.PictureBox
    Friend WithEvents pb5 As System.Windows.Forms.PictureBox
    Friend WithEvents pb6 As System.Windows.Forms.PictureBox
    Friend WithEvents pb7 As System.Windows.Forms.PictureBox
    Friend WithEvents pb8 As System.Windows.Forms.PictureBox
    Friend WithEvents pb9 As System.Windows.Forms.PictureBox
    Friend WithEvents pb10 As System.Windows.Forms.PictureBox
    Friend WithEvents pb11 As System.Windows.Forms.PictureBox
    Friend WithEvents pb12 As System.Windows.Forms.PictureBox
    Friend WithEvents pb13 As System.Windows.Forms.PictureBox
    Friend WithEvents pb14 As System.Windows.Forms.PictureBox
    Friend WithEvents pb15 As System.Windows.Forms.PictureBox
    Friend WithEvents pb16 As System.Windows.Forms.PictureBox
    Friend WithEvents pb17 As System.Windows.Forms.PictureBox
    Friend WithEvents pb18 As System.Windows.Forms.PictureBox
    Friend WithEvents pb19 As System.Windows.Forms.PictureBox
    Friend WithEvents pb20 As System.Windows.Forms.PictureBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents lbl2 As System.Windows.Forms.Label
    Friend WithEvents lbl3 As System.Windows.Forms.Label
    Friend WithEvents lbl4 As System.Windows.Forms.Label
    Friend WithEvents lbl5 As System.Windows.Forms.Label
    Friend WithEvents lbl6 As System.Windows.Forms.Label
    Friend WithEvents lbl7 As System.Windows.Forms.Label
    Friend WithEvents lbl8 As System.Windows.Forms.Label
    Friend WithEvents lbl9 As System.Windows.Forms.Label
    Friend WithEvents lbl10 As System.Windows.Forms.Label
    Friend WithEvents lbl11 As System.Windows.Forms.Label
    Friend WithEvents lbl12 As System.Windows.Forms.Label
    Friend WithEvents lbl13 As System.Windows.Forms.Label
    Friend WithEvents lbl14 As System.Windows.Forms.Label
    Friend WithEvents lbl15 As System.Windows.Forms.Label
    Friend WithEvents lbl16 As System.Windows.Forms.Label
    Friend WithEvents lbl17 As System.Windows.Forms.Label
    Friend WithEvents lbl18 As System.Windows.Forms.Label
    Friend WithEvents lbl19 As System.Windows.Forms.Label
    Friend WithEvents lbl20 As System.Windows.Forms.Label
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnSendDeviceLibrary As System.Windows.Forms.Button
    Friend WithEvents btnSelectGraphic As System.Windows.Forms.Button
End Class
