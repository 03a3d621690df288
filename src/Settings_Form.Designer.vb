<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Settings_Form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Settings_Form))
        Me.Auto_Close_Tmr = New System.Windows.Forms.Timer(Me.components)
        Me.TMR_Min = New System.Windows.Forms.Timer(Me.components)
        Me.Notify_PerDay_Lbl = New System.Windows.Forms.Label()
        Me.Pause_Time_Lbl = New System.Windows.Forms.Label()
        Me.Notify_Snd_CmBx = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Authors_ChkLst = New System.Windows.Forms.CheckedListBox()
        Me.Authors_Lbl = New System.Windows.Forms.Label()
        Me.Save_Btn = New System.Windows.Forms.Button()
        Me.Share_FB_ChkBx = New System.Windows.Forms.CheckBox()
        Me.FB_Act_Code_TxtBx = New System.Windows.Forms.TextBox()
        Me.FB_Act_Code_Lbl = New System.Windows.Forms.Label()
        Me.Current_Lbl = New System.Windows.Forms.Label()
        Me.Current_Ver_Lbl = New System.Windows.Forms.Label()
        Me.Latest_Ver_Lbl = New System.Windows.Forms.Label()
        Me.Latest_Lbl = New System.Windows.Forms.Label()
        Me.Ver_Name_Lbl = New System.Windows.Forms.Label()
        Me.Startup_ChkBx = New System.Windows.Forms.CheckBox()
        Me.Startup_Lbl = New System.Windows.Forms.Label()
        Me.Notify_PerMin_TxtBx = New System.Windows.Forms.NumericUpDown()
        Me.Pause_Time_TxtBx = New System.Windows.Forms.NumericUpDown()
        CType(Me.Notify_PerMin_TxtBx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pause_Time_TxtBx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Auto_Close_Tmr
        '
        '
        'TMR_Min
        '
        '
        'Notify_PerDay_Lbl
        '
        resources.ApplyResources(Me.Notify_PerDay_Lbl, "Notify_PerDay_Lbl")
        Me.Notify_PerDay_Lbl.Name = "Notify_PerDay_Lbl"
        '
        'Pause_Time_Lbl
        '
        resources.ApplyResources(Me.Pause_Time_Lbl, "Pause_Time_Lbl")
        Me.Pause_Time_Lbl.Name = "Pause_Time_Lbl"
        '
        'Notify_Snd_CmBx
        '
        Me.Notify_Snd_CmBx.FormattingEnabled = True
        resources.ApplyResources(Me.Notify_Snd_CmBx, "Notify_Snd_CmBx")
        Me.Notify_Snd_CmBx.Name = "Notify_Snd_CmBx"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Authors_ChkLst
        '
        Me.Authors_ChkLst.FormattingEnabled = True
        resources.ApplyResources(Me.Authors_ChkLst, "Authors_ChkLst")
        Me.Authors_ChkLst.Name = "Authors_ChkLst"
        '
        'Authors_Lbl
        '
        resources.ApplyResources(Me.Authors_Lbl, "Authors_Lbl")
        Me.Authors_Lbl.Name = "Authors_Lbl"
        '
        'Save_Btn
        '
        resources.ApplyResources(Me.Save_Btn, "Save_Btn")
        Me.Save_Btn.Name = "Save_Btn"
        Me.Save_Btn.UseVisualStyleBackColor = True
        '
        'Share_FB_ChkBx
        '
        resources.ApplyResources(Me.Share_FB_ChkBx, "Share_FB_ChkBx")
        Me.Share_FB_ChkBx.Name = "Share_FB_ChkBx"
        Me.Share_FB_ChkBx.UseVisualStyleBackColor = True
        '
        'FB_Act_Code_TxtBx
        '
        resources.ApplyResources(Me.FB_Act_Code_TxtBx, "FB_Act_Code_TxtBx")
        Me.FB_Act_Code_TxtBx.Name = "FB_Act_Code_TxtBx"
        '
        'FB_Act_Code_Lbl
        '
        resources.ApplyResources(Me.FB_Act_Code_Lbl, "FB_Act_Code_Lbl")
        Me.FB_Act_Code_Lbl.Name = "FB_Act_Code_Lbl"
        '
        'Current_Lbl
        '
        resources.ApplyResources(Me.Current_Lbl, "Current_Lbl")
        Me.Current_Lbl.Name = "Current_Lbl"
        '
        'Current_Ver_Lbl
        '
        resources.ApplyResources(Me.Current_Ver_Lbl, "Current_Ver_Lbl")
        Me.Current_Ver_Lbl.Name = "Current_Ver_Lbl"
        '
        'Latest_Ver_Lbl
        '
        resources.ApplyResources(Me.Latest_Ver_Lbl, "Latest_Ver_Lbl")
        Me.Latest_Ver_Lbl.Name = "Latest_Ver_Lbl"
        '
        'Latest_Lbl
        '
        resources.ApplyResources(Me.Latest_Lbl, "Latest_Lbl")
        Me.Latest_Lbl.Name = "Latest_Lbl"
        '
        'Ver_Name_Lbl
        '
        resources.ApplyResources(Me.Ver_Name_Lbl, "Ver_Name_Lbl")
        Me.Ver_Name_Lbl.Name = "Ver_Name_Lbl"
        '
        'Startup_ChkBx
        '
        resources.ApplyResources(Me.Startup_ChkBx, "Startup_ChkBx")
        Me.Startup_ChkBx.Checked = True
        Me.Startup_ChkBx.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Startup_ChkBx.Name = "Startup_ChkBx"
        Me.Startup_ChkBx.UseVisualStyleBackColor = True
        '
        'Startup_Lbl
        '
        resources.ApplyResources(Me.Startup_Lbl, "Startup_Lbl")
        Me.Startup_Lbl.Name = "Startup_Lbl"
        '
        'Notify_PerMin_TxtBx
        '
        resources.ApplyResources(Me.Notify_PerMin_TxtBx, "Notify_PerMin_TxtBx")
        Me.Notify_PerMin_TxtBx.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Notify_PerMin_TxtBx.Name = "Notify_PerMin_TxtBx"
        Me.Notify_PerMin_TxtBx.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Pause_Time_TxtBx
        '
        resources.ApplyResources(Me.Pause_Time_TxtBx, "Pause_Time_TxtBx")
        Me.Pause_Time_TxtBx.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Pause_Time_TxtBx.Name = "Pause_Time_TxtBx"
        Me.Pause_Time_TxtBx.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Settings_Form
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Controls.Add(Me.Pause_Time_TxtBx)
        Me.Controls.Add(Me.Notify_PerMin_TxtBx)
        Me.Controls.Add(Me.Startup_Lbl)
        Me.Controls.Add(Me.Startup_ChkBx)
        Me.Controls.Add(Me.Ver_Name_Lbl)
        Me.Controls.Add(Me.Latest_Ver_Lbl)
        Me.Controls.Add(Me.Latest_Lbl)
        Me.Controls.Add(Me.Current_Ver_Lbl)
        Me.Controls.Add(Me.Current_Lbl)
        Me.Controls.Add(Me.FB_Act_Code_Lbl)
        Me.Controls.Add(Me.FB_Act_Code_TxtBx)
        Me.Controls.Add(Me.Share_FB_ChkBx)
        Me.Controls.Add(Me.Save_Btn)
        Me.Controls.Add(Me.Authors_ChkLst)
        Me.Controls.Add(Me.Notify_Snd_CmBx)
        Me.Controls.Add(Me.Authors_Lbl)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Pause_Time_Lbl)
        Me.Controls.Add(Me.Notify_PerDay_Lbl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "Settings_Form"
        CType(Me.Notify_PerMin_TxtBx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pause_Time_TxtBx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Auto_Close_Tmr As System.Windows.Forms.Timer
    Friend WithEvents TMR_Min As System.Windows.Forms.Timer
    Friend WithEvents Notify_PerDay_Lbl As System.Windows.Forms.Label
    Friend WithEvents Pause_Time_Lbl As System.Windows.Forms.Label
    Friend WithEvents Notify_Snd_CmBx As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Authors_ChkLst As System.Windows.Forms.CheckedListBox
    Friend WithEvents Authors_Lbl As System.Windows.Forms.Label
    Friend WithEvents Save_Btn As System.Windows.Forms.Button
    Friend WithEvents Share_FB_ChkBx As System.Windows.Forms.CheckBox
    Friend WithEvents FB_Act_Code_TxtBx As System.Windows.Forms.TextBox
    Friend WithEvents FB_Act_Code_Lbl As System.Windows.Forms.Label
    Friend WithEvents Current_Lbl As System.Windows.Forms.Label
    Friend WithEvents Current_Ver_Lbl As System.Windows.Forms.Label
    Friend WithEvents Latest_Ver_Lbl As System.Windows.Forms.Label
    Friend WithEvents Latest_Lbl As System.Windows.Forms.Label
    Friend WithEvents Ver_Name_Lbl As System.Windows.Forms.Label
    Friend WithEvents Startup_ChkBx As System.Windows.Forms.CheckBox
    Friend WithEvents Startup_Lbl As System.Windows.Forms.Label
    Friend WithEvents Notify_PerMin_TxtBx As System.Windows.Forms.NumericUpDown
    Friend WithEvents Pause_Time_TxtBx As System.Windows.Forms.NumericUpDown
End Class
