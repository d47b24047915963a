<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Applist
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
        Me.LinkLabel9 = New System.Windows.Forms.LinkLabel()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Buttonphoto = New System.Windows.Forms.Button()
        Me.Button41 = New System.Windows.Forms.Button()
        Me.Button43 = New System.Windows.Forms.Button()
        Me.Button44 = New System.Windows.Forms.Button()
        Me.Button45 = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.PasswordProtectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetPasswordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchaseAnyAppOnSaleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CustomAppsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Button30 = New System.Windows.Forms.Button()
        Me.Button29 = New System.Windows.Forms.Button()
        Me.Button28 = New System.Windows.Forms.Button()
        Me.Button27 = New System.Windows.Forms.Button()
        Me.Button26 = New System.Windows.Forms.Button()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button40 = New System.Windows.Forms.Button()
        Me.Button39 = New System.Windows.Forms.Button()
        Me.Button38 = New System.Windows.Forms.Button()
        Me.Button37 = New System.Windows.Forms.Button()
        Me.Button36 = New System.Windows.Forms.Button()
        Me.Button35 = New System.Windows.Forms.Button()
        Me.Button34 = New System.Windows.Forms.Button()
        Me.Button33 = New System.Windows.Forms.Button()
        Me.Button32 = New System.Windows.Forms.Button()
        Me.Button31 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.MenuStrip1.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LinkLabel9
        '
        Me.LinkLabel9.AutoSize = True
        Me.LinkLabel9.Location = New System.Drawing.Point(841, 35)
        Me.LinkLabel9.Name = "LinkLabel9"
        Me.LinkLabel9.Size = New System.Drawing.Size(139, 13)
        Me.LinkLabel9.TabIndex = 55
        Me.LinkLabel9.TabStop = True
        Me.LinkLabel9.Text = "http://www.EvraNo.example"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Enabled = False
        Me.CheckBox1.Location = New System.Drawing.Point(402, 35)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox1.TabIndex = 54
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(419, 35)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(416, 13)
        Me.Label16.TabIndex = 53
        Me.Label16.Text = "By continuing to use this software, I agree to the Terms and Conditions as specifi" & _
    "ed on "
        '
        'Buttonphoto
        '
        Me.Buttonphoto.BackColor = System.Drawing.Color.MintCream
        Me.Buttonphoto.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Buttonphoto.FlatAppearance.BorderSize = 2
        Me.Buttonphoto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Buttonphoto.ForeColor = System.Drawing.Color.Maroon
        Me.Buttonphoto.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Buttonphoto.Location = New System.Drawing.Point(3, 45)
        Me.Buttonphoto.Name = "Buttonphoto"
        Me.Buttonphoto.Size = New System.Drawing.Size(321, 36)
        Me.Buttonphoto.TabIndex = 56
        Me.Buttonphoto.Text = "Photo Organizer and PhotoBook Creator"
        Me.Buttonphoto.UseVisualStyleBackColor = False
        '
        'Button41
        '
        Me.Button41.BackColor = System.Drawing.Color.MintCream
        Me.Button41.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button41.FlatAppearance.BorderSize = 2
        Me.Button41.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button41.ForeColor = System.Drawing.Color.Maroon
        Me.Button41.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Button41.Location = New System.Drawing.Point(330, 45)
        Me.Button41.Name = "Button41"
        Me.Button41.Size = New System.Drawing.Size(321, 36)
        Me.Button41.TabIndex = 57
        Me.Button41.Text = "Email Templates Mgmt"
        Me.Button41.UseVisualStyleBackColor = False
        '
        'Button43
        '
        Me.Button43.BackColor = System.Drawing.Color.MintCream
        Me.Button43.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button43.FlatAppearance.BorderSize = 2
        Me.Button43.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button43.ForeColor = System.Drawing.Color.Maroon
        Me.Button43.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Button43.Location = New System.Drawing.Point(657, 45)
        Me.Button43.Name = "Button43"
        Me.Button43.Size = New System.Drawing.Size(321, 36)
        Me.Button43.TabIndex = 58
        Me.Button43.Text = "Intelli Custom Resumes"
        Me.Button43.UseVisualStyleBackColor = False
        '
        'Button44
        '
        Me.Button44.BackColor = System.Drawing.Color.MintCream
        Me.Button44.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button44.FlatAppearance.BorderSize = 2
        Me.Button44.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button44.ForeColor = System.Drawing.Color.Maroon
        Me.Button44.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Button44.Location = New System.Drawing.Point(3, 87)
        Me.Button44.Name = "Button44"
        Me.Button44.Size = New System.Drawing.Size(321, 36)
        Me.Button44.TabIndex = 68
        Me.Button44.Text = "Save2Spend Budgeting"
        Me.Button44.UseVisualStyleBackColor = False
        '
        'Button45
        '
        Me.Button45.BackColor = System.Drawing.Color.MintCream
        Me.Button45.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button45.FlatAppearance.BorderSize = 2
        Me.Button45.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button45.ForeColor = System.Drawing.Color.Maroon
        Me.Button45.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Button45.Location = New System.Drawing.Point(330, 87)
        Me.Button45.Name = "Button45"
        Me.Button45.Size = New System.Drawing.Size(321, 36)
        Me.Button45.TabIndex = 69
        Me.Button45.Text = "Team2Manage for Managers"
        Me.Button45.UseVisualStyleBackColor = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PasswordProtectToolStripMenuItem, Me.PurchaseAnyAppOnSaleToolStripMenuItem, Me.AboutToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(992, 24)
        Me.MenuStrip1.TabIndex = 59
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'PasswordProtectToolStripMenuItem
        '
        Me.PasswordProtectToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpToolStripMenuItem1, Me.SetPasswordToolStripMenuItem})
        Me.PasswordProtectToolStripMenuItem.Name = "PasswordProtectToolStripMenuItem"
        Me.PasswordProtectToolStripMenuItem.Size = New System.Drawing.Size(110, 20)
        Me.PasswordProtectToolStripMenuItem.Text = "&Password Protect"
        '
        'HelpToolStripMenuItem1
        '
        Me.HelpToolStripMenuItem1.Name = "HelpToolStripMenuItem1"
        Me.HelpToolStripMenuItem1.Size = New System.Drawing.Size(143, 22)
        Me.HelpToolStripMenuItem1.Text = "&Help"
        '
        'SetPasswordToolStripMenuItem
        '
        Me.SetPasswordToolStripMenuItem.Name = "SetPasswordToolStripMenuItem"
        Me.SetPasswordToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.SetPasswordToolStripMenuItem.Text = "&Set Password"
        '
        'PurchaseAnyAppOnSaleToolStripMenuItem
        '
        Me.PurchaseAnyAppOnSaleToolStripMenuItem.Name = "PurchaseAnyAppOnSaleToolStripMenuItem"
        Me.PurchaseAnyAppOnSaleToolStripMenuItem.Size = New System.Drawing.Size(155, 20)
        Me.PurchaseAnyAppOnSaleToolStripMenuItem.Text = "Purchase any App on &Sale"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.AboutToolStripMenuItem.Text = "&About"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CustomAppsToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'CustomAppsToolStripMenuItem
        '
        Me.CustomAppsToolStripMenuItem.Name = "CustomAppsToolStripMenuItem"
        Me.CustomAppsToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.CustomAppsToolStripMenuItem.Text = "&Custom Apps"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.FlowLayoutPanel2.SetFlowBreak(Me.Label8, True)
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DarkRed
        Me.Label8.Location = New System.Drawing.Point(8, 236)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(0, 20)
        Me.Label8.TabIndex = 43
        '
        'Button30
        '
        Me.Button30.BackColor = System.Drawing.Color.MintCream
        Me.Button30.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button30.FlatAppearance.BorderSize = 2
        Me.FlowLayoutPanel2.SetFlowBreak(Me.Button30, True)
        Me.Button30.ForeColor = System.Drawing.Color.Maroon
        Me.Button30.Location = New System.Drawing.Point(323, 197)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(99, 36)
        Me.Button30.TabIndex = 35
        Me.Button30.Text = "Other Sports"
        Me.Button30.UseVisualStyleBackColor = False
        '
        'Button29
        '
        Me.Button29.BackColor = System.Drawing.Color.MintCream
        Me.Button29.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button29.FlatAppearance.BorderSize = 2
        Me.Button29.ForeColor = System.Drawing.Color.Maroon
        Me.Button29.Location = New System.Drawing.Point(218, 197)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(99, 36)
        Me.Button29.TabIndex = 34
        Me.Button29.Text = "Cricket"
        Me.Button29.UseVisualStyleBackColor = False
        '
        'Button28
        '
        Me.Button28.BackColor = System.Drawing.Color.MintCream
        Me.Button28.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button28.FlatAppearance.BorderSize = 2
        Me.Button28.ForeColor = System.Drawing.Color.Maroon
        Me.Button28.Location = New System.Drawing.Point(113, 197)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(99, 36)
        Me.Button28.TabIndex = 32
        Me.Button28.Text = "Soccer"
        Me.Button28.UseVisualStyleBackColor = False
        '
        'Button27
        '
        Me.Button27.BackColor = System.Drawing.Color.MintCream
        Me.Button27.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button27.FlatAppearance.BorderSize = 2
        Me.Button27.ForeColor = System.Drawing.Color.Maroon
        Me.Button27.Location = New System.Drawing.Point(8, 197)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(99, 36)
        Me.Button27.TabIndex = 31
        Me.Button27.Text = "Golf"
        Me.Button27.UseVisualStyleBackColor = False
        '
        'Button26
        '
        Me.Button26.BackColor = System.Drawing.Color.MintCream
        Me.Button26.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button26.FlatAppearance.BorderSize = 2
        Me.Button26.ForeColor = System.Drawing.Color.Maroon
        Me.Button26.Location = New System.Drawing.Point(848, 155)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(99, 36)
        Me.Button26.TabIndex = 30
        Me.Button26.Text = "Hockey"
        Me.Button26.UseVisualStyleBackColor = False
        '
        'Button25
        '
        Me.Button25.BackColor = System.Drawing.Color.MintCream
        Me.Button25.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button25.FlatAppearance.BorderSize = 2
        Me.Button25.ForeColor = System.Drawing.Color.Maroon
        Me.Button25.Location = New System.Drawing.Point(743, 155)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(99, 36)
        Me.Button25.TabIndex = 29
        Me.Button25.Text = "Baseball"
        Me.Button25.UseVisualStyleBackColor = False
        '
        'Button24
        '
        Me.Button24.BackColor = System.Drawing.Color.MintCream
        Me.Button24.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button24.FlatAppearance.BorderSize = 2
        Me.Button24.ForeColor = System.Drawing.Color.Maroon
        Me.Button24.Location = New System.Drawing.Point(638, 155)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(99, 36)
        Me.Button24.TabIndex = 28
        Me.Button24.Text = "Basketball"
        Me.Button24.UseVisualStyleBackColor = False
        '
        'Button23
        '
        Me.Button23.BackColor = System.Drawing.Color.MintCream
        Me.Button23.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button23.FlatAppearance.BorderSize = 2
        Me.Button23.ForeColor = System.Drawing.Color.Maroon
        Me.Button23.Location = New System.Drawing.Point(533, 155)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(99, 36)
        Me.Button23.TabIndex = 27
        Me.Button23.Text = "Football"
        Me.Button23.UseVisualStyleBackColor = False
        '
        'Button22
        '
        Me.Button22.BackColor = System.Drawing.Color.MintCream
        Me.Button22.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button22.FlatAppearance.BorderSize = 2
        Me.Button22.ForeColor = System.Drawing.Color.Maroon
        Me.Button22.Location = New System.Drawing.Point(428, 155)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(99, 36)
        Me.Button22.TabIndex = 23
        Me.Button22.Text = "Journalist Info Mgmt"
        Me.Button22.UseVisualStyleBackColor = False
        '
        'Button21
        '
        Me.Button21.BackColor = System.Drawing.Color.MintCream
        Me.Button21.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button21.FlatAppearance.BorderSize = 2
        Me.Button21.ForeColor = System.Drawing.Color.Maroon
        Me.Button21.Location = New System.Drawing.Point(323, 155)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(99, 36)
        Me.Button21.TabIndex = 22
        Me.Button21.Text = "Email Templates"
        Me.Button21.UseVisualStyleBackColor = False
        '
        'Button20
        '
        Me.Button20.BackColor = System.Drawing.Color.MintCream
        Me.Button20.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button20.FlatAppearance.BorderSize = 2
        Me.Button20.ForeColor = System.Drawing.Color.Maroon
        Me.Button20.Location = New System.Drawing.Point(218, 155)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(99, 36)
        Me.Button20.TabIndex = 21
        Me.Button20.Text = "Executive Info Recordkeeping"
        Me.Button20.UseVisualStyleBackColor = False
        '
        'Button19
        '
        Me.Button19.BackColor = System.Drawing.Color.MintCream
        Me.Button19.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button19.FlatAppearance.BorderSize = 2
        Me.Button19.ForeColor = System.Drawing.Color.Maroon
        Me.Button19.Location = New System.Drawing.Point(113, 155)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(99, 36)
        Me.Button19.TabIndex = 20
        Me.Button19.Text = "Weekly Tasks"
        Me.Button19.UseVisualStyleBackColor = False
        '
        'Button17
        '
        Me.Button17.BackColor = System.Drawing.Color.MintCream
        Me.Button17.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button17.FlatAppearance.BorderSize = 2
        Me.Button17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button17.ForeColor = System.Drawing.Color.Maroon
        Me.Button17.Location = New System.Drawing.Point(855, 113)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(99, 36)
        Me.Button17.TabIndex = 18
        Me.Button17.Text = "Sales Leads Tracking"
        Me.Button17.UseVisualStyleBackColor = False
        '
        'Button18
        '
        Me.Button18.BackColor = System.Drawing.Color.MintCream
        Me.Button18.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button18.FlatAppearance.BorderSize = 2
        Me.Button18.ForeColor = System.Drawing.Color.Maroon
        Me.Button18.Location = New System.Drawing.Point(8, 155)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(99, 36)
        Me.Button18.TabIndex = 19
        Me.Button18.Text = "Marketing Events"
        Me.Button18.UseVisualStyleBackColor = False
        '
        'Button16
        '
        Me.Button16.BackColor = System.Drawing.Color.MintCream
        Me.Button16.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button16.FlatAppearance.BorderSize = 2
        Me.Button16.ForeColor = System.Drawing.Color.Maroon
        Me.Button16.Location = New System.Drawing.Point(750, 113)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(99, 36)
        Me.Button16.TabIndex = 16
        Me.Button16.Text = "Personal Address History"
        Me.Button16.UseVisualStyleBackColor = False
        '
        'Button15
        '
        Me.Button15.BackColor = System.Drawing.Color.MintCream
        Me.Button15.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button15.FlatAppearance.BorderSize = 2
        Me.Button15.ForeColor = System.Drawing.Color.Maroon
        Me.Button15.Location = New System.Drawing.Point(645, 113)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(99, 36)
        Me.Button15.TabIndex = 15
        Me.Button15.Text = "Friends Addresses"
        Me.Button15.UseVisualStyleBackColor = False
        '
        'Button14
        '
        Me.Button14.BackColor = System.Drawing.Color.MintCream
        Me.Button14.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button14.FlatAppearance.BorderSize = 2
        Me.Button14.ForeColor = System.Drawing.Color.Maroon
        Me.Button14.Location = New System.Drawing.Point(540, 113)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(99, 36)
        Me.Button14.TabIndex = 14
        Me.Button14.Text = "Student Coursework"
        Me.Button14.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.MintCream
        Me.Button7.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button7.FlatAppearance.BorderSize = 2
        Me.Button7.ForeColor = System.Drawing.Color.Maroon
        Me.Button7.Location = New System.Drawing.Point(435, 113)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(99, 36)
        Me.Button7.TabIndex = 7
        Me.Button7.Text = "Shopping Lists"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.MintCream
        Me.Button8.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button8.FlatAppearance.BorderSize = 2
        Me.Button8.ForeColor = System.Drawing.Color.Maroon
        Me.Button8.Location = New System.Drawing.Point(330, 113)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(99, 36)
        Me.Button8.TabIndex = 8
        Me.Button8.Text = "Outstanding Debt"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.MintCream
        Me.Button10.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button10.FlatAppearance.BorderSize = 2
        Me.Button10.ForeColor = System.Drawing.Color.Maroon
        Me.Button10.Location = New System.Drawing.Point(225, 113)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(99, 36)
        Me.Button10.TabIndex = 10
        Me.Button10.Text = "Retirement Accounts"
        Me.Button10.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.MintCream
        Me.Button6.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button6.FlatAppearance.BorderSize = 2
        Me.Button6.ForeColor = System.Drawing.Color.Maroon
        Me.Button6.Location = New System.Drawing.Point(120, 113)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(99, 36)
        Me.Button6.TabIndex = 6
        Me.Button6.Text = "Allergies Tracking"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button40
        '
        Me.Button40.BackColor = System.Drawing.Color.MintCream
        Me.Button40.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button40.FlatAppearance.BorderSize = 2
        Me.Button40.ForeColor = System.Drawing.Color.Maroon
        Me.Button40.Location = New System.Drawing.Point(8, 113)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(106, 36)
        Me.Button40.TabIndex = 47
        Me.Button40.Text = "Custom 10"
        Me.Button40.UseVisualStyleBackColor = False
        '
        'Button39
        '
        Me.Button39.BackColor = System.Drawing.Color.MintCream
        Me.Button39.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button39.FlatAppearance.BorderSize = 2
        Me.Button39.ForeColor = System.Drawing.Color.Maroon
        Me.Button39.Location = New System.Drawing.Point(848, 71)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(99, 36)
        Me.Button39.TabIndex = 46
        Me.Button39.Text = "Custom 9"
        Me.Button39.UseVisualStyleBackColor = False
        '
        'Button38
        '
        Me.Button38.BackColor = System.Drawing.Color.MintCream
        Me.Button38.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button38.FlatAppearance.BorderSize = 2
        Me.Button38.ForeColor = System.Drawing.Color.Maroon
        Me.Button38.Location = New System.Drawing.Point(743, 71)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(99, 36)
        Me.Button38.TabIndex = 45
        Me.Button38.Text = "Custom 8"
        Me.Button38.UseVisualStyleBackColor = False
        '
        'Button37
        '
        Me.Button37.BackColor = System.Drawing.Color.MintCream
        Me.Button37.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button37.FlatAppearance.BorderSize = 2
        Me.Button37.ForeColor = System.Drawing.Color.Maroon
        Me.Button37.Location = New System.Drawing.Point(638, 71)
        Me.Button37.Name = "Button37"
        Me.Button37.Size = New System.Drawing.Size(99, 36)
        Me.Button37.TabIndex = 44
        Me.Button37.Text = "Custom 7"
        Me.Button37.UseVisualStyleBackColor = False
        '
        'Button36
        '
        Me.Button36.BackColor = System.Drawing.Color.MintCream
        Me.Button36.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button36.FlatAppearance.BorderSize = 2
        Me.Button36.ForeColor = System.Drawing.Color.Maroon
        Me.Button36.Location = New System.Drawing.Point(533, 71)
        Me.Button36.Name = "Button36"
        Me.Button36.Size = New System.Drawing.Size(99, 36)
        Me.Button36.TabIndex = 42
        Me.Button36.Text = "Custom 6"
        Me.Button36.UseVisualStyleBackColor = False
        '
        'Button35
        '
        Me.Button35.BackColor = System.Drawing.Color.MintCream
        Me.Button35.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button35.FlatAppearance.BorderSize = 2
        Me.Button35.ForeColor = System.Drawing.Color.Maroon
        Me.Button35.Location = New System.Drawing.Point(428, 71)
        Me.Button35.Name = "Button35"
        Me.Button35.Size = New System.Drawing.Size(99, 36)
        Me.Button35.TabIndex = 41
        Me.Button35.Text = "Custom 5"
        Me.Button35.UseVisualStyleBackColor = False
        '
        'Button34
        '
        Me.Button34.BackColor = System.Drawing.Color.MintCream
        Me.Button34.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button34.FlatAppearance.BorderSize = 2
        Me.Button34.ForeColor = System.Drawing.Color.Maroon
        Me.Button34.Location = New System.Drawing.Point(323, 71)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(99, 36)
        Me.Button34.TabIndex = 40
        Me.Button34.Text = "Custom 4"
        Me.Button34.UseVisualStyleBackColor = False
        '
        'Button33
        '
        Me.Button33.BackColor = System.Drawing.Color.MintCream
        Me.Button33.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button33.FlatAppearance.BorderSize = 2
        Me.Button33.ForeColor = System.Drawing.Color.Maroon
        Me.Button33.Location = New System.Drawing.Point(218, 71)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(99, 36)
        Me.Button33.TabIndex = 39
        Me.Button33.Text = "Custom 3"
        Me.Button33.UseVisualStyleBackColor = False
        '
        'Button32
        '
        Me.Button32.BackColor = System.Drawing.Color.MintCream
        Me.Button32.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button32.FlatAppearance.BorderSize = 2
        Me.Button32.ForeColor = System.Drawing.Color.Maroon
        Me.Button32.Location = New System.Drawing.Point(113, 71)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(99, 36)
        Me.Button32.TabIndex = 38
        Me.Button32.Text = "Custom 2"
        Me.Button32.UseVisualStyleBackColor = False
        '
        'Button31
        '
        Me.Button31.BackColor = System.Drawing.Color.MintCream
        Me.Button31.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button31.FlatAppearance.BorderSize = 2
        Me.Button31.ForeColor = System.Drawing.Color.Maroon
        Me.Button31.Location = New System.Drawing.Point(8, 71)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(99, 36)
        Me.Button31.TabIndex = 37
        Me.Button31.Text = "Custom 1"
        Me.Button31.UseVisualStyleBackColor = False
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.Color.MintCream
        Me.Button12.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button12.FlatAppearance.BorderSize = 2
        Me.Button12.ForeColor = System.Drawing.Color.Maroon
        Me.Button12.Location = New System.Drawing.Point(852, 28)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(99, 36)
        Me.Button12.TabIndex = 12
        Me.Button12.Text = "Weight and Exercise"
        Me.Button12.UseVisualStyleBackColor = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.MintCream
        Me.Button9.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button9.FlatAppearance.BorderSize = 2
        Me.Button9.ForeColor = System.Drawing.Color.Maroon
        Me.Button9.Location = New System.Drawing.Point(738, 28)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(108, 37)
        Me.Button9.TabIndex = 9
        Me.Button9.Text = "Jobs Opportunities Recordkeeping"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.MintCream
        Me.Button11.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button11.FlatAppearance.BorderSize = 2
        Me.Button11.ForeColor = System.Drawing.Color.Maroon
        Me.Button11.Location = New System.Drawing.Point(633, 28)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(99, 36)
        Me.Button11.TabIndex = 11
        Me.Button11.Text = "Kids Activities"
        Me.Button11.UseVisualStyleBackColor = False
        '
        'Button13
        '
        Me.Button13.BackColor = System.Drawing.Color.MintCream
        Me.Button13.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button13.FlatAppearance.BorderSize = 2
        Me.Button13.ForeColor = System.Drawing.Color.Maroon
        Me.Button13.Location = New System.Drawing.Point(528, 28)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(99, 36)
        Me.Button13.TabIndex = 13
        Me.Button13.Text = "Travel Records"
        Me.Button13.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.MintCream
        Me.Button3.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button3.FlatAppearance.BorderSize = 2
        Me.Button3.ForeColor = System.Drawing.Color.Maroon
        Me.Button3.Location = New System.Drawing.Point(423, 28)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(99, 36)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "Car Servicing"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.MintCream
        Me.Button4.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button4.FlatAppearance.BorderSize = 2
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.Maroon
        Me.Button4.Location = New System.Drawing.Point(113, 28)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(94, 36)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "Passwords Storage"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.MintCream
        Me.Button5.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button5.FlatAppearance.BorderSize = 2
        Me.Button5.ForeColor = System.Drawing.Color.Maroon
        Me.Button5.Location = New System.Drawing.Point(318, 28)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(99, 36)
        Me.Button5.TabIndex = 4
        Me.Button5.Text = "List of Books Read"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.MintCream
        Me.Button2.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button2.FlatAppearance.BorderSize = 2
        Me.Button2.ForeColor = System.Drawing.Color.Maroon
        Me.Button2.Location = New System.Drawing.Point(213, 28)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(99, 36)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Home Repair"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.MintCream
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button1.FlatAppearance.BorderSize = 2
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Maroon
        Me.Button1.Location = New System.Drawing.Point(8, 28)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(99, 36)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Health Records"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DarkRed
        Me.Label3.Location = New System.Drawing.Point(5, 5)
        Me.Label3.Margin = New System.Windows.Forms.Padding(0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(640, 20)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Data Tracking Apps by EvraNo LLC to Store personal data (7 day free trial):"
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.AutoScroll = True
        Me.FlowLayoutPanel2.BackColor = System.Drawing.Color.PeachPuff
        Me.FlowLayoutPanel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FlowLayoutPanel2.Controls.Add(Me.Label3)
        Me.FlowLayoutPanel2.Controls.Add(Me.LinkLabel1)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button1)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button4)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button2)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button5)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button3)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button13)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button11)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button9)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button12)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button31)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button32)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button33)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button34)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button35)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button36)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button37)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button38)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button39)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button40)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button6)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button10)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button8)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button7)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button14)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button15)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button16)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button17)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button18)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button19)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button20)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button21)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button22)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button23)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button24)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button25)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button26)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button27)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button28)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button29)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button30)
        Me.FlowLayoutPanel2.Controls.Add(Me.Label8)
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(4, 410)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Padding = New System.Windows.Forms.Padding(5)
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(976, 280)
        Me.FlowLayoutPanel2.TabIndex = 2
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.FlowLayoutPanel2.SetFlowBreak(Me.LinkLabel1, True)
        Me.LinkLabel1.Location = New System.Drawing.Point(648, 5)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(185, 13)
        Me.LinkLabel1.TabIndex = 49
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Buy an unlock key for all Apps"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Impact", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.Location = New System.Drawing.Point(9, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 23)
        Me.Label1.TabIndex = 61
        Me.Label1.Text = "Bright"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Impact", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(49, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 23)
        Me.Label2.TabIndex = 62
        Me.Label2.Text = "Leaf"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(9, 55)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(481, 20)
        Me.Label4.TabIndex = 63
        Me.Label4.Text = "Largest selection of Personal Data Tracking software in one bundle"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.BackColor = System.Drawing.Color.PeachPuff
        Me.FlowLayoutPanel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FlowLayoutPanel1.Controls.Add(Me.Label5)
        Me.FlowLayoutPanel1.Controls.Add(Me.Buttonphoto)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button41)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button43)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button44)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button45)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(4, 127)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(976, 167)
        Me.FlowLayoutPanel1.TabIndex = 64
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.FlowLayoutPanel1.SetFlowBreak(Me.Label5, True)
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DarkRed
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Margin = New System.Windows.Forms.Padding(0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(486, 20)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Special Advanced Apps by EvraNo LLC (7 day free trial):"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(9, 300)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(176, 13)
        Me.LinkLabel2.TabIndex = 65
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Enter master key"
        '
        'Applist
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(992, 746)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LinkLabel9)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.FlowLayoutPanel2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Applist"
        Me.Text = "Data Tracking Apps List"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LinkLabel9 As System.Windows.Forms.LinkLabel
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Buttonphoto As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents PasswordProtectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetPasswordToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PurchaseAnyAppOnSaleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CustomAppsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents Button27 As System.Windows.Forms.Button
    Friend WithEvents Button28 As System.Windows.Forms.Button
    Friend WithEvents Button29 As System.Windows.Forms.Button
    Friend WithEvents Button30 As System.Windows.Forms.Button
    Friend WithEvents Button31 As System.Windows.Forms.Button
    Friend WithEvents Button32 As System.Windows.Forms.Button
    Friend WithEvents Button33 As System.Windows.Forms.Button
    Friend WithEvents Button34 As System.Windows.Forms.Button
    Friend WithEvents Button35 As System.Windows.Forms.Button
    Friend WithEvents Button36 As System.Windows.Forms.Button
    Friend WithEvents Button37 As System.Windows.Forms.Button
    Friend WithEvents Button38 As System.Windows.Forms.Button
    Friend WithEvents Button39 As System.Windows.Forms.Button
    Friend WithEvents Button40 As System.Windows.Forms.Button
End Class
