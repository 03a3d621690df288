<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MsgBx_Form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MsgBx_Form))
        Me.MsgBx_TxtBx = New System.Windows.Forms.TextBox()
        Me.Author_Name_Lbl = New System.Windows.Forms.Label()
        Me.Auto_Close_Tmr = New System.Windows.Forms.Timer(Me.components)
        Me.Pause_Tmr_ChkBx = New System.Windows.Forms.CheckBox()
        Me.Diff_Lbl = New System.Windows.Forms.Label()
        Me.TMR_Min = New System.Windows.Forms.Timer(Me.components)
        Me.FB_Click_Lbl = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Copied_Lbl = New System.Windows.Forms.Label()
        Me.Exit_Lbl = New System.Windows.Forms.Label()
        Me.Special_PicBx = New System.Windows.Forms.PictureBox()
        Me.Fav_PicBx = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.Special_PicBx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Fav_PicBx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MsgBx_TxtBx
        '
        Me.MsgBx_TxtBx.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.MsgBx_TxtBx, "MsgBx_TxtBx")
        Me.MsgBx_TxtBx.ForeColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(63, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.MsgBx_TxtBx.Name = "MsgBx_TxtBx"
        Me.MsgBx_TxtBx.ReadOnly = True
        '
        'Author_Name_Lbl
        '
        resources.ApplyResources(Me.Author_Name_Lbl, "Author_Name_Lbl")
        Me.Author_Name_Lbl.BackColor = System.Drawing.Color.Transparent
        Me.Author_Name_Lbl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Author_Name_Lbl.Name = "Author_Name_Lbl"
        '
        'Auto_Close_Tmr
        '
        '
        'Pause_Tmr_ChkBx
        '
        resources.ApplyResources(Me.Pause_Tmr_ChkBx, "Pause_Tmr_ChkBx")
        Me.Pause_Tmr_ChkBx.ForeColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Pause_Tmr_ChkBx.Name = "Pause_Tmr_ChkBx"
        Me.Pause_Tmr_ChkBx.UseVisualStyleBackColor = True
        '
        'Diff_Lbl
        '
        resources.ApplyResources(Me.Diff_Lbl, "Diff_Lbl")
        Me.Diff_Lbl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Diff_Lbl.Name = "Diff_Lbl"
        '
        'TMR_Min
        '
        '
        'FB_Click_Lbl
        '
        resources.ApplyResources(Me.FB_Click_Lbl, "FB_Click_Lbl")
        Me.FB_Click_Lbl.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.FB_Click_Lbl.ForeColor = System.Drawing.Color.White
        Me.FB_Click_Lbl.Name = "FB_Click_Lbl"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Copied_Lbl)
        Me.Panel2.Controls.Add(Me.FB_Click_Lbl)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'Copied_Lbl
        '
        resources.ApplyResources(Me.Copied_Lbl, "Copied_Lbl")
        Me.Copied_Lbl.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Copied_Lbl.ForeColor = System.Drawing.Color.Lime
        Me.Copied_Lbl.Name = "Copied_Lbl"
        '
        'Exit_Lbl
        '
        resources.ApplyResources(Me.Exit_Lbl, "Exit_Lbl")
        Me.Exit_Lbl.BackColor = System.Drawing.Color.Transparent
        Me.Exit_Lbl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Exit_Lbl.ForeColor = System.Drawing.Color.White
        Me.Exit_Lbl.Name = "Exit_Lbl"
        '
        'Special_PicBx
        '
        Me.Special_PicBx.BackColor = System.Drawing.Color.Transparent
        Me.Special_PicBx.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Special_PicBx, "Special_PicBx")
        Me.Special_PicBx.InitialImage = My.Resources.Resources.Loading1
        Me.Special_PicBx.Name = "Special_PicBx"
        Me.Special_PicBx.TabStop = False
        '
        'Fav_PicBx
        '
        Me.Fav_PicBx.Image = My.Resources.Resources.fav
        resources.ApplyResources(Me.Fav_PicBx, "Fav_PicBx")
        Me.Fav_PicBx.Name = "Fav_PicBx"
        Me.Fav_PicBx.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.little_Logo
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'MsgBx_Form
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.Controls.Add(Me.Special_PicBx)
        Me.Controls.Add(Me.Fav_PicBx)
        Me.Controls.Add(Me.Exit_Lbl)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Diff_Lbl)
        Me.Controls.Add(Me.Pause_Tmr_ChkBx)
        Me.Controls.Add(Me.Author_Name_Lbl)
        Me.Controls.Add(Me.MsgBx_TxtBx)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "MsgBx_Form"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.Special_PicBx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Fav_PicBx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MsgBx_TxtBx As System.Windows.Forms.TextBox
    Friend WithEvents Author_Name_Lbl As System.Windows.Forms.Label
    Friend WithEvents Auto_Close_Tmr As System.Windows.Forms.Timer
    Friend WithEvents Pause_Tmr_ChkBx As System.Windows.Forms.CheckBox
    Friend WithEvents Diff_Lbl As System.Windows.Forms.Label
    Friend WithEvents Exit_Lbl As System.Windows.Forms.Label
    Friend WithEvents TMR_Min As System.Windows.Forms.Timer
    Friend WithEvents FB_Click_Lbl As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Copied_Lbl As System.Windows.Forms.Label
    Friend WithEvents Fav_PicBx As System.Windows.Forms.PictureBox
    Friend WithEvents Special_PicBx As System.Windows.Forms.PictureBox
End Class
