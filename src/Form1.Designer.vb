<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.c1deselall = New System.Windows.Forms.Button()
        Me.c1selall = New System.Windows.Forms.Button()
        Me.CheckedListBox1 = New System.Windows.Forms.CheckedListBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblstatus = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnunlock = New System.Windows.Forms.Button()
        Me.btnreloaddc = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblinfo = New System.Windows.Forms.Label()
        Me.dcloaderr = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.c2deselall = New System.Windows.Forms.Button()
        Me.c2selall = New System.Windows.Forms.Button()
        Me.lblevtquerystatus = New System.Windows.Forms.Label()
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar()
        Me.lblIsLocked = New System.Windows.Forms.RichTextBox()
        Me.btnchecklogs = New System.Windows.Forms.Button()
        Me.CheckedListBox2 = New System.Windows.Forms.CheckedListBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.tboxlogs = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.txtsystemname = New System.Windows.Forms.TextBox()
        Me.lblsystemname = New System.Windows.Forms.Label()
        Me.btnquerylogs = New System.Windows.Forms.Button()
        Me.lblpicktime = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tabInfo = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.tabInfo.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.tabInfo)
        Me.TabControl1.Location = New System.Drawing.Point(12, 27)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(557, 393)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage1.Controls.Add(Me.Panel3)
        Me.TabPage1.Controls.Add(Me.Panel2)
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Controls.Add(Me.lblinfo)
        Me.TabPage1.Controls.Add(Me.dcloaderr)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(549, 367)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Enter user name"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.c1deselall)
        Me.Panel3.Controls.Add(Me.c1selall)
        Me.Panel3.Controls.Add(Me.CheckedListBox1)
        Me.Panel3.Location = New System.Drawing.Point(3, 68)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(245, 300)
        Me.Panel3.TabIndex = 14
        '
        'c1deselall
        '
        Me.c1deselall.BackColor = System.Drawing.SystemColors.Control
        Me.c1deselall.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.c1deselall.Location = New System.Drawing.Point(104, 262)
        Me.c1deselall.Name = "c1deselall"
        Me.c1deselall.Size = New System.Drawing.Size(80, 22)
        Me.c1deselall.TabIndex = 12
        Me.c1deselall.Text = "Deselect all"
        Me.c1deselall.UseVisualStyleBackColor = False
        Me.c1deselall.Visible = False
        '
        'c1selall
        '
        Me.c1selall.BackColor = System.Drawing.SystemColors.Control
        Me.c1selall.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.c1selall.Location = New System.Drawing.Point(24, 262)
        Me.c1selall.Name = "c1selall"
        Me.c1selall.Size = New System.Drawing.Size(63, 22)
        Me.c1selall.TabIndex = 11
        Me.c1selall.Text = "Select all"
        Me.c1selall.UseVisualStyleBackColor = False
        Me.c1selall.Visible = False
        '
        'CheckedListBox1
        '
        Me.CheckedListBox1.CheckOnClick = True
        Me.CheckedListBox1.FormattingEnabled = True
        Me.CheckedListBox1.Location = New System.Drawing.Point(44, 9)
        Me.CheckedListBox1.Name = "CheckedListBox1"
        Me.CheckedListBox1.ScrollAlwaysVisible = True
        Me.CheckedListBox1.Size = New System.Drawing.Size(119, 244)
        Me.CheckedListBox1.TabIndex = 0
        Me.CheckedListBox1.Visible = False
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.lblstatus)
        Me.Panel2.Controls.Add(Me.ProgressBar1)
        Me.Panel2.Location = New System.Drawing.Point(248, 305)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(302, 63)
        Me.Panel2.TabIndex = 13
        '
        'lblstatus
        '
        Me.lblstatus.AutoSize = True
        Me.lblstatus.Location = New System.Drawing.Point(103, 0)
        Me.lblstatus.Name = "lblstatus"
        Me.lblstatus.Size = New System.Drawing.Size(39, 13)
        Me.lblstatus.TabIndex = 10
        Me.lblstatus.Text = "Label2"
        Me.lblstatus.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(96, 25)
        Me.ProgressBar1.Maximum = 200
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(171, 16)
        Me.ProgressBar1.TabIndex = 9
        Me.ProgressBar1.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.btnunlock)
        Me.Panel1.Controls.Add(Me.btnreloaddc)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Location = New System.Drawing.Point(248, 68)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(303, 242)
        Me.Panel1.TabIndex = 8
        '
        'btnunlock
        '
        Me.btnunlock.BackColor = System.Drawing.SystemColors.Control
        Me.btnunlock.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnunlock.Location = New System.Drawing.Point(18, 137)
        Me.btnunlock.Name = "btnunlock"
        Me.btnunlock.Size = New System.Drawing.Size(140, 26)
        Me.btnunlock.TabIndex = 7
        Me.btnunlock.Text = "Unlock account"
        Me.btnunlock.UseVisualStyleBackColor = False
        '
        'btnreloaddc
        '
        Me.btnreloaddc.BackColor = System.Drawing.SystemColors.Control
        Me.btnreloaddc.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnreloaddc.Location = New System.Drawing.Point(18, 182)
        Me.btnreloaddc.Name = "btnreloaddc"
        Me.btnreloaddc.Size = New System.Drawing.Size(140, 23)
        Me.btnreloaddc.TabIndex = 5
        Me.btnreloaddc.Text = "Reload DC list"
        Me.btnreloaddc.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(31, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Enter an username:"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(34, 44)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(152, 20)
        Me.TextBox1.TabIndex = 2
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(18, 86)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(140, 27)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Check Lock out Status"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'lblinfo
        '
        Me.lblinfo.AutoSize = True
        Me.lblinfo.Location = New System.Drawing.Point(26, 30)
        Me.lblinfo.Name = "lblinfo"
        Me.lblinfo.Size = New System.Drawing.Size(446, 26)
        Me.lblinfo.TabIndex = 6
        Me.lblinfo.Text = "Below is the list of domain controllers detected in your network.. For quick resu" & _
            "lts, only check " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the important ones..i.e, the DC that belongs to your site" & _
            " and the main DC."
        Me.lblinfo.Visible = False
        '
        'dcloaderr
        '
        Me.dcloaderr.AutoSize = True
        Me.dcloaderr.Location = New System.Drawing.Point(24, 17)
        Me.dcloaderr.Name = "dcloaderr"
        Me.dcloaderr.Size = New System.Drawing.Size(39, 13)
        Me.dcloaderr.TabIndex = 4
        Me.dcloaderr.Text = "Label2"
        Me.dcloaderr.Visible = False
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage2.Controls.Add(Me.c2deselall)
        Me.TabPage2.Controls.Add(Me.c2selall)
        Me.TabPage2.Controls.Add(Me.lblevtquerystatus)
        Me.TabPage2.Controls.Add(Me.ProgressBar2)
        Me.TabPage2.Controls.Add(Me.lblIsLocked)
        Me.TabPage2.Controls.Add(Me.btnchecklogs)
        Me.TabPage2.Controls.Add(Me.CheckedListBox2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(549, 367)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Lockout status"
        Me.TabPage2.ToolTipText = "This only checks for audit failures.. To check all the logs occured, use Event lo" & _
            "g query tab"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'c2deselall
        '
        Me.c2deselall.BackColor = System.Drawing.SystemColors.Control
        Me.c2deselall.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.c2deselall.Location = New System.Drawing.Point(155, 151)
        Me.c2deselall.Name = "c2deselall"
        Me.c2deselall.Size = New System.Drawing.Size(95, 22)
        Me.c2deselall.TabIndex = 7
        Me.c2deselall.Text = "Deselect all"
        Me.c2deselall.UseVisualStyleBackColor = False
        Me.c2deselall.Visible = False
        '
        'c2selall
        '
        Me.c2selall.BackColor = System.Drawing.SystemColors.Control
        Me.c2selall.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.c2selall.Location = New System.Drawing.Point(24, 151)
        Me.c2selall.Name = "c2selall"
        Me.c2selall.Size = New System.Drawing.Size(91, 22)
        Me.c2selall.TabIndex = 6
        Me.c2selall.Text = "Select all"
        Me.c2selall.UseVisualStyleBackColor = False
        Me.c2selall.Visible = False
        '
        'lblevtquerystatus
        '
        Me.lblevtquerystatus.AutoSize = True
        Me.lblevtquerystatus.Location = New System.Drawing.Point(152, 311)
        Me.lblevtquerystatus.Name = "lblevtquerystatus"
        Me.lblevtquerystatus.Size = New System.Drawing.Size(39, 13)
        Me.lblevtquerystatus.TabIndex = 5
        Me.lblevtquerystatus.Text = "Label2"
        Me.lblevtquerystatus.Visible = False
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Location = New System.Drawing.Point(155, 338)
        Me.ProgressBar2.Maximum = 200
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(187, 15)
        Me.ProgressBar2.TabIndex = 4
        Me.ProgressBar2.Visible = False
        '
        'lblIsLocked
        '
        Me.lblIsLocked.Font = New System.Drawing.Font("Arial Black", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIsLocked.Location = New System.Drawing.Point(6, 229)
        Me.lblIsLocked.Name = "lblIsLocked"
        Me.lblIsLocked.Size = New System.Drawing.Size(499, 70)
        Me.lblIsLocked.TabIndex = 3
        Me.lblIsLocked.Text = ""
        Me.lblIsLocked.Visible = False
        '
        'btnchecklogs
        '
        Me.btnchecklogs.BackColor = System.Drawing.SystemColors.Control
        Me.btnchecklogs.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnchecklogs.FlatAppearance.BorderColor = System.Drawing.Color.Green
        Me.btnchecklogs.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnchecklogs.Location = New System.Drawing.Point(82, 182)
        Me.btnchecklogs.Name = "btnchecklogs"
        Me.btnchecklogs.Size = New System.Drawing.Size(331, 41)
        Me.btnchecklogs.TabIndex = 2
        Me.btnchecklogs.Text = "Check for Audit failure event logs in the selected servers at the lock out/bad pa" & _
            "ssword time"
        Me.btnchecklogs.UseVisualStyleBackColor = False
        '
        'CheckedListBox2
        '
        Me.CheckedListBox2.CheckOnClick = True
        Me.CheckedListBox2.FormattingEnabled = True
        Me.CheckedListBox2.HorizontalScrollbar = True
        Me.CheckedListBox2.Location = New System.Drawing.Point(16, 21)
        Me.CheckedListBox2.Name = "CheckedListBox2"
        Me.CheckedListBox2.ScrollAlwaysVisible = True
        Me.CheckedListBox2.Size = New System.Drawing.Size(514, 124)
        Me.CheckedListBox2.TabIndex = 0
        Me.CheckedListBox2.Visible = False
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage3.Controls.Add(Me.tboxlogs)
        Me.TabPage3.Controls.Add(Me.Button3)
        Me.TabPage3.Controls.Add(Me.Button2)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(549, 367)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Events occured"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'tboxlogs
        '
        Me.tboxlogs.Location = New System.Drawing.Point(20, 28)
        Me.tboxlogs.Multiline = True
        Me.tboxlogs.Name = "tboxlogs"
        Me.tboxlogs.ReadOnly = True
        Me.tboxlogs.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tboxlogs.Size = New System.Drawing.Size(459, 270)
        Me.tboxlogs.TabIndex = 3
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.SystemColors.Control
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(163, 324)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(90, 23)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "Copy all"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.Control
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(39, 324)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(101, 23)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Save as Text file"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage4.Controls.Add(Me.txtsystemname)
        Me.TabPage4.Controls.Add(Me.lblsystemname)
        Me.TabPage4.Controls.Add(Me.btnquerylogs)
        Me.TabPage4.Controls.Add(Me.lblpicktime)
        Me.TabPage4.Controls.Add(Me.DateTimePicker1)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(549, 367)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Event log query"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'txtsystemname
        '
        Me.txtsystemname.Location = New System.Drawing.Point(143, 34)
        Me.txtsystemname.Name = "txtsystemname"
        Me.txtsystemname.Size = New System.Drawing.Size(181, 20)
        Me.txtsystemname.TabIndex = 4
        '
        'lblsystemname
        '
        Me.lblsystemname.AutoSize = True
        Me.lblsystemname.Location = New System.Drawing.Point(18, 35)
        Me.lblsystemname.Name = "lblsystemname"
        Me.lblsystemname.Size = New System.Drawing.Size(108, 13)
        Me.lblsystemname.TabIndex = 3
        Me.lblsystemname.Text = "Enter a system name:"
        '
        'btnquerylogs
        '
        Me.btnquerylogs.BackColor = System.Drawing.SystemColors.Control
        Me.btnquerylogs.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnquerylogs.Location = New System.Drawing.Point(143, 115)
        Me.btnquerylogs.Name = "btnquerylogs"
        Me.btnquerylogs.Size = New System.Drawing.Size(176, 26)
        Me.btnquerylogs.TabIndex = 2
        Me.btnquerylogs.Text = "Check for logs"
        Me.btnquerylogs.UseVisualStyleBackColor = False
        '
        'lblpicktime
        '
        Me.lblpicktime.AutoSize = True
        Me.lblpicktime.Location = New System.Drawing.Point(18, 71)
        Me.lblpicktime.Name = "lblpicktime"
        Me.lblpicktime.Size = New System.Drawing.Size(95, 13)
        Me.lblpicktime.TabIndex = 1
        Me.lblpicktime.Text = "Pick time and date"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "M/d/yyyy h:mm:ss tt"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(143, 67)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(241, 20)
        Me.DateTimePicker1.TabIndex = 0
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(576, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(103, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'ToolTip1
        '
        Me.ToolTip1.BackColor = System.Drawing.Color.Black
        Me.ToolTip1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ToolTip1.ToolTipTitle = "Note"
        '
        'tabInfo
        '
        Me.tabInfo.Controls.Add(Me.Label5)
        Me.tabInfo.Controls.Add(Me.GroupBox1)
        Me.tabInfo.Controls.Add(Me.LinkLabel2)
        Me.tabInfo.Controls.Add(Me.LinkLabel1)
        Me.tabInfo.Controls.Add(Me.Label3)
        Me.tabInfo.Controls.Add(Me.Label2)
        Me.tabInfo.Location = New System.Drawing.Point(4, 22)
        Me.tabInfo.Name = "tabInfo"
        Me.tabInfo.Size = New System.Drawing.Size(549, 367)
        Me.tabInfo.TabIndex = 4
        Me.tabInfo.Text = "Support on Lockout Fixer"
        Me.tabInfo.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(508, 65)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(24, 135)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(522, 26)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "You can send your paypal donations to donations@mail.example or you can click 'Donate" & _
            " now' " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "from the homepage"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(169, 190)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(143, 13)
        Me.LinkLabel1.TabIndex = 2
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Visit Lockout fixer homepage"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(169, 226)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(113, 13)
        Me.LinkLabel2.TabIndex = 3
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Visit Lockout fixer blog"
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Location = New System.Drawing.Point(248, 16)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(130, 13)
        Me.LinkLabel3.TabIndex = 4
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "support@mail.example"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(233, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "You can report bugs and send your questions to"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.LinkLabel3)
        Me.GroupBox1.Location = New System.Drawing.Point(55, 255)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(406, 34)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(179, 344)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(165, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Copyright ©  2010 P.Nornerel"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DodgerBlue
        Me.ClientSize = New System.Drawing.Size(576, 426)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lockout Fixer"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.tabInfo.ResumeLayout(False)
        Me.tabInfo.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents CheckedListBox1 As System.Windows.Forms.CheckedListBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents CheckedListBox2 As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnchecklogs As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents dcloaderr As System.Windows.Forms.Label
    Friend WithEvents btnreloaddc As System.Windows.Forms.Button
    Friend WithEvents lblinfo As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnunlock As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tboxlogs As System.Windows.Forms.TextBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents lblpicktime As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtsystemname As System.Windows.Forms.TextBox
    Friend WithEvents lblsystemname As System.Windows.Forms.Label
    Friend WithEvents btnquerylogs As System.Windows.Forms.Button
    Friend WithEvents lblIsLocked As System.Windows.Forms.RichTextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents lblstatus As System.Windows.Forms.Label
    Friend WithEvents ProgressBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents lblevtquerystatus As System.Windows.Forms.Label
    Friend WithEvents c1selall As System.Windows.Forms.Button
    Friend WithEvents c1deselall As System.Windows.Forms.Button
    Friend WithEvents c2deselall As System.Windows.Forms.Button
    Friend WithEvents c2selall As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents tabInfo As System.Windows.Forms.TabPage
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label

End Class
