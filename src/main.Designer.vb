<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class main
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
        Me.TC = New System.Windows.Forms.TabControl
        Me.TP1 = New System.Windows.Forms.TabPage
        Me.RBtype2 = New System.Windows.Forms.RadioButton
        Me.RBtype1 = New System.Windows.Forms.RadioButton
        Me.CBcab = New System.Windows.Forms.CheckBox
        Me.TBdesc = New System.Windows.Forms.TextBox
        Me.Lbdesc = New System.Windows.Forms.Label
        Me.Butbackup = New System.Windows.Forms.Button
        Me.SS = New System.Windows.Forms.StatusStrip
        Me.SLb = New System.Windows.Forms.ToolStripStatusLabel
        Me.PB = New System.Windows.Forms.ToolStripProgressBar
        Me.LV = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.Lb1 = New System.Windows.Forms.Label
        Me.TP2 = New System.Windows.Forms.TabPage
        Me.Butrefresh = New System.Windows.Forms.Button
        Me.Butdel = New System.Windows.Forms.Button
        Me.Butrestore = New System.Windows.Forms.Button
        Me.SSrestore = New System.Windows.Forms.StatusStrip
        Me.Slbrestore = New System.Windows.Forms.ToolStripStatusLabel
        Me.PBrestore = New System.Windows.Forms.ToolStripProgressBar
        Me.LVfile = New System.Windows.Forms.ListView
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.LVrestore = New System.Windows.Forms.ListView
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.TP3 = New System.Windows.Forms.TabPage
        Me.Butcustom = New System.Windows.Forms.Button
        Me.SScustom = New System.Windows.Forms.StatusStrip
        Me.SLbcustom = New System.Windows.Forms.ToolStripStatusLabel
        Me.Butcustomsl = New System.Windows.Forms.Button
        Me.RB2 = New System.Windows.Forms.RadioButton
        Me.RB1 = New System.Windows.Forms.RadioButton
        Me.TB3 = New System.Windows.Forms.TextBox
        Me.TB2 = New System.Windows.Forms.TextBox
        Me.TB1 = New System.Windows.Forms.TextBox
        Me.Lb3 = New System.Windows.Forms.Label
        Me.LVcustom = New System.Windows.Forms.ListView
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader
        Me.Lb2 = New System.Windows.Forms.Label
        Me.GBdir = New System.Windows.Forms.GroupBox
        Me.Butdirok = New System.Windows.Forms.Button
        Me.Butdirsl = New System.Windows.Forms.Button
        Me.TBdir = New System.Windows.Forms.TextBox
        Me.FBD = New System.Windows.Forms.FolderBrowserDialog
        Me.SFD = New System.Windows.Forms.SaveFileDialog
        Me.OFD = New System.Windows.Forms.OpenFileDialog
        Me.PBcustom = New System.Windows.Forms.ProgressBar
        Me.TC.SuspendLayout()
        Me.TP1.SuspendLayout()
        Me.SS.SuspendLayout()
        Me.TP2.SuspendLayout()
        Me.SSrestore.SuspendLayout()
        Me.TP3.SuspendLayout()
        Me.SScustom.SuspendLayout()
        Me.GBdir.SuspendLayout()
        Me.SuspendLayout()
        '
        'TC
        '
        Me.TC.Controls.Add(Me.TP1)
        Me.TC.Controls.Add(Me.TP2)
        Me.TC.Controls.Add(Me.TP3)
        Me.TC.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TC.Location = New System.Drawing.Point(0, 56)
        Me.TC.Name = "TC"
        Me.TC.SelectedIndex = 0
        Me.TC.Size = New System.Drawing.Size(594, 462)
        Me.TC.TabIndex = 0
        '
        'TP1
        '
        Me.TP1.BackColor = System.Drawing.Color.AliceBlue
        Me.TP1.Controls.Add(Me.RBtype2)
        Me.TP1.Controls.Add(Me.RBtype1)
        Me.TP1.Controls.Add(Me.CBcab)
        Me.TP1.Controls.Add(Me.TBdesc)
        Me.TP1.Controls.Add(Me.Lbdesc)
        Me.TP1.Controls.Add(Me.Butbackup)
        Me.TP1.Controls.Add(Me.SS)
        Me.TP1.Controls.Add(Me.LV)
        Me.TP1.Controls.Add(Me.Lb1)
        Me.TP1.Location = New System.Drawing.Point(4, 22)
        Me.TP1.Name = "TP1"
        Me.TP1.Padding = New System.Windows.Forms.Padding(3)
        Me.TP1.Size = New System.Drawing.Size(586, 436)
        Me.TP1.TabIndex = 0
        Me.TP1.Text = "Sao lưu"
        '
        'RBtype2
        '
        Me.RBtype2.AutoSize = True
        Me.RBtype2.Location = New System.Drawing.Point(12, 79)
        Me.RBtype2.Name = "RBtype2"
        Me.RBtype2.Size = New System.Drawing.Size(275, 17)
        Me.RBtype2.TabIndex = 1
        Me.RBtype2.Text = "Tự chọn , nếu bạn biết nhiều về registry thì nên chọn"
        Me.RBtype2.UseVisualStyleBackColor = True
        '
        'RBtype1
        '
        Me.RBtype1.AutoSize = True
        Me.RBtype1.Location = New System.Drawing.Point(12, 56)
        Me.RBtype1.Name = "RBtype1"
        Me.RBtype1.Size = New System.Drawing.Size(106, 17)
        Me.RBtype1.TabIndex = 0
        Me.RBtype1.Text = "Toàn bộ Registry"
        Me.RBtype1.UseVisualStyleBackColor = True
        '
        'CBcab
        '
        Me.CBcab.AutoSize = True
        Me.CBcab.Checked = True
        Me.CBcab.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBcab.Location = New System.Drawing.Point(12, 343)
        Me.CBcab.Name = "CBcab"
        Me.CBcab.Size = New System.Drawing.Size(192, 17)
        Me.CBcab.TabIndex = 10
        Me.CBcab.Text = "Nén để giảm kích thước ( khuyên )"
        Me.CBcab.UseVisualStyleBackColor = True
        '
        'TBdesc
        '
        Me.TBdesc.Location = New System.Drawing.Point(89, 308)
        Me.TBdesc.Name = "TBdesc"
        Me.TBdesc.Size = New System.Drawing.Size(489, 20)
        Me.TBdesc.TabIndex = 9
        '
        'Lbdesc
        '
        Me.Lbdesc.AutoSize = True
        Me.Lbdesc.Location = New System.Drawing.Point(9, 311)
        Me.Lbdesc.Name = "Lbdesc"
        Me.Lbdesc.Size = New System.Drawing.Size(54, 13)
        Me.Lbdesc.TabIndex = 8
        Me.Lbdesc.Text = "Chú thích"
        '
        'Butbackup
        '
        Me.Butbackup.Location = New System.Drawing.Point(143, 366)
        Me.Butbackup.Name = "Butbackup"
        Me.Butbackup.Size = New System.Drawing.Size(300, 23)
        Me.Butbackup.TabIndex = 7
        Me.Butbackup.Text = "Sao lưu những tập tin được chọn"
        Me.Butbackup.UseVisualStyleBackColor = True
        '
        'SS
        '
        Me.SS.AutoSize = False
        Me.SS.BackColor = System.Drawing.Color.RoyalBlue
        Me.SS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SLb, Me.PB})
        Me.SS.Location = New System.Drawing.Point(3, 401)
        Me.SS.Name = "SS"
        Me.SS.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.SS.Size = New System.Drawing.Size(580, 32)
        Me.SS.TabIndex = 6
        '
        'SLb
        '
        Me.SLb.AutoSize = False
        Me.SLb.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SLb.ForeColor = System.Drawing.Color.White
        Me.SLb.Name = "SLb"
        Me.SLb.Size = New System.Drawing.Size(350, 27)
        Me.SLb.Text = "Bạn nên kiểm tra lại tất cả các đường dẫn"
        Me.SLb.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PB
        '
        Me.PB.Maximum = 1000
        Me.PB.Name = "PB"
        Me.PB.Size = New System.Drawing.Size(200, 26)
        Me.PB.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'LV
        '
        Me.LV.CheckBoxes = True
        Me.LV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.LV.FullRowSelect = True
        Me.LV.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LV.HideSelection = False
        Me.LV.Location = New System.Drawing.Point(6, 102)
        Me.LV.MultiSelect = False
        Me.LV.Name = "LV"
        Me.LV.Size = New System.Drawing.Size(572, 200)
        Me.LV.TabIndex = 4
        Me.LV.UseCompatibleStateImageBehavior = False
        Me.LV.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Tên"
        Me.ColumnHeader1.Width = 150
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Đường dẫn"
        Me.ColumnHeader2.Width = 301
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Kích thước KB"
        Me.ColumnHeader3.Width = 90
        '
        'Lb1
        '
        Me.Lb1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lb1.Location = New System.Drawing.Point(3, 3)
        Me.Lb1.Name = "Lb1"
        Me.Lb1.Size = New System.Drawing.Size(580, 50)
        Me.Lb1.TabIndex = 2
        Me.Lb1.Text = "Chương trình này sẽ giúp bạn dễ dàng sao lưu và phục hồi trực tiếp các tập tin HI" & _
            "VE" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Bạn cần chọn thư m" & _
            "ục để lưu những tập tin HIVE , thường sẽ mất cỡ 30-50 MB cho 1 lần sao lưu nếu k" & _
            "hông nén"
        '
        'TP2
        '
        Me.TP2.BackColor = System.Drawing.Color.AliceBlue
        Me.TP2.Controls.Add(Me.Butrefresh)
        Me.TP2.Controls.Add(Me.Butdel)
        Me.TP2.Controls.Add(Me.Butrestore)
        Me.TP2.Controls.Add(Me.SSrestore)
        Me.TP2.Controls.Add(Me.LVfile)
        Me.TP2.Controls.Add(Me.LVrestore)
        Me.TP2.Location = New System.Drawing.Point(4, 22)
        Me.TP2.Name = "TP2"
        Me.TP2.Padding = New System.Windows.Forms.Padding(3)
        Me.TP2.Size = New System.Drawing.Size(586, 436)
        Me.TP2.TabIndex = 1
        Me.TP2.Text = "Phục hồi"
        '
        'Butrefresh
        '
        Me.Butrefresh.Location = New System.Drawing.Point(215, 152)
        Me.Butrefresh.Name = "Butrefresh"
        Me.Butrefresh.Size = New System.Drawing.Size(75, 23)
        Me.Butrefresh.TabIndex = 10
        Me.Butrefresh.Text = "Làm tươi"
        Me.Butrefresh.UseVisualStyleBackColor = True
        '
        'Butdel
        '
        Me.Butdel.Location = New System.Drawing.Point(296, 152)
        Me.Butdel.Name = "Butdel"
        Me.Butdel.Size = New System.Drawing.Size(75, 23)
        Me.Butdel.TabIndex = 9
        Me.Butdel.Text = "Xóa"
        Me.Butdel.UseVisualStyleBackColor = True
        '
        'Butrestore
        '
        Me.Butrestore.Location = New System.Drawing.Point(143, 358)
        Me.Butrestore.Name = "Butrestore"
        Me.Butrestore.Size = New System.Drawing.Size(300, 23)
        Me.Butrestore.TabIndex = 8
        Me.Butrestore.Text = "Phục hồi những tập tin được chọn"
        Me.Butrestore.UseVisualStyleBackColor = True
        '
        'SSrestore
        '
        Me.SSrestore.AutoSize = False
        Me.SSrestore.BackColor = System.Drawing.Color.RoyalBlue
        Me.SSrestore.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Slbrestore, Me.PBrestore})
        Me.SSrestore.Location = New System.Drawing.Point(3, 401)
        Me.SSrestore.Name = "SSrestore"
        Me.SSrestore.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.SSrestore.Size = New System.Drawing.Size(580, 32)
        Me.SSrestore.TabIndex = 7
        '
        'Slbrestore
        '
        Me.Slbrestore.AutoSize = False
        Me.Slbrestore.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Slbrestore.ForeColor = System.Drawing.Color.White
        Me.Slbrestore.Name = "Slbrestore"
        Me.Slbrestore.Size = New System.Drawing.Size(350, 27)
        Me.Slbrestore.Text = "Bạn nên kiểm tra lại tất cả các đường dẫn"
        Me.Slbrestore.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PBrestore
        '
        Me.PBrestore.Maximum = 1000
        Me.PBrestore.Name = "PBrestore"
        Me.PBrestore.Size = New System.Drawing.Size(200, 26)
        Me.PBrestore.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'LVfile
        '
        Me.LVfile.CheckBoxes = True
        Me.LVfile.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10})
        Me.LVfile.FullRowSelect = True
        Me.LVfile.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LVfile.HideSelection = False
        Me.LVfile.Location = New System.Drawing.Point(8, 182)
        Me.LVfile.Name = "LVfile"
        Me.LVfile.Size = New System.Drawing.Size(570, 170)
        Me.LVfile.TabIndex = 1
        Me.LVfile.UseCompatibleStateImageBehavior = False
        Me.LVfile.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Tên"
        Me.ColumnHeader8.Width = 100
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Đường dẫn"
        Me.ColumnHeader9.Width = 220
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Tập tin backup"
        Me.ColumnHeader10.Width = 220
        '
        'LVrestore
        '
        Me.LVrestore.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7})
        Me.LVrestore.FullRowSelect = True
        Me.LVrestore.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LVrestore.HideSelection = False
        Me.LVrestore.Location = New System.Drawing.Point(6, 6)
        Me.LVrestore.Name = "LVrestore"
        Me.LVrestore.Size = New System.Drawing.Size(572, 140)
        Me.LVrestore.TabIndex = 0
        Me.LVrestore.UseCompatibleStateImageBehavior = False
        Me.LVrestore.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Tên"
        Me.ColumnHeader4.Width = 97
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Thời gian tạo"
        Me.ColumnHeader5.Width = 142
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Chú thích"
        Me.ColumnHeader6.Width = 231
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Được nén"
        Me.ColumnHeader7.Width = 79
        '
        'TP3
        '
        Me.TP3.BackColor = System.Drawing.Color.AliceBlue
        Me.TP3.Controls.Add(Me.PBcustom)
        Me.TP3.Controls.Add(Me.Butcustom)
        Me.TP3.Controls.Add(Me.SScustom)
        Me.TP3.Controls.Add(Me.Butcustomsl)
        Me.TP3.Controls.Add(Me.RB2)
        Me.TP3.Controls.Add(Me.RB1)
        Me.TP3.Controls.Add(Me.TB3)
        Me.TP3.Controls.Add(Me.TB2)
        Me.TP3.Controls.Add(Me.TB1)
        Me.TP3.Controls.Add(Me.Lb3)
        Me.TP3.Controls.Add(Me.LVcustom)
        Me.TP3.Controls.Add(Me.Lb2)
        Me.TP3.Location = New System.Drawing.Point(4, 22)
        Me.TP3.Name = "TP3"
        Me.TP3.Padding = New System.Windows.Forms.Padding(3)
        Me.TP3.Size = New System.Drawing.Size(586, 436)
        Me.TP3.TabIndex = 2
        Me.TP3.Text = "Tùy thích"
        '
        'Butcustom
        '
        Me.Butcustom.Location = New System.Drawing.Point(143, 335)
        Me.Butcustom.Name = "Butcustom"
        Me.Butcustom.Size = New System.Drawing.Size(300, 23)
        Me.Butcustom.TabIndex = 14
        Me.Butcustom.Text = "Thực hiện công việc bạn chọn"
        Me.Butcustom.UseVisualStyleBackColor = True
        '
        'SScustom
        '
        Me.SScustom.AutoSize = False
        Me.SScustom.BackColor = System.Drawing.Color.RoyalBlue
        Me.SScustom.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SLbcustom})
        Me.SScustom.Location = New System.Drawing.Point(3, 401)
        Me.SScustom.Name = "SScustom"
        Me.SScustom.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.SScustom.Size = New System.Drawing.Size(580, 32)
        Me.SScustom.TabIndex = 13
        '
        'SLbcustom
        '
        Me.SLbcustom.AutoSize = False
        Me.SLbcustom.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SLbcustom.ForeColor = System.Drawing.Color.White
        Me.SLbcustom.Name = "SLbcustom"
        Me.SLbcustom.Size = New System.Drawing.Size(550, 27)
        Me.SLbcustom.Text = "Bạn nên kiểm tra lại tất cả các đường dẫn"
        Me.SLbcustom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Butcustomsl
        '
        Me.Butcustomsl.Location = New System.Drawing.Point(499, 283)
        Me.Butcustomsl.Name = "Butcustomsl"
        Me.Butcustomsl.Size = New System.Drawing.Size(75, 23)
        Me.Butcustomsl.TabIndex = 12
        Me.Butcustomsl.Text = "Duyệt"
        Me.Butcustomsl.UseVisualStyleBackColor = True
        '
        'RB2
        '
        Me.RB2.AutoSize = True
        Me.RB2.Location = New System.Drawing.Point(11, 299)
        Me.RB2.Name = "RB2"
        Me.RB2.Size = New System.Drawing.Size(79, 17)
        Me.RB2.TabIndex = 11
        Me.RB2.Text = "Phục hồi từ"
        Me.RB2.UseVisualStyleBackColor = True
        '
        'RB1
        '
        Me.RB1.AutoSize = True
        Me.RB1.Checked = True
        Me.RB1.Location = New System.Drawing.Point(11, 273)
        Me.RB1.Name = "RB1"
        Me.RB1.Size = New System.Drawing.Size(83, 17)
        Me.RB1.TabIndex = 10
        Me.RB1.TabStop = True
        Me.RB1.Text = "Sao lưu đến"
        Me.RB1.UseVisualStyleBackColor = True
        '
        'TB3
        '
        Me.TB3.BackColor = System.Drawing.SystemColors.Window
        Me.TB3.Enabled = False
        Me.TB3.Location = New System.Drawing.Point(143, 298)
        Me.TB3.Name = "TB3"
        Me.TB3.ReadOnly = True
        Me.TB3.Size = New System.Drawing.Size(350, 20)
        Me.TB3.TabIndex = 9
        '
        'TB2
        '
        Me.TB2.BackColor = System.Drawing.SystemColors.Window
        Me.TB2.Location = New System.Drawing.Point(143, 272)
        Me.TB2.Name = "TB2"
        Me.TB2.ReadOnly = True
        Me.TB2.Size = New System.Drawing.Size(350, 20)
        Me.TB2.TabIndex = 8
        '
        'TB1
        '
        Me.TB1.BackColor = System.Drawing.SystemColors.Window
        Me.TB1.Location = New System.Drawing.Point(143, 246)
        Me.TB1.Name = "TB1"
        Me.TB1.ReadOnly = True
        Me.TB1.Size = New System.Drawing.Size(350, 20)
        Me.TB1.TabIndex = 7
        '
        'Lb3
        '
        Me.Lb3.AutoSize = True
        Me.Lb3.Location = New System.Drawing.Point(8, 249)
        Me.Lb3.Name = "Lb3"
        Me.Lb3.Size = New System.Drawing.Size(60, 13)
        Me.Lb3.TabIndex = 6
        Me.Lb3.Text = "Đường dẫn"
        '
        'LVcustom
        '
        Me.LVcustom.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13})
        Me.LVcustom.FullRowSelect = True
        Me.LVcustom.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LVcustom.HideSelection = False
        Me.LVcustom.Location = New System.Drawing.Point(6, 36)
        Me.LVcustom.MultiSelect = False
        Me.LVcustom.Name = "LVcustom"
        Me.LVcustom.Size = New System.Drawing.Size(574, 200)
        Me.LVcustom.TabIndex = 5
        Me.LVcustom.UseCompatibleStateImageBehavior = False
        Me.LVcustom.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Tên"
        Me.ColumnHeader11.Width = 150
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Đường dẫn"
        Me.ColumnHeader12.Width = 301
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Kích thước KB"
        Me.ColumnHeader13.Width = 90
        '
        'Lb2
        '
        Me.Lb2.Location = New System.Drawing.Point(6, 3)
        Me.Lb2.Name = "Lb2"
        Me.Lb2.Size = New System.Drawing.Size(574, 30)
        Me.Lb2.TabIndex = 0
        Me.Lb2.Text = "Nếu bạn nắm rõ Windows , phần này sẽ giúp bạn sao lưu và phục hồi tùy ý những tập " & _
            "tin HIVE"
        '
        'GBdir
        '
        Me.GBdir.BackColor = System.Drawing.Color.AliceBlue
        Me.GBdir.Controls.Add(Me.Butdirok)
        Me.GBdir.Controls.Add(Me.Butdirsl)
        Me.GBdir.Controls.Add(Me.TBdir)
        Me.GBdir.Dock = System.Windows.Forms.DockStyle.Top
        Me.GBdir.Location = New System.Drawing.Point(0, 0)
        Me.GBdir.Name = "GBdir"
        Me.GBdir.Size = New System.Drawing.Size(594, 50)
        Me.GBdir.TabIndex = 3
        Me.GBdir.TabStop = False
        Me.GBdir.Text = "Thư mục chứa các bản sao lưu"
        '
        'Butdirok
        '
        Me.Butdirok.Location = New System.Drawing.Point(507, 19)
        Me.Butdirok.Name = "Butdirok"
        Me.Butdirok.Size = New System.Drawing.Size(75, 23)
        Me.Butdirok.TabIndex = 2
        Me.Butdirok.Text = "Đồng ý"
        Me.Butdirok.UseVisualStyleBackColor = True
        '
        'Butdirsl
        '
        Me.Butdirsl.Location = New System.Drawing.Point(426, 19)
        Me.Butdirsl.Name = "Butdirsl"
        Me.Butdirsl.Size = New System.Drawing.Size(75, 23)
        Me.Butdirsl.TabIndex = 1
        Me.Butdirsl.Text = "Duyệt"
        Me.Butdirsl.UseVisualStyleBackColor = True
        '
        'TBdir
        '
        Me.TBdir.Location = New System.Drawing.Point(6, 21)
        Me.TBdir.Name = "TBdir"
        Me.TBdir.Size = New System.Drawing.Size(414, 20)
        Me.TBdir.TabIndex = 0
        '
        'PBcustom
        '
        Me.PBcustom.Location = New System.Drawing.Point(143, 375)
        Me.PBcustom.Name = "PBcustom"
        Me.PBcustom.Size = New System.Drawing.Size(300, 23)
        Me.PBcustom.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.PBcustom.TabIndex = 15
        Me.PBcustom.Visible = False
        '
        'main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(594, 518)
        Me.Controls.Add(Me.GBdir)
        Me.Controls.Add(Me.TC)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "main"
        Me.Text = "RegToy - Registry Backup"
        Me.TC.ResumeLayout(False)
        Me.TP1.ResumeLayout(False)
        Me.TP1.PerformLayout()
        Me.SS.ResumeLayout(False)
        Me.SS.PerformLayout()
        Me.TP2.ResumeLayout(False)
        Me.SSrestore.ResumeLayout(False)
        Me.SSrestore.PerformLayout()
        Me.TP3.ResumeLayout(False)
        Me.TP3.PerformLayout()
        Me.SScustom.ResumeLayout(False)
        Me.SScustom.PerformLayout()
        Me.GBdir.ResumeLayout(False)
        Me.GBdir.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TC As System.Windows.Forms.TabControl
    Friend WithEvents TP1 As System.Windows.Forms.TabPage
    Friend WithEvents TP2 As System.Windows.Forms.TabPage
    Friend WithEvents RBtype2 As System.Windows.Forms.RadioButton
    Friend WithEvents RBtype1 As System.Windows.Forms.RadioButton
    Friend WithEvents Lb1 As System.Windows.Forms.Label
    Friend WithEvents GBdir As System.Windows.Forms.GroupBox
    Friend WithEvents Butdirok As System.Windows.Forms.Button
    Friend WithEvents Butdirsl As System.Windows.Forms.Button
    Friend WithEvents TBdir As System.Windows.Forms.TextBox
    Friend WithEvents FBD As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents LV As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents SS As System.Windows.Forms.StatusStrip
    Friend WithEvents SLb As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PB As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents TBdesc As System.Windows.Forms.TextBox
    Friend WithEvents Lbdesc As System.Windows.Forms.Label
    Friend WithEvents Butbackup As System.Windows.Forms.Button
    Friend WithEvents CBcab As System.Windows.Forms.CheckBox
    Friend WithEvents LVrestore As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents LVfile As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents SSrestore As System.Windows.Forms.StatusStrip
    Friend WithEvents Slbrestore As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PBrestore As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents Butrestore As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Butdel As System.Windows.Forms.Button
    Friend WithEvents Butrefresh As System.Windows.Forms.Button
    Friend WithEvents TP3 As System.Windows.Forms.TabPage
    Friend WithEvents LVcustom As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Lb2 As System.Windows.Forms.Label
    Friend WithEvents Butcustomsl As System.Windows.Forms.Button
    Friend WithEvents RB2 As System.Windows.Forms.RadioButton
    Friend WithEvents RB1 As System.Windows.Forms.RadioButton
    Friend WithEvents TB3 As System.Windows.Forms.TextBox
    Friend WithEvents TB2 As System.Windows.Forms.TextBox
    Friend WithEvents TB1 As System.Windows.Forms.TextBox
    Friend WithEvents Lb3 As System.Windows.Forms.Label
    Friend WithEvents SFD As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OFD As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SScustom As System.Windows.Forms.StatusStrip
    Friend WithEvents SLbcustom As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Butcustom As System.Windows.Forms.Button
    Friend WithEvents PBcustom As System.Windows.Forms.ProgressBar

End Class
