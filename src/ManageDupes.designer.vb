<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ManageDupes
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
        Me.Button1 = New System.Windows.Forms.Button()
        Me.OUTPUTFORMAT = New System.Windows.Forms.ListBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.L1 = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LCOUNT1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lPath = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lFileSize = New System.Windows.Forms.Label()
        Me.lCopiesFound = New System.Windows.Forms.Label()
        Me.chkConfirm = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(711, 11)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(160, 34)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Export Results..."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'OUTPUTFORMAT
        '
        Me.OUTPUTFORMAT.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OUTPUTFORMAT.FormattingEnabled = True
        Me.OUTPUTFORMAT.IntegralHeight = False
        Me.OUTPUTFORMAT.ItemHeight = 14
        Me.OUTPUTFORMAT.Location = New System.Drawing.Point(578, 11)
        Me.OUTPUTFORMAT.Name = "OUTPUTFORMAT"
        Me.OUTPUTFORMAT.Size = New System.Drawing.Size(127, 34)
        Me.OUTPUTFORMAT.TabIndex = 63
        '
        'L1
        '
        Me.L1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L1.FormattingEnabled = True
        Me.L1.IntegralHeight = False
        Me.L1.Location = New System.Drawing.Point(16, 68)
        Me.L1.Name = "L1"
        Me.L1.Size = New System.Drawing.Size(855, 216)
        Me.L1.Sorted = True
        Me.L1.TabIndex = 64
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 16)
        Me.Label1.TabIndex = 65
        Me.Label1.Text = "Results"
        '
        'LCOUNT1
        '
        Me.LCOUNT1.Location = New System.Drawing.Point(723, 51)
        Me.LCOUNT1.Name = "LCOUNT1"
        Me.LCOUNT1.Size = New System.Drawing.Size(145, 13)
        Me.LCOUNT1.TabIndex = 68
        Me.LCOUNT1.Text = "0"
        Me.LCOUNT1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(13, 333)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(101, 16)
        Me.Label3.TabIndex = 70
        Me.Label3.Text = "Selected File"
        '
        'lPath
        '
        Me.lPath.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.lPath.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lPath.Location = New System.Drawing.Point(24, 364)
        Me.lPath.Name = "lPath"
        Me.lPath.Size = New System.Drawing.Size(649, 59)
        Me.lPath.TabIndex = 71
        Me.lPath.Text = "0"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(182, Byte), Integer))
        Me.Label11.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(15, 355)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(667, 123)
        Me.Label11.TabIndex = 86
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(699, 355)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(168, 41)
        Me.Button2.TabIndex = 87
        Me.Button2.Text = "Open Folder"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(699, 437)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(168, 41)
        Me.Button3.TabIndex = 88
        Me.Button3.Text = "Delete File"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(182, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(24, 431)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 16)
        Me.Label2.TabIndex = 89
        Me.Label2.Text = "File Size:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(182, Byte), Integer))
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(24, 452)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(111, 16)
        Me.Label4.TabIndex = 90
        Me.Label4.Text = "Copies Found:"
        '
        'lFileSize
        '
        Me.lFileSize.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(182, Byte), Integer))
        Me.lFileSize.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lFileSize.Location = New System.Drawing.Point(141, 432)
        Me.lFileSize.Name = "lFileSize"
        Me.lFileSize.Size = New System.Drawing.Size(265, 16)
        Me.lFileSize.TabIndex = 91
        Me.lFileSize.Text = "0"
        '
        'lCopiesFound
        '
        Me.lCopiesFound.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(182, Byte), Integer))
        Me.lCopiesFound.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lCopiesFound.Location = New System.Drawing.Point(141, 453)
        Me.lCopiesFound.Name = "lCopiesFound"
        Me.lCopiesFound.Size = New System.Drawing.Size(265, 16)
        Me.lCopiesFound.TabIndex = 92
        Me.lCopiesFound.Text = "0"
        '
        'chkConfirm
        '
        Me.chkConfirm.AutoSize = True
        Me.chkConfirm.Checked = True
        Me.chkConfirm.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkConfirm.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkConfirm.Location = New System.Drawing.Point(726, 414)
        Me.chkConfirm.Name = "chkConfirm"
        Me.chkConfirm.Size = New System.Drawing.Size(113, 17)
        Me.chkConfirm.TabIndex = 93
        Me.chkConfirm.Text = "Confirm Delete"
        Me.chkConfirm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkConfirm.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(13, 289)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(526, 13)
        Me.Label5.TabIndex = 94
        Me.Label5.Text = "Once a file is deleted it will be removed from this list. You should leave 1 copy" & _
            " of each file."
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(806, 285)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(65, 21)
        Me.Button4.TabIndex = 95
        Me.Button4.Text = "Refresh"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.Label6.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(15, 355)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(667, 69)
        Me.Label6.TabIndex = 96
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ManageDupes
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(883, 492)
        Me.Controls.Add(Me.lPath)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.chkConfirm)
        Me.Controls.Add(Me.lCopiesFound)
        Me.Controls.Add(Me.lFileSize)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LCOUNT1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.L1)
        Me.Controls.Add(Me.OUTPUTFORMAT)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label11)
        Me.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ManageDupes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Manage Duplicate Files"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents OUTPUTFORMAT As System.Windows.Forms.ListBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents L1 As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LCOUNT1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lPath As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lFileSize As System.Windows.Forms.Label
    Friend WithEvents lCopiesFound As System.Windows.Forms.Label
    Friend WithEvents chkConfirm As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
