<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Main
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
        Me.components = New System.ComponentModel.Container()
        Dim ListViewGroup1 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Hard Disk", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewGroup2 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Flash Drive / Memory Card", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"[C]", "[disk name]", "1.200 GB"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Gainsboro, Nothing)
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"[F]", "[cruzer]", "32 GB"}, -1)
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Main))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ListView_HardDisk = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CK_SystemDisk = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label_Line_2 = New System.Windows.Forms.Label()
        Me.Label_Progress_File = New System.Windows.Forms.Label()
        Me.Label_Progress_File_Border = New System.Windows.Forms.Label()
        Me.Label_Wipe_Bytes = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label_Wipe_File = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label_Line_1 = New System.Windows.Forms.Label()
        Me.WebBrowser_Stats = New System.Windows.Forms.WebBrowser()
        Me.Label_Progress_Total = New System.Windows.Forms.Label()
        Me.Label_Progress_Border = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label_TotBytes = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label_TotFiles = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button_Disk_Analyze = New System.Windows.Forms.Button()
        Me.Button_Disk_Wipe = New System.Windows.Forms.Button()
        Me.PB_Donate = New System.Windows.Forms.PictureBox()
        Me.Label_Donate = New System.Windows.Forms.Label()
        Me.Button_Refresh_Drives = New System.Windows.Forms.Button()
        Me.Timer_Update = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Close = New System.Windows.Forms.Timer(Me.components)
        Me.Button_Stop_Wipe = New System.Windows.Forms.Button()
        Me.Button_CkUpd = New System.Windows.Forms.Button()
        Me.Button_About = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PB_Donate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(1, 1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(150, 150)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'ListView_HardDisk
        '
        Me.ListView_HardDisk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ListView_HardDisk.BackColor = System.Drawing.Color.White
        Me.ListView_HardDisk.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.ListView_HardDisk.ForeColor = System.Drawing.Color.Black
        Me.ListView_HardDisk.FullRowSelect = True
        ListViewGroup1.Header = "Hard Disk"
        ListViewGroup1.Name = "ListViewGroup_HD"
        ListViewGroup2.Header = "Flash Drive / Memory Card"
        ListViewGroup2.Name = "ListViewGroup_FD"
        Me.ListView_HardDisk.Groups.AddRange(New System.Windows.Forms.ListViewGroup() {ListViewGroup1, ListViewGroup2})
        Me.ListView_HardDisk.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView_HardDisk.HideSelection = False
        ListViewItem1.Group = ListViewGroup1
        ListViewItem2.Group = ListViewGroup2
        Me.ListView_HardDisk.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, ListViewItem2})
        Me.ListView_HardDisk.Location = New System.Drawing.Point(163, 12)
        Me.ListView_HardDisk.MultiSelect = False
        Me.ListView_HardDisk.Name = "ListView_HardDisk"
        Me.ListView_HardDisk.Size = New System.Drawing.Size(341, 118)
        Me.ListView_HardDisk.TabIndex = 1
        Me.ListView_HardDisk.UseCompatibleStateImageBehavior = False
        Me.ListView_HardDisk.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Disk"
        Me.ColumnHeader1.Width = 44
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Label"
        Me.ColumnHeader2.Width = 188
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Size"
        Me.ColumnHeader3.Width = 83
        '
        'CK_SystemDisk
        '
        Me.CK_SystemDisk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CK_SystemDisk.AutoSize = True
        Me.CK_SystemDisk.Location = New System.Drawing.Point(164, 136)
        Me.CK_SystemDisk.Name = "CK_SystemDisk"
        Me.CK_SystemDisk.Size = New System.Drawing.Size(149, 17)
        Me.CK_SystemDisk.TabIndex = 2
        Me.CK_SystemDisk.Text = "Allow wipe of System Disk"
        Me.CK_SystemDisk.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.GroupBox1.Controls.Add(Me.Label_Line_2)
        Me.GroupBox1.Controls.Add(Me.Label_Progress_File)
        Me.GroupBox1.Controls.Add(Me.Label_Progress_File_Border)
        Me.GroupBox1.Controls.Add(Me.Label_Wipe_Bytes)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label_Wipe_File)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label_Line_1)
        Me.GroupBox1.Controls.Add(Me.WebBrowser_Stats)
        Me.GroupBox1.Controls.Add(Me.Label_Progress_Total)
        Me.GroupBox1.Controls.Add(Me.Label_Progress_Border)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label_TotBytes)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label_TotFiles)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 198)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(498, 114)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'Label_Line_2
        '
        Me.Label_Line_2.BackColor = System.Drawing.Color.White
        Me.Label_Line_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Line_2.Location = New System.Drawing.Point(6, 82)
        Me.Label_Line_2.Name = "Label_Line_2"
        Me.Label_Line_2.Size = New System.Drawing.Size(486, 5)
        Me.Label_Line_2.TabIndex = 123
        Me.Label_Line_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_Progress_File
        '
        Me.Label_Progress_File.BackColor = System.Drawing.Color.LawnGreen
        Me.Label_Progress_File.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Progress_File.Location = New System.Drawing.Point(73, 66)
        Me.Label_Progress_File.Name = "Label_Progress_File"
        Me.Label_Progress_File.Size = New System.Drawing.Size(40, 10)
        Me.Label_Progress_File.TabIndex = 122
        Me.Label_Progress_File.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_Progress_File_Border
        '
        Me.Label_Progress_File_Border.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Progress_File_Border.Location = New System.Drawing.Point(63, 69)
        Me.Label_Progress_File_Border.Name = "Label_Progress_File_Border"
        Me.Label_Progress_File_Border.Size = New System.Drawing.Size(427, 10)
        Me.Label_Progress_File_Border.TabIndex = 121
        Me.Label_Progress_File_Border.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_Wipe_Bytes
        '
        Me.Label_Wipe_Bytes.BackColor = System.Drawing.Color.White
        Me.Label_Wipe_Bytes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Wipe_Bytes.Location = New System.Drawing.Point(366, 46)
        Me.Label_Wipe_Bytes.Name = "Label_Wipe_Bytes"
        Me.Label_Wipe_Bytes.Size = New System.Drawing.Size(124, 20)
        Me.Label_Wipe_Bytes.TabIndex = 120
        Me.Label_Wipe_Bytes.Text = "350.185"
        Me.Label_Wipe_Bytes.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(329, 50)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(33, 13)
        Me.Label7.TabIndex = 119
        Me.Label7.Text = "Bytes"
        '
        'Label_Wipe_File
        '
        Me.Label_Wipe_File.BackColor = System.Drawing.Color.White
        Me.Label_Wipe_File.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Wipe_File.Location = New System.Drawing.Point(63, 46)
        Me.Label_Wipe_File.Name = "Label_Wipe_File"
        Me.Label_Wipe_File.Size = New System.Drawing.Size(229, 20)
        Me.Label_Wipe_File.TabIndex = 118
        Me.Label_Wipe_File.Text = "file_name_to_wipe.zip"
        Me.Label_Wipe_File.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(19, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 117
        Me.Label3.Text = "Wiping"
        '
        'Label_Line_1
        '
        Me.Label_Line_1.BackColor = System.Drawing.Color.White
        Me.Label_Line_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Line_1.Location = New System.Drawing.Point(6, 40)
        Me.Label_Line_1.Name = "Label_Line_1"
        Me.Label_Line_1.Size = New System.Drawing.Size(486, 5)
        Me.Label_Line_1.TabIndex = 116
        Me.Label_Line_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'WebBrowser_Stats
        '
        Me.WebBrowser_Stats.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser_Stats.Location = New System.Drawing.Point(450, -9)
        Me.WebBrowser_Stats.Margin = New System.Windows.Forms.Padding(0)
        Me.WebBrowser_Stats.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser_Stats.Name = "WebBrowser_Stats"
        Me.WebBrowser_Stats.ScriptErrorsSuppressed = True
        Me.WebBrowser_Stats.ScrollBarsEnabled = False
        Me.WebBrowser_Stats.Size = New System.Drawing.Size(48, 21)
        Me.WebBrowser_Stats.TabIndex = 115
        Me.WebBrowser_Stats.Visible = False
        '
        'Label_Progress_Total
        '
        Me.Label_Progress_Total.BackColor = System.Drawing.Color.Chartreuse
        Me.Label_Progress_Total.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Progress_Total.Location = New System.Drawing.Point(73, 86)
        Me.Label_Progress_Total.Name = "Label_Progress_Total"
        Me.Label_Progress_Total.Size = New System.Drawing.Size(40, 20)
        Me.Label_Progress_Total.TabIndex = 6
        Me.Label_Progress_Total.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_Progress_Border
        '
        Me.Label_Progress_Border.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Progress_Border.Location = New System.Drawing.Point(63, 89)
        Me.Label_Progress_Border.Name = "Label_Progress_Border"
        Me.Label_Progress_Border.Size = New System.Drawing.Size(427, 20)
        Me.Label_Progress_Border.TabIndex = 5
        Me.Label_Progress_Border.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 93)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Progress"
        '
        'Label_TotBytes
        '
        Me.Label_TotBytes.BackColor = System.Drawing.Color.White
        Me.Label_TotBytes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_TotBytes.Location = New System.Drawing.Point(366, 16)
        Me.Label_TotBytes.Name = "Label_TotBytes"
        Me.Label_TotBytes.Size = New System.Drawing.Size(124, 20)
        Me.Label_TotBytes.TabIndex = 3
        Me.Label_TotBytes.Text = "540.000.940"
        Me.Label_TotBytes.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(240, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Files size (cluster, bytes)"
        '
        'Label_TotFiles
        '
        Me.Label_TotFiles.BackColor = System.Drawing.Color.White
        Me.Label_TotFiles.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_TotFiles.Location = New System.Drawing.Point(63, 16)
        Me.Label_TotFiles.Name = "Label_TotFiles"
        Me.Label_TotFiles.Size = New System.Drawing.Size(148, 20)
        Me.Label_TotFiles.TabIndex = 1
        Me.Label_TotFiles.Text = "134.006"
        Me.Label_TotFiles.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(31, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Files"
        '
        'Button_Disk_Analyze
        '
        Me.Button_Disk_Analyze.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Disk_Analyze.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Disk_Analyze.Location = New System.Drawing.Point(179, 166)
        Me.Button_Disk_Analyze.Name = "Button_Disk_Analyze"
        Me.Button_Disk_Analyze.Size = New System.Drawing.Size(118, 30)
        Me.Button_Disk_Analyze.TabIndex = 4
        Me.Button_Disk_Analyze.Text = "Analyze Disk"
        Me.Button_Disk_Analyze.UseVisualStyleBackColor = True
        '
        'Button_Disk_Wipe
        '
        Me.Button_Disk_Wipe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Disk_Wipe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Disk_Wipe.Location = New System.Drawing.Point(354, 166)
        Me.Button_Disk_Wipe.Name = "Button_Disk_Wipe"
        Me.Button_Disk_Wipe.Size = New System.Drawing.Size(118, 30)
        Me.Button_Disk_Wipe.TabIndex = 5
        Me.Button_Disk_Wipe.Text = "WIPE Disk"
        Me.Button_Disk_Wipe.UseVisualStyleBackColor = True
        '
        'PB_Donate
        '
        Me.PB_Donate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Donate.Image = CType(resources.GetObject("PB_Donate.Image"), System.Drawing.Image)
        Me.PB_Donate.Location = New System.Drawing.Point(31, 143)
        Me.PB_Donate.Name = "PB_Donate"
        Me.PB_Donate.Size = New System.Drawing.Size(88, 35)
        Me.PB_Donate.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PB_Donate.TabIndex = 112
        Me.PB_Donate.TabStop = False
        '
        'Label_Donate
        '
        Me.Label_Donate.AutoSize = True
        Me.Label_Donate.BackColor = System.Drawing.Color.Gold
        Me.Label_Donate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_Donate.ForeColor = System.Drawing.Color.Black
        Me.Label_Donate.Location = New System.Drawing.Point(31, 181)
        Me.Label_Donate.Name = "Label_Donate"
        Me.Label_Donate.Size = New System.Drawing.Size(88, 13)
        Me.Label_Donate.TabIndex = 113
        Me.Label_Donate.Text = "Donate && register"
        '
        'Button_Refresh_Drives
        '
        Me.Button_Refresh_Drives.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Refresh_Drives.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Refresh_Drives.Location = New System.Drawing.Point(386, 133)
        Me.Button_Refresh_Drives.Name = "Button_Refresh_Drives"
        Me.Button_Refresh_Drives.Size = New System.Drawing.Size(118, 24)
        Me.Button_Refresh_Drives.TabIndex = 114
        Me.Button_Refresh_Drives.Text = "Refresh Drives"
        Me.Button_Refresh_Drives.UseVisualStyleBackColor = True
        '
        'Timer_Update
        '
        Me.Timer_Update.Interval = 30000
        '
        'Timer_Close
        '
        Me.Timer_Close.Interval = 10000
        '
        'Button_Stop_Wipe
        '
        Me.Button_Stop_Wipe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Stop_Wipe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Stop_Wipe.Location = New System.Drawing.Point(250, 159)
        Me.Button_Stop_Wipe.Name = "Button_Stop_Wipe"
        Me.Button_Stop_Wipe.Size = New System.Drawing.Size(118, 30)
        Me.Button_Stop_Wipe.TabIndex = 115
        Me.Button_Stop_Wipe.Text = "STOP"
        Me.Button_Stop_Wipe.UseVisualStyleBackColor = True
        Me.Button_Stop_Wipe.Visible = False
        '
        'Button_CkUpd
        '
        Me.Button_CkUpd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_CkUpd.Location = New System.Drawing.Point(267, 313)
        Me.Button_CkUpd.Name = "Button_CkUpd"
        Me.Button_CkUpd.Size = New System.Drawing.Size(163, 23)
        Me.Button_CkUpd.TabIndex = 116
        Me.Button_CkUpd.Text = "Check for software updates"
        Me.Button_CkUpd.UseVisualStyleBackColor = True
        '
        'Button_About
        '
        Me.Button_About.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_About.Location = New System.Drawing.Point(445, 313)
        Me.Button_About.Name = "Button_About"
        Me.Button_About.Size = New System.Drawing.Size(59, 23)
        Me.Button_About.TabIndex = 117
        Me.Button_About.Text = "About"
        Me.Button_About.UseVisualStyleBackColor = True
        '
        'Form_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(509, 339)
        Me.Controls.Add(Me.Button_About)
        Me.Controls.Add(Me.Button_CkUpd)
        Me.Controls.Add(Me.Button_Stop_Wipe)
        Me.Controls.Add(Me.Button_Refresh_Drives)
        Me.Controls.Add(Me.PB_Donate)
        Me.Controls.Add(Me.Label_Donate)
        Me.Controls.Add(Me.Button_Disk_Wipe)
        Me.Controls.Add(Me.Button_Disk_Analyze)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.CK_SystemDisk)
        Me.Controls.Add(Me.ListView_HardDisk)
        Me.Controls.Add(Me.PictureBox1)
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(525, 377)
        Me.Name = "Form_Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "My Disk Wiper"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PB_Donate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ListView_HardDisk As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CK_SystemDisk As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label_TotBytes As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label_TotFiles As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label_Progress_Border As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button_Disk_Analyze As System.Windows.Forms.Button
    Friend WithEvents Button_Disk_Wipe As System.Windows.Forms.Button
    Friend WithEvents PB_Donate As System.Windows.Forms.PictureBox
    Friend WithEvents Label_Donate As System.Windows.Forms.Label
    Friend WithEvents Button_Refresh_Drives As System.Windows.Forms.Button
    Friend WithEvents Label_Progress_Total As System.Windows.Forms.Label
    Friend WithEvents Timer_Update As System.Windows.Forms.Timer
    Friend WithEvents Timer_Close As System.Windows.Forms.Timer
    Friend WithEvents WebBrowser_Stats As System.Windows.Forms.WebBrowser
    Friend WithEvents Label_Progress_File As System.Windows.Forms.Label
    Friend WithEvents Label_Progress_File_Border As System.Windows.Forms.Label
    Friend WithEvents Label_Wipe_Bytes As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label_Wipe_File As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label_Line_1 As System.Windows.Forms.Label
    Friend WithEvents Label_Line_2 As System.Windows.Forms.Label
    Friend WithEvents Button_Stop_Wipe As System.Windows.Forms.Button
    Friend WithEvents Button_CkUpd As Button
    Friend WithEvents Button_About As Button
End Class
