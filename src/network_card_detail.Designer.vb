<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class network_card_detail
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TextBox_subnet_prefix = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RadioButton_1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton_0 = New System.Windows.Forms.RadioButton()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.LinkLabel_get_mac_domain = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel_compute_mac = New System.Windows.Forms.LinkLabel()
        Me.TextBox_domain_mac = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.TextBox_target = New System.Windows.Forms.TextBox()
        Me.Panel_ipv6_display = New System.Windows.Forms.Panel()
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Panel_ipv6_address = New System.Windows.Forms.Panel()
        Me.Button_copy = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ipv6_set09 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ipv6_set08 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ipv6_set07 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ipv6_set06 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ipv6_set05 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ipv6_set04 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ipv6_set03 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ipv6_set02 = New System.Windows.Forms.TextBox()
        Me.ipv6_set01 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.TextBox_reference = New System.Windows.Forms.TextBox()
        Me.ComboBox_reference = New System.Windows.Forms.ComboBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyToClipboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.Panel_ipv6_display.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.Panel_ipv6_address.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TabControl1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel_ipv6_display, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(732, 561)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TabControl2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 203)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(726, 144)
        Me.Panel1.TabIndex = 3
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage3)
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Location = New System.Drawing.Point(0, 0)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(726, 144)
        Me.TabControl2.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.ListView2)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(718, 118)
        Me.TabPage3.TabIndex = 0
        Me.TabPage3.Text = "Result"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'ListView2
        '
        Me.ListView2.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListView2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView2.FullRowSelect = True
        Me.ListView2.GridLines = True
        Me.ListView2.Location = New System.Drawing.Point(3, 3)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(712, 112)
        Me.ListView2.TabIndex = 1
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.GroupBox3)
        Me.TabPage4.Controls.Add(Me.GroupBox2)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(718, 118)
        Me.TabPage4.TabIndex = 1
        Me.TabPage4.Text = "Options"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TextBox_subnet_prefix)
        Me.GroupBox3.Location = New System.Drawing.Point(153, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(141, 69)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "subnet prefix"
        '
        'TextBox_subnet_prefix
        '
        Me.TextBox_subnet_prefix.Location = New System.Drawing.Point(6, 18)
        Me.TextBox_subnet_prefix.Name = "TextBox_subnet_prefix"
        Me.TextBox_subnet_prefix.Size = New System.Drawing.Size(126, 20)
        Me.TextBox_subnet_prefix.TabIndex = 0
        Me.TextBox_subnet_prefix.Text = "64"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButton_1)
        Me.GroupBox2.Controls.Add(Me.RadioButton_0)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(141, 69)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "The 7th bit"
        '
        'RadioButton_1
        '
        Me.RadioButton_1.AutoSize = True
        Me.RadioButton_1.Checked = True
        Me.RadioButton_1.Location = New System.Drawing.Point(6, 42)
        Me.RadioButton_1.Name = "RadioButton_1"
        Me.RadioButton_1.Size = New System.Drawing.Size(126, 17)
        Me.RadioButton_1.TabIndex = 1
        Me.RadioButton_1.TabStop = True
        Me.RadioButton_1.Text = "1 ( multicast / global )"
        Me.RadioButton_1.UseVisualStyleBackColor = True
        '
        'RadioButton_0
        '
        Me.RadioButton_0.AutoSize = True
        Me.RadioButton_0.Location = New System.Drawing.Point(6, 19)
        Me.RadioButton_0.Name = "RadioButton_0"
        Me.RadioButton_0.Size = New System.Drawing.Size(120, 17)
        Me.RadioButton_0.TabIndex = 0
        Me.RadioButton_0.TabStop = True
        Me.RadioButton_0.Text = "0 ( unicast / locally )"
        Me.RadioButton_0.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(3, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(726, 194)
        Me.TabControl1.TabIndex = 4
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(718, 168)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Local"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ListView1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(712, 162)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "This Computer Network Device"
        '
        'ListView1
        '
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(3, 29)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(706, 130)
        Me.ListView1.TabIndex = 2
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Location = New System.Drawing.Point(3, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(706, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Select something :"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(718, 168)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Remote"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.LinkLabel_get_mac_domain)
        Me.GroupBox4.Controls.Add(Me.LinkLabel_compute_mac)
        Me.GroupBox4.Controls.Add(Me.TextBox_domain_mac)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.GroupBox6)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox4.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(712, 162)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Remote Computer"
        '
        'LinkLabel_get_mac_domain
        '
        Me.LinkLabel_get_mac_domain.AutoSize = True
        Me.LinkLabel_get_mac_domain.Location = New System.Drawing.Point(9, 113)
        Me.LinkLabel_get_mac_domain.Name = "LinkLabel_get_mac_domain"
        Me.LinkLabel_get_mac_domain.Size = New System.Drawing.Size(110, 13)
        Me.LinkLabel_get_mac_domain.TabIndex = 2
        Me.LinkLabel_get_mac_domain.TabStop = True
        Me.LinkLabel_get_mac_domain.Text = "Retrieve mac address"
        '
        'LinkLabel_compute_mac
        '
        Me.LinkLabel_compute_mac.AutoSize = True
        Me.LinkLabel_compute_mac.Location = New System.Drawing.Point(125, 113)
        Me.LinkLabel_compute_mac.Name = "LinkLabel_compute_mac"
        Me.LinkLabel_compute_mac.Size = New System.Drawing.Size(74, 13)
        Me.LinkLabel_compute_mac.TabIndex = 6
        Me.LinkLabel_compute_mac.TabStop = True
        Me.LinkLabel_compute_mac.Text = "Compute Now"
        '
        'TextBox_domain_mac
        '
        Me.TextBox_domain_mac.Location = New System.Drawing.Point(92, 90)
        Me.TextBox_domain_mac.Name = "TextBox_domain_mac"
        Me.TextBox_domain_mac.Size = New System.Drawing.Size(275, 20)
        Me.TextBox_domain_mac.TabIndex = 5
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(9, 93)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(77, 13)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "MAC Address :"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.LinkLabel2)
        Me.GroupBox6.Controls.Add(Me.TextBox_target)
        Me.GroupBox6.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox6.Location = New System.Drawing.Point(3, 16)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(706, 68)
        Me.GroupBox6.TabIndex = 3
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "target ( domain name / ipv4 address )"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(6, 42)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(119, 13)
        Me.LinkLabel2.TabIndex = 1
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Get this computer name"
        '
        'TextBox_target
        '
        Me.TextBox_target.Location = New System.Drawing.Point(6, 19)
        Me.TextBox_target.Name = "TextBox_target"
        Me.TextBox_target.Size = New System.Drawing.Size(358, 20)
        Me.TextBox_target.TabIndex = 0
        '
        'Panel_ipv6_display
        '
        Me.Panel_ipv6_display.Controls.Add(Me.TabControl3)
        Me.Panel_ipv6_display.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_ipv6_display.Location = New System.Drawing.Point(3, 353)
        Me.Panel_ipv6_display.Name = "Panel_ipv6_display"
        Me.Panel_ipv6_display.Size = New System.Drawing.Size(726, 205)
        Me.Panel_ipv6_display.TabIndex = 5
        '
        'TabControl3
        '
        Me.TabControl3.Controls.Add(Me.TabPage5)
        Me.TabControl3.Controls.Add(Me.TabPage6)
        Me.TabControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl3.Location = New System.Drawing.Point(0, 0)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(726, 205)
        Me.TabControl3.TabIndex = 1
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.LinkLabel1)
        Me.TabPage5.Controls.Add(Me.Panel_ipv6_address)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(718, 179)
        Me.TabPage5.TabIndex = 0
        Me.TabPage5.Text = "IPv6 Address"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(6, 3)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(111, 13)
        Me.LinkLabel1.TabIndex = 1
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "learn more about IPv6"
        '
        'Panel_ipv6_address
        '
        Me.Panel_ipv6_address.Controls.Add(Me.Button_copy)
        Me.Panel_ipv6_address.Controls.Add(Me.Label12)
        Me.Panel_ipv6_address.Controls.Add(Me.Label11)
        Me.Panel_ipv6_address.Controls.Add(Me.Label10)
        Me.Panel_ipv6_address.Controls.Add(Me.ipv6_set09)
        Me.Panel_ipv6_address.Controls.Add(Me.Label9)
        Me.Panel_ipv6_address.Controls.Add(Me.ipv6_set08)
        Me.Panel_ipv6_address.Controls.Add(Me.Label8)
        Me.Panel_ipv6_address.Controls.Add(Me.ipv6_set07)
        Me.Panel_ipv6_address.Controls.Add(Me.Label7)
        Me.Panel_ipv6_address.Controls.Add(Me.ipv6_set06)
        Me.Panel_ipv6_address.Controls.Add(Me.Label6)
        Me.Panel_ipv6_address.Controls.Add(Me.ipv6_set05)
        Me.Panel_ipv6_address.Controls.Add(Me.Label5)
        Me.Panel_ipv6_address.Controls.Add(Me.ipv6_set04)
        Me.Panel_ipv6_address.Controls.Add(Me.Label4)
        Me.Panel_ipv6_address.Controls.Add(Me.ipv6_set03)
        Me.Panel_ipv6_address.Controls.Add(Me.Label3)
        Me.Panel_ipv6_address.Controls.Add(Me.ipv6_set02)
        Me.Panel_ipv6_address.Controls.Add(Me.ipv6_set01)
        Me.Panel_ipv6_address.Controls.Add(Me.Label2)
        Me.Panel_ipv6_address.Location = New System.Drawing.Point(23, 31)
        Me.Panel_ipv6_address.Name = "Panel_ipv6_address"
        Me.Panel_ipv6_address.Size = New System.Drawing.Size(680, 63)
        Me.Panel_ipv6_address.TabIndex = 0
        '
        'Button_copy
        '
        Me.Button_copy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_copy.Location = New System.Drawing.Point(585, 7)
        Me.Button_copy.Name = "Button_copy"
        Me.Button_copy.Size = New System.Drawing.Size(75, 45)
        Me.Button_copy.TabIndex = 1
        Me.Button_copy.Text = "clipboard "
        Me.ToolTip1.SetToolTip(Me.Button_copy, "copy to clipboard ")
        Me.Button_copy.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(498, 7)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(81, 23)
        Me.Label12.TabIndex = 18
        Me.Label12.Text = "Subnet prefix"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(266, 5)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(226, 23)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "Interface ID ( EUI-64 / IPv4 )"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(201, 5)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(47, 23)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "Subnets"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ipv6_set09
        '
        Me.ipv6_set09.Location = New System.Drawing.Point(498, 33)
        Me.ipv6_set09.Name = "ipv6_set09"
        Me.ipv6_set09.Size = New System.Drawing.Size(81, 20)
        Me.ipv6_set09.TabIndex = 9
        Me.ipv6_set09.Text = "/64"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(436, 32)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(13, 18)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = ":"
        '
        'ipv6_set08
        '
        Me.ipv6_set08.Location = New System.Drawing.Point(455, 33)
        Me.ipv6_set08.Name = "ipv6_set08"
        Me.ipv6_set08.Size = New System.Drawing.Size(37, 20)
        Me.ipv6_set08.TabIndex = 14
        Me.ipv6_set08.Text = "FFFF"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(374, 31)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(13, 18)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = ":"
        '
        'ipv6_set07
        '
        Me.ipv6_set07.Location = New System.Drawing.Point(393, 32)
        Me.ipv6_set07.Name = "ipv6_set07"
        Me.ipv6_set07.Size = New System.Drawing.Size(37, 20)
        Me.ipv6_set07.TabIndex = 12
        Me.ipv6_set07.Text = "FFFF"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(312, 31)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(13, 18)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = ":"
        '
        'ipv6_set06
        '
        Me.ipv6_set06.Location = New System.Drawing.Point(331, 31)
        Me.ipv6_set06.Name = "ipv6_set06"
        Me.ipv6_set06.Size = New System.Drawing.Size(37, 20)
        Me.ipv6_set06.TabIndex = 10
        Me.ipv6_set06.Text = "FFFF"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(250, 30)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 18)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = ":"
        '
        'ipv6_set05
        '
        Me.ipv6_set05.Location = New System.Drawing.Point(269, 31)
        Me.ipv6_set05.Name = "ipv6_set05"
        Me.ipv6_set05.Size = New System.Drawing.Size(37, 20)
        Me.ipv6_set05.TabIndex = 8
        Me.ipv6_set05.Text = "FFFF"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(188, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(13, 18)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = ":"
        '
        'ipv6_set04
        '
        Me.ipv6_set04.Location = New System.Drawing.Point(207, 31)
        Me.ipv6_set04.Name = "ipv6_set04"
        Me.ipv6_set04.Size = New System.Drawing.Size(37, 20)
        Me.ipv6_set04.TabIndex = 6
        Me.ipv6_set04.Text = "0000"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(126, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(13, 18)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = ":"
        '
        'ipv6_set03
        '
        Me.ipv6_set03.Location = New System.Drawing.Point(145, 31)
        Me.ipv6_set03.Name = "ipv6_set03"
        Me.ipv6_set03.Size = New System.Drawing.Size(37, 20)
        Me.ipv6_set03.TabIndex = 4
        Me.ipv6_set03.Text = "0000"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(64, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(13, 18)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = ":"
        '
        'ipv6_set02
        '
        Me.ipv6_set02.Location = New System.Drawing.Point(83, 31)
        Me.ipv6_set02.Name = "ipv6_set02"
        Me.ipv6_set02.Size = New System.Drawing.Size(37, 20)
        Me.ipv6_set02.TabIndex = 2
        Me.ipv6_set02.Text = "0000"
        '
        'ipv6_set01
        '
        Me.ipv6_set01.Location = New System.Drawing.Point(21, 31)
        Me.ipv6_set01.Name = "ipv6_set01"
        Me.ipv6_set01.Size = New System.Drawing.Size(37, 20)
        Me.ipv6_set01.TabIndex = 1
        Me.ipv6_set01.Text = "FE80"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(18, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(164, 23)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Global/Local routing prefix "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.TextBox_reference)
        Me.TabPage6.Controls.Add(Me.ComboBox_reference)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(718, 179)
        Me.TabPage6.TabIndex = 1
        Me.TabPage6.Text = "Reference"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'TextBox_reference
        '
        Me.TextBox_reference.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox_reference.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_reference.Location = New System.Drawing.Point(3, 24)
        Me.TextBox_reference.Multiline = True
        Me.TextBox_reference.Name = "TextBox_reference"
        Me.TextBox_reference.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox_reference.Size = New System.Drawing.Size(712, 152)
        Me.TextBox_reference.TabIndex = 1
        '
        'ComboBox_reference
        '
        Me.ComboBox_reference.Dock = System.Windows.Forms.DockStyle.Top
        Me.ComboBox_reference.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_reference.FormattingEnabled = True
        Me.ComboBox_reference.Items.AddRange(New Object() {"select something"})
        Me.ComboBox_reference.Location = New System.Drawing.Point(3, 3)
        Me.ComboBox_reference.Name = "ComboBox_reference"
        Me.ComboBox_reference.Size = New System.Drawing.Size(712, 21)
        Me.ComboBox_reference.TabIndex = 0
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToClipboardToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(168, 26)
        '
        'CopyToClipboardToolStripMenuItem
        '
        Me.CopyToClipboardToolStripMenuItem.Name = "CopyToClipboardToolStripMenuItem"
        Me.CopyToClipboardToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.CopyToClipboardToolStripMenuItem.Text = "copy to clipboard"
        '
        'network_card_detail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "network_card_detail"
        Me.Size = New System.Drawing.Size(732, 561)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.Panel_ipv6_display.ResumeLayout(False)
        Me.TabControl3.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.Panel_ipv6_address.ResumeLayout(False)
        Me.Panel_ipv6_address.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_0 As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_subnet_prefix As System.Windows.Forms.TextBox
    Friend WithEvents Panel_ipv6_display As System.Windows.Forms.Panel
    Friend WithEvents Panel_ipv6_address As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ipv6_set09 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ipv6_set05 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ipv6_set04 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ipv6_set03 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ipv6_set02 As System.Windows.Forms.TextBox
    Friend WithEvents ipv6_set01 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ipv6_set08 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ipv6_set07 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ipv6_set06 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Button_copy As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TabControl3 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents TextBox_reference As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox_reference As System.Windows.Forms.ComboBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_target As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents TextBox_domain_mac As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel_compute_mac As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel_get_mac_domain As System.Windows.Forms.LinkLabel
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyToClipboardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
