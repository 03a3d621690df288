<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main_Form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main_Form))
        Me.Shw_Msgs_Tmr = New System.Windows.Forms.Timer(Me.components)
        Me.Main_Right_Pnl = New System.Windows.Forms.Panel()
        Me.Others_Btn = New System.Windows.Forms.Button()
        Me.Last_Notification_Btn = New System.Windows.Forms.Button()
        Me.Settings_Btn = New System.Windows.Forms.Button()
        Me.Fav_Btn = New System.Windows.Forms.Button()
        Me.Quotes_Btn = New System.Windows.Forms.Button()
        Me.Authors_Btn = New System.Windows.Forms.Button()
        Me.Date_Hijri_Lbl = New System.Windows.Forms.Label()
        Me.Show_Now_Lbl = New System.Windows.Forms.Label()
        Me.Notify_After_Time_Lbl = New System.Windows.Forms.Label()
        Me.Logo_PicBx = New System.Windows.Forms.PictureBox()
        Me.Header_Pnl = New System.Windows.Forms.Panel()
        Me.Radio_WMP = New AxWMPLib.AxWindowsMediaPlayer()
        Me.Radio_PicBx = New System.Windows.Forms.PictureBox()
        Me.Help_Lbl = New System.Windows.Forms.Label()
        Me.Header_PicBx = New System.Windows.Forms.PictureBox()
        Me.Header_Title_Lbl = New System.Windows.Forms.Label()
        Me.Exit_Lbl = New System.Windows.Forms.Label()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.Main_Pnl = New System.Windows.Forms.Panel()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Show_Msg_Now = New System.Windows.Forms.ToolStripMenuItem()
        Me.Authors_Menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Settings = New System.Windows.Forms.ToolStripMenuItem()
        Me.Radio = New System.Windows.Forms.ToolStripMenuItem()
        Me.Support = New System.Windows.Forms.ToolStripMenuItem()
        Me.Fav = New System.Windows.Forms.ToolStripMenuItem()
        Me.Close_Now = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.Main_Right_Pnl.SuspendLayout()
        CType(Me.Logo_PicBx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Header_Pnl.SuspendLayout()
        CType(Me.Radio_WMP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Radio_PicBx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Header_PicBx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Shw_Msgs_Tmr
        '
        '
        'Main_Right_Pnl
        '
        Me.Main_Right_Pnl.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer))
        Me.Main_Right_Pnl.Controls.Add(Me.Others_Btn)
        Me.Main_Right_Pnl.Controls.Add(Me.Last_Notification_Btn)
        Me.Main_Right_Pnl.Controls.Add(Me.Settings_Btn)
        Me.Main_Right_Pnl.Controls.Add(Me.Fav_Btn)
        Me.Main_Right_Pnl.Controls.Add(Me.Quotes_Btn)
        Me.Main_Right_Pnl.Controls.Add(Me.Authors_Btn)
        Me.Main_Right_Pnl.Controls.Add(Me.Date_Hijri_Lbl)
        Me.Main_Right_Pnl.Controls.Add(Me.Show_Now_Lbl)
        Me.Main_Right_Pnl.Controls.Add(Me.Notify_After_Time_Lbl)
        Me.Main_Right_Pnl.Controls.Add(Me.Logo_PicBx)
        Me.Main_Right_Pnl.Location = New System.Drawing.Point(659, 0)
        Me.Main_Right_Pnl.Name = "Main_Right_Pnl"
        Me.Main_Right_Pnl.Size = New System.Drawing.Size(122, 561)
        Me.Main_Right_Pnl.TabIndex = 2
        '
        'Others_Btn
        '
        Me.Others_Btn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Others_Btn.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.Others_Btn.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer))
        Me.Others_Btn.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer))
        Me.Others_Btn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Others_Btn.Font = New System.Drawing.Font("Traditional Arabic", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Others_Btn.ForeColor = System.Drawing.SystemColors.Window
        Me.Others_Btn.Location = New System.Drawing.Point(-1, 374)
        Me.Others_Btn.Name = "Others_Btn"
        Me.Others_Btn.Size = New System.Drawing.Size(123, 55)
        Me.Others_Btn.TabIndex = 19
        Me.Others_Btn.Text = "تطبيقات اخرى"
        Me.Others_Btn.UseVisualStyleBackColor = True
        '
        'Last_Notification_Btn
        '
        Me.Last_Notification_Btn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Last_Notification_Btn.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.Last_Notification_Btn.FlatAppearance.BorderSize = 0
        Me.Last_Notification_Btn.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer))
        Me.Last_Notification_Btn.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer))
        Me.Last_Notification_Btn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Last_Notification_Btn.Font = New System.Drawing.Font("Traditional Arabic", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Last_Notification_Btn.ForeColor = System.Drawing.SystemColors.Window
        Me.Last_Notification_Btn.Location = New System.Drawing.Point(-1, 265)
        Me.Last_Notification_Btn.Name = "Last_Notification_Btn"
        Me.Last_Notification_Btn.Size = New System.Drawing.Size(123, 55)
        Me.Last_Notification_Btn.TabIndex = 17
        Me.Last_Notification_Btn.Text = "اخر الإشعارات"
        Me.Last_Notification_Btn.UseVisualStyleBackColor = True
        '
        'Settings_Btn
        '
        Me.Settings_Btn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Settings_Btn.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.Settings_Btn.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer))
        Me.Settings_Btn.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer))
        Me.Settings_Btn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Settings_Btn.Font = New System.Drawing.Font("Traditional Arabic", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Settings_Btn.ForeColor = System.Drawing.SystemColors.Window
        Me.Settings_Btn.Location = New System.Drawing.Point(-1, 320)
        Me.Settings_Btn.Name = "Settings_Btn"
        Me.Settings_Btn.Size = New System.Drawing.Size(123, 55)
        Me.Settings_Btn.TabIndex = 18
        Me.Settings_Btn.Text = "الإعدادات"
        Me.Settings_Btn.UseVisualStyleBackColor = True
        '
        'Fav_Btn
        '
        Me.Fav_Btn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Fav_Btn.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.Fav_Btn.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer))
        Me.Fav_Btn.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer))
        Me.Fav_Btn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Fav_Btn.Font = New System.Drawing.Font("Traditional Arabic", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Fav_Btn.ForeColor = System.Drawing.SystemColors.Window
        Me.Fav_Btn.Location = New System.Drawing.Point(-1, 210)
        Me.Fav_Btn.Name = "Fav_Btn"
        Me.Fav_Btn.Size = New System.Drawing.Size(123, 55)
        Me.Fav_Btn.TabIndex = 16
        Me.Fav_Btn.Text = "المفضلة"
        Me.Fav_Btn.UseVisualStyleBackColor = True
        '
        'Quotes_Btn
        '
        Me.Quotes_Btn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Quotes_Btn.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.Quotes_Btn.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer))
        Me.Quotes_Btn.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer))
        Me.Quotes_Btn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Quotes_Btn.Font = New System.Drawing.Font("Traditional Arabic", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Quotes_Btn.ForeColor = System.Drawing.SystemColors.Window
        Me.Quotes_Btn.Location = New System.Drawing.Point(-1, 100)
        Me.Quotes_Btn.Name = "Quotes_Btn"
        Me.Quotes_Btn.Size = New System.Drawing.Size(123, 55)
        Me.Quotes_Btn.TabIndex = 14
        Me.Quotes_Btn.Text = "هَمَسَات إيمانية"
        Me.Quotes_Btn.UseVisualStyleBackColor = True
        '
        'Authors_Btn
        '
        Me.Authors_Btn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Authors_Btn.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.Authors_Btn.FlatAppearance.BorderSize = 0
        Me.Authors_Btn.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer))
        Me.Authors_Btn.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer))
        Me.Authors_Btn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Authors_Btn.Font = New System.Drawing.Font("Traditional Arabic", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Authors_Btn.ForeColor = System.Drawing.SystemColors.Window
        Me.Authors_Btn.Location = New System.Drawing.Point(-1, 155)
        Me.Authors_Btn.Name = "Authors_Btn"
        Me.Authors_Btn.Size = New System.Drawing.Size(123, 55)
        Me.Authors_Btn.TabIndex = 15
        Me.Authors_Btn.Text = "الدعـاة"
        Me.Authors_Btn.UseVisualStyleBackColor = True
        '
        'Date_Hijri_Lbl
        '
        Me.Date_Hijri_Lbl.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Date_Hijri_Lbl.AutoSize = True
        Me.Date_Hijri_Lbl.Font = New System.Drawing.Font("Traditional Arabic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Date_Hijri_Lbl.Location = New System.Drawing.Point(33, 490)
        Me.Date_Hijri_Lbl.Name = "Date_Hijri_Lbl"
        Me.Date_Hijri_Lbl.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Date_Hijri_Lbl.Size = New System.Drawing.Size(54, 29)
        Me.Date_Hijri_Lbl.TabIndex = 13
        Me.Date_Hijri_Lbl.Text = "Hijri"
        Me.Date_Hijri_Lbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Show_Now_Lbl
        '
        Me.Show_Now_Lbl.AutoSize = True
        Me.Show_Now_Lbl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Show_Now_Lbl.Font = New System.Drawing.Font("Traditional Arabic", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Show_Now_Lbl.ForeColor = System.Drawing.SystemColors.Window
        Me.Show_Now_Lbl.Location = New System.Drawing.Point(29, 455)
        Me.Show_Now_Lbl.Name = "Show_Now_Lbl"
        Me.Show_Now_Lbl.Size = New System.Drawing.Size(61, 21)
        Me.Show_Now_Lbl.TabIndex = 11
        Me.Show_Now_Lbl.Text = "Show Now"
        '
        'Notify_After_Time_Lbl
        '
        Me.Notify_After_Time_Lbl.AutoSize = True
        Me.Notify_After_Time_Lbl.Font = New System.Drawing.Font("Traditional Arabic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Notify_After_Time_Lbl.ForeColor = System.Drawing.SystemColors.Window
        Me.Notify_After_Time_Lbl.Location = New System.Drawing.Point(20, 432)
        Me.Notify_After_Time_Lbl.Name = "Notify_After_Time_Lbl"
        Me.Notify_After_Time_Lbl.Size = New System.Drawing.Size(81, 26)
        Me.Notify_After_Time_Lbl.TabIndex = 10
        Me.Notify_After_Time_Lbl.Text = "time down"
        '
        'Logo_PicBx
        '
        Me.Logo_PicBx.Image = Global.timer.My.Resources.Resources.logo
        Me.Logo_PicBx.Location = New System.Drawing.Point(27, 12)
        Me.Logo_PicBx.Name = "Logo_PicBx"
        Me.Logo_PicBx.Size = New System.Drawing.Size(66, 76)
        Me.Logo_PicBx.TabIndex = 9
        Me.Logo_PicBx.TabStop = False
        '
        'Header_Pnl
        '
        Me.Header_Pnl.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.Header_Pnl.Controls.Add(Me.Radio_WMP)
        Me.Header_Pnl.Controls.Add(Me.Radio_PicBx)
        Me.Header_Pnl.Controls.Add(Me.Help_Lbl)
        Me.Header_Pnl.Controls.Add(Me.Header_PicBx)
        Me.Header_Pnl.Controls.Add(Me.Header_Title_Lbl)
        Me.Header_Pnl.Controls.Add(Me.Exit_Lbl)
        Me.Header_Pnl.Location = New System.Drawing.Point(-4, 0)
        Me.Header_Pnl.Name = "Header_Pnl"
        Me.Header_Pnl.Size = New System.Drawing.Size(785, 103)
        Me.Header_Pnl.TabIndex = 8
        '
        'Radio_WMP
        '
        Me.Radio_WMP.Enabled = True
        Me.Radio_WMP.Location = New System.Drawing.Point(100, 2)
        Me.Radio_WMP.Name = "Radio_WMP"
        Me.Radio_WMP.OcxState = CType(resources.GetObject("Radio_WMP.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Radio_WMP.Size = New System.Drawing.Size(164, 63)
        Me.Radio_WMP.TabIndex = 7
        Me.Radio_WMP.Visible = False
        '
        'Radio_PicBx
        '
        Me.Radio_PicBx.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Radio_PicBx.ErrorImage = Nothing
        Me.Radio_PicBx.Image = Global.timer.My.Resources.Resources.radio
        Me.Radio_PicBx.InitialImage = Global.timer.My.Resources.Resources.Loading1
        Me.Radio_PicBx.Location = New System.Drawing.Point(60, 5)
        Me.Radio_PicBx.Name = "Radio_PicBx"
        Me.Radio_PicBx.Size = New System.Drawing.Size(38, 31)
        Me.Radio_PicBx.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Radio_PicBx.TabIndex = 5
        Me.Radio_PicBx.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Radio_PicBx, "راديو إسلامي")
        '
        'Help_Lbl
        '
        Me.Help_Lbl.AutoSize = True
        Me.Help_Lbl.BackColor = System.Drawing.Color.Transparent
        Me.Help_Lbl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Help_Lbl.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Help_Lbl.ForeColor = System.Drawing.Color.White
        Me.Help_Lbl.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Help_Lbl.Location = New System.Drawing.Point(40, 12)
        Me.Help_Lbl.Name = "Help_Lbl"
        Me.Help_Lbl.Size = New System.Drawing.Size(22, 24)
        Me.Help_Lbl.TabIndex = 4
        Me.Help_Lbl.Text = "?"
        Me.Help_Lbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Help_Lbl, "المساعدة")
        '
        'Header_PicBx
        '
        Me.Header_PicBx.Image = Global.timer.My.Resources.Resources.Fav_Menu
        Me.Header_PicBx.Location = New System.Drawing.Point(590, 35)
        Me.Header_PicBx.Name = "Header_PicBx"
        Me.Header_PicBx.Size = New System.Drawing.Size(36, 50)
        Me.Header_PicBx.TabIndex = 3
        Me.Header_PicBx.TabStop = False
        '
        'Header_Title_Lbl
        '
        Me.Header_Title_Lbl.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Header_Title_Lbl.Font = New System.Drawing.Font("Traditional Arabic", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Header_Title_Lbl.ForeColor = System.Drawing.SystemColors.Window
        Me.Header_Title_Lbl.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Header_Title_Lbl.Location = New System.Drawing.Point(359, 31)
        Me.Header_Title_Lbl.Name = "Header_Title_Lbl"
        Me.Header_Title_Lbl.Size = New System.Drawing.Size(226, 53)
        Me.Header_Title_Lbl.TabIndex = 2
        Me.Header_Title_Lbl.Text = "Header Title"
        Me.Header_Title_Lbl.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Exit_Lbl
        '
        Me.Exit_Lbl.AutoSize = True
        Me.Exit_Lbl.BackColor = System.Drawing.Color.Transparent
        Me.Exit_Lbl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Exit_Lbl.Font = New System.Drawing.Font("Arial", 14.25!)
        Me.Exit_Lbl.ForeColor = System.Drawing.Color.White
        Me.Exit_Lbl.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Exit_Lbl.Location = New System.Drawing.Point(16, 12)
        Me.Exit_Lbl.Name = "Exit_Lbl"
        Me.Exit_Lbl.Size = New System.Drawing.Size(23, 22)
        Me.Exit_Lbl.TabIndex = 0
        Me.Exit_Lbl.Text = "X"
        Me.Exit_Lbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Exit_Lbl, "تصغير الشاشة")
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "NotifyIcon1"
        Me.NotifyIcon1.Visible = True
        '
        'Main_Pnl
        '
        Me.Main_Pnl.BackColor = System.Drawing.Color.White
        Me.Main_Pnl.Location = New System.Drawing.Point(-1, 100)
        Me.Main_Pnl.Name = "Main_Pnl"
        Me.Main_Pnl.Size = New System.Drawing.Size(660, 460)
        Me.Main_Pnl.TabIndex = 9
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Show_Msg_Now, Me.Authors_Menu, Me.Settings, Me.Radio, Me.Support, Me.Fav, Me.Close_Now})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(154, 158)
        '
        'Show_Msg_Now
        '
        Me.Show_Msg_Now.Name = "Show_Msg_Now"
        Me.Show_Msg_Now.Size = New System.Drawing.Size(153, 22)
        Me.Show_Msg_Now.Text = "اظهر همسة الآن"
        '
        'Authors_Menu
        '
        Me.Authors_Menu.Name = "Authors_Menu"
        Me.Authors_Menu.Size = New System.Drawing.Size(153, 22)
        Me.Authors_Menu.Text = "قائمة الدعاة"
        '
        'Settings
        '
        Me.Settings.Name = "Settings"
        Me.Settings.Size = New System.Drawing.Size(153, 22)
        Me.Settings.Text = "الإعدادات"
        '
        'Radio
        '
        Me.Radio.Name = "Radio"
        Me.Radio.Size = New System.Drawing.Size(153, 22)
        Me.Radio.Text = "تشغيل الراديو"
        '
        'Support
        '
        Me.Support.Name = "Support"
        Me.Support.Size = New System.Drawing.Size(153, 22)
        Me.Support.Text = "الدعم الفني"
        '
        'Fav
        '
        Me.Fav.Name = "Fav"
        Me.Fav.Size = New System.Drawing.Size(153, 22)
        Me.Fav.Text = "المفضلة"
        '
        'Close_Now
        '
        Me.Close_Now.Name = "Close_Now"
        Me.Close_Now.Size = New System.Drawing.Size(153, 22)
        Me.Close_Now.Text = "إغلاق البرنامج"
        '
        'BackgroundWorker1
        '
        '
        'Main_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(780, 559)
        Me.Controls.Add(Me.Main_Right_Pnl)
        Me.Controls.Add(Me.Header_Pnl)
        Me.Controls.Add(Me.Main_Pnl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Main_Form"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "همسات إيمانية"
        Me.Main_Right_Pnl.ResumeLayout(False)
        Me.Main_Right_Pnl.PerformLayout()
        CType(Me.Logo_PicBx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Header_Pnl.ResumeLayout(False)
        Me.Header_Pnl.PerformLayout()
        CType(Me.Radio_WMP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Radio_PicBx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Header_PicBx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Shw_Msgs_Tmr As System.Windows.Forms.Timer
    Friend WithEvents Main_Right_Pnl As System.Windows.Forms.Panel
    Friend WithEvents Header_Pnl As System.Windows.Forms.Panel
    Friend WithEvents Logo_PicBx As System.Windows.Forms.PictureBox
    Friend WithEvents Exit_Lbl As System.Windows.Forms.Label
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents Main_Pnl As System.Windows.Forms.Panel
    Friend WithEvents Header_Title_Lbl As System.Windows.Forms.Label
    Friend WithEvents Notify_After_Time_Lbl As System.Windows.Forms.Label
    Friend WithEvents Show_Now_Lbl As System.Windows.Forms.Label
    Friend WithEvents Header_PicBx As System.Windows.Forms.PictureBox
    Friend WithEvents Help_Lbl As System.Windows.Forms.Label
    Friend WithEvents Radio_PicBx As System.Windows.Forms.PictureBox
    Friend WithEvents Radio_WMP As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents Date_Hijri_Lbl As System.Windows.Forms.Label
    Friend WithEvents Quotes_Btn As System.Windows.Forms.Button
    Friend WithEvents Authors_Btn As System.Windows.Forms.Button
    Friend WithEvents Fav_Btn As System.Windows.Forms.Button
    Friend WithEvents Others_Btn As System.Windows.Forms.Button
    Friend WithEvents Last_Notification_Btn As System.Windows.Forms.Button
    Friend WithEvents Settings_Btn As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Show_Msg_Now As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Authors_Menu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Settings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Radio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Support As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Fav As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Close_Now As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker

End Class
