<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblURL = New System.Windows.Forms.Label()
        Me.lblCopyright = New System.Windows.Forms.Label()
        Me.lblTITLE = New System.Windows.Forms.Label()
        Me.lblLine = New System.Windows.Forms.Label()
        Me.ICO = New System.Windows.Forms.PictureBox()
        Me.ORDERBUTTON = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RESULTS = New System.Windows.Forms.ListBox()
        Me.lblShortDesc = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tBASE = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.R2 = New System.Windows.Forms.ListBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.R = New System.Windows.Forms.ListBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.DEPTH = New System.Windows.Forms.ComboBox()
        Me.chkHidden = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SIZEMIN = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SIZEMAX = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.tMask = New System.Windows.Forms.TextBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lDupes = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.ICO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel1.Controls.Add(Me.lblURL)
        Me.Panel1.Controls.Add(Me.lblCopyright)
        Me.Panel1.Location = New System.Drawing.Point(12, 505)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(799, 34)
        Me.Panel1.TabIndex = 0
        '
        'lblURL
        '
        Me.lblURL.AutoSize = True
        Me.lblURL.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblURL.Font = New System.Drawing.Font("Verdana", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblURL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblURL.Location = New System.Drawing.Point(533, 11)
        Me.lblURL.Name = "lblURL"
        Me.lblURL.Size = New System.Drawing.Size(213, 13)
        Me.lblURL.TabIndex = 1
        Me.lblURL.Text = "https://vendor.example"
        '
        'lblCopyright
        '
        Me.lblCopyright.AutoSize = True
        Me.lblCopyright.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCopyright.Location = New System.Drawing.Point(10, 11)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(224, 13)
        Me.lblCopyright.TabIndex = 0
        Me.lblCopyright.Text = "Copyright © Example Vendor"
        '
        'lblTITLE
        '
        Me.lblTITLE.AutoSize = True
        Me.lblTITLE.BackColor = System.Drawing.Color.White
        Me.lblTITLE.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTITLE.Location = New System.Drawing.Point(65, 9)
        Me.lblTITLE.Name = "lblTITLE"
        Me.lblTITLE.Size = New System.Drawing.Size(171, 24)
        Me.lblTITLE.TabIndex = 1
        Me.lblTITLE.Text = "Application Title"
        '
        'lblLine
        '
        Me.lblLine.BackColor = System.Drawing.Color.White
        Me.lblLine.Location = New System.Drawing.Point(-39, -1)
        Me.lblLine.Name = "lblLine"
        Me.lblLine.Size = New System.Drawing.Size(1020, 53)
        Me.lblLine.TabIndex = 2
        '
        'ICO
        '
        Me.ICO.Image = CType(resources.GetObject("ICO.Image"), System.Drawing.Image)
        Me.ICO.Location = New System.Drawing.Point(5, 2)
        Me.ICO.Name = "ICO"
        Me.ICO.Size = New System.Drawing.Size(45, 45)
        Me.ICO.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ICO.TabIndex = 3
        Me.ICO.TabStop = False
        '
        'ORDERBUTTON
        '
        Me.ORDERBUTTON.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(189, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ORDERBUTTON.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(108, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.ORDERBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ORDERBUTTON.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ORDERBUTTON.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ORDERBUTTON.Location = New System.Drawing.Point(661, 10)
        Me.ORDERBUTTON.Name = "ORDERBUTTON"
        Me.ORDERBUTTON.Size = New System.Drawing.Size(110, 30)
        Me.ORDERBUTTON.TabIndex = 4
        Me.ORDERBUTTON.Text = "Buy it Now"
        Me.ORDERBUTTON.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(-14, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1020, 1)
        Me.Label1.TabIndex = 5
        '
        'RESULTS
        '
        Me.RESULTS.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RESULTS.FormattingEnabled = True
        Me.RESULTS.ItemHeight = 12
        Me.RESULTS.Location = New System.Drawing.Point(12, 423)
        Me.RESULTS.Name = "RESULTS"
        Me.RESULTS.Size = New System.Drawing.Size(802, 76)
        Me.RESULTS.TabIndex = 6
        '
        'lblShortDesc
        '
        Me.lblShortDesc.AutoSize = True
        Me.lblShortDesc.BackColor = System.Drawing.Color.White
        Me.lblShortDesc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblShortDesc.Location = New System.Drawing.Point(66, 33)
        Me.lblShortDesc.Name = "lblShortDesc"
        Me.lblShortDesc.Size = New System.Drawing.Size(82, 14)
        Me.lblShortDesc.TabIndex = 13
        Me.lblShortDesc.Text = "Application Title"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(144, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(133, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Search in Directory"
        '
        'tBASE
        '
        Me.tBASE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tBASE.Location = New System.Drawing.Point(147, 91)
        Me.tBASE.Multiline = True
        Me.tBASE.Name = "tBASE"
        Me.tBASE.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tBASE.Size = New System.Drawing.Size(657, 51)
        Me.tBASE.TabIndex = 16
        Me.tBASE.Text = "C:\"
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(25, 99)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(116, 40)
        Me.Button2.TabIndex = 17
        Me.Button2.Text = "Select"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(535, 227)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(269, 52)
        Me.Button3.TabIndex = 20
        Me.Button3.Text = "Find Duplicates"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button9.Location = New System.Drawing.Point(353, 372)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(37, 21)
        Me.Button9.TabIndex = 58
        Me.Button9.Text = "X"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.Location = New System.Drawing.Point(353, 348)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(37, 25)
        Me.Button10.TabIndex = 59
        Me.Button10.Text = "Add"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button1.Location = New System.Drawing.Point(353, 317)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(37, 21)
        Me.Button1.TabIndex = 54
        Me.Button1.Text = "X"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'R2
        '
        Me.R2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.R2.FormattingEnabled = True
        Me.R2.IntegralHeight = False
        Me.R2.Location = New System.Drawing.Point(159, 347)
        Me.R2.Name = "R2"
        Me.R2.Size = New System.Drawing.Size(188, 44)
        Me.R2.TabIndex = 57
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(24, 348)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(125, 44)
        Me.Label7.TabIndex = 56
        Me.Label7.Text = "Ignore filenames that contain:"
        '
        'Button7
        '
        Me.Button7.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(353, 293)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(37, 25)
        Me.Button7.TabIndex = 55
        Me.Button7.Text = "Add"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'R
        '
        Me.R.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.R.FormattingEnabled = True
        Me.R.IntegralHeight = False
        Me.R.Location = New System.Drawing.Point(159, 293)
        Me.R.Name = "R"
        Me.R.Size = New System.Drawing.Size(188, 44)
        Me.R.TabIndex = 53
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(24, 293)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(129, 46)
        Me.Label8.TabIndex = 52
        Me.Label8.Text = "Only consider filenames that contain:"
        '
        'DEPTH
        '
        Me.DEPTH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DEPTH.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DEPTH.FormattingEnabled = True
        Me.DEPTH.Location = New System.Drawing.Point(147, 148)
        Me.DEPTH.Name = "DEPTH"
        Me.DEPTH.Size = New System.Drawing.Size(240, 24)
        Me.DEPTH.TabIndex = 60
        '
        'chkHidden
        '
        Me.chkHidden.AutoSize = True
        Me.chkHidden.Checked = True
        Me.chkHidden.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHidden.Location = New System.Drawing.Point(397, 152)
        Me.chkHidden.Name = "chkHidden"
        Me.chkHidden.Size = New System.Drawing.Size(138, 17)
        Me.chkHidden.TabIndex = 66
        Me.chkHidden.Text = "Search Hidden Files"
        Me.chkHidden.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(24, 266)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(123, 17)
        Me.Label2.TabIndex = 72
        Me.Label2.Text = "Files Between"
        '
        'SIZEMIN
        '
        Me.SIZEMIN.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SIZEMIN.FormattingEnabled = True
        Me.SIZEMIN.Location = New System.Drawing.Point(159, 260)
        Me.SIZEMIN.Name = "SIZEMIN"
        Me.SIZEMIN.Size = New System.Drawing.Size(76, 24)
        Me.SIZEMIN.TabIndex = 73
        Me.SIZEMIN.Text = "100"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(259, 266)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(28, 13)
        Me.Label4.TabIndex = 74
        Me.Label4.Text = "and"
        '
        'SIZEMAX
        '
        Me.SIZEMAX.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SIZEMAX.FormattingEnabled = True
        Me.SIZEMAX.Location = New System.Drawing.Point(289, 261)
        Me.SIZEMAX.Name = "SIZEMAX"
        Me.SIZEMAX.Size = New System.Drawing.Size(76, 24)
        Me.SIZEMAX.TabIndex = 75
        Me.SIZEMAX.Text = "Any"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(235, 266)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 13)
        Me.Label5.TabIndex = 76
        Me.Label5.Text = "KB"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(366, 268)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(23, 13)
        Me.Label6.TabIndex = 77
        Me.Label6.Text = "KB"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(24, 234)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(123, 17)
        Me.Label9.TabIndex = 79
        Me.Label9.Text = "Filename Mask"
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.Button5.Location = New System.Drawing.Point(238, 228)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(63, 26)
        Me.Button5.TabIndex = 81
        Me.Button5.Text = "Reset"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'tMask
        '
        Me.tMask.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tMask.Location = New System.Drawing.Point(159, 229)
        Me.tMask.Name = "tMask"
        Me.tMask.Size = New System.Drawing.Size(76, 23)
        Me.tMask.TabIndex = 80
        Me.tMask.Text = "*"
        '
        'Button4
        '
        Me.Button4.Enabled = False
        Me.Button4.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.Button4.Location = New System.Drawing.Point(431, 227)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(98, 52)
        Me.Button4.TabIndex = 82
        Me.Button4.Text = "Cancel"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(434, 308)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(368, 17)
        Me.Label10.TabIndex = 83
        Me.Label10.Text = "Searching Files"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lDupes
        '
        Me.lDupes.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(182, Byte), Integer))
        Me.lDupes.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lDupes.Location = New System.Drawing.Point(437, 345)
        Me.lDupes.Name = "lDupes"
        Me.lDupes.Size = New System.Drawing.Size(365, 40)
        Me.lDupes.TabIndex = 84
        Me.lDupes.Text = "0 / 0"
        Me.lDupes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(182, Byte), Integer))
        Me.Label11.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(427, 296)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(383, 101)
        Me.Label11.TabIndex = 85
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.Label12.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(427, 296)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(383, 41)
        Me.Label12.TabIndex = 97
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Main
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(826, 549)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lDupes)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.tMask)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.SIZEMAX)
        Me.Controls.Add(Me.SIZEMIN)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.chkHidden)
        Me.Controls.Add(Me.DEPTH)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.R2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.R)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.tBASE)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblShortDesc)
        Me.Controls.Add(Me.RESULTS)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ORDERBUTTON)
        Me.Controls.Add(Me.ICO)
        Me.Controls.Add(Me.lblTITLE)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblLine)
        Me.Controls.Add(Me.Label11)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Generate Word List"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.ICO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblURL As System.Windows.Forms.Label
    Friend WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents lblTITLE As System.Windows.Forms.Label
    Friend WithEvents lblLine As System.Windows.Forms.Label
    Friend WithEvents ICO As System.Windows.Forms.PictureBox
    Friend WithEvents ORDERBUTTON As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RESULTS As System.Windows.Forms.ListBox
    Friend WithEvents lblShortDesc As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tBASE As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents R2 As System.Windows.Forms.ListBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents R As System.Windows.Forms.ListBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents DEPTH As System.Windows.Forms.ComboBox
    Friend WithEvents chkHidden As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents SIZEMIN As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents SIZEMAX As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents tMask As System.Windows.Forms.TextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lDupes As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label

End Class
