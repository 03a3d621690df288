<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Preview_Form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Preview_Form))
        Me.Exit_Lbl = New System.Windows.Forms.Label()
        Me.Preview_TxtBx = New System.Windows.Forms.TextBox()
        Me.Video_WMP = New AxWMPLib.AxWindowsMediaPlayer()
        Me.Preview_PicBx = New System.Windows.Forms.PictureBox()
        Me.Video_ShkWav = New AxShockwaveFlashObjects.AxShockwaveFlash()
        CType(Me.Video_WMP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Preview_PicBx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Video_ShkWav, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Exit_Lbl
        '
        Me.Exit_Lbl.AutoSize = True
        Me.Exit_Lbl.BackColor = System.Drawing.Color.Transparent
        Me.Exit_Lbl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Exit_Lbl.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Exit_Lbl.ForeColor = System.Drawing.Color.Black
        Me.Exit_Lbl.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Exit_Lbl.Location = New System.Drawing.Point(3, 4)
        Me.Exit_Lbl.Name = "Exit_Lbl"
        Me.Exit_Lbl.Size = New System.Drawing.Size(15, 16)
        Me.Exit_Lbl.TabIndex = 8
        Me.Exit_Lbl.Text = "X"
        Me.Exit_Lbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Preview_TxtBx
        '
        Me.Preview_TxtBx.Font = New System.Drawing.Font("Traditional Arabic", 14.25!, System.Drawing.FontStyle.Bold)
        Me.Preview_TxtBx.Location = New System.Drawing.Point(6, 293)
        Me.Preview_TxtBx.Multiline = True
        Me.Preview_TxtBx.Name = "Preview_TxtBx"
        Me.Preview_TxtBx.ReadOnly = True
        Me.Preview_TxtBx.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Preview_TxtBx.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Preview_TxtBx.Size = New System.Drawing.Size(363, 66)
        Me.Preview_TxtBx.TabIndex = 7
        Me.Preview_TxtBx.TabStop = False
        Me.Preview_TxtBx.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Video_WMP
        '
        Me.Video_WMP.Enabled = True
        Me.Video_WMP.Location = New System.Drawing.Point(24, 16)
        Me.Video_WMP.Name = "Video_WMP"
        Me.Video_WMP.OcxState = CType(resources.GetObject("Video_WMP.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Video_WMP.Size = New System.Drawing.Size(334, 276)
        Me.Video_WMP.TabIndex = 6
        Me.Video_WMP.Visible = False
        '
        'Preview_PicBx
        '
        Me.Preview_PicBx.ErrorImage = My.Resources.Resources.little_Logo
        Me.Preview_PicBx.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Preview_PicBx.InitialImage = My.Resources.Resources.Loading1
        Me.Preview_PicBx.Location = New System.Drawing.Point(20, 16)
        Me.Preview_PicBx.Name = "Preview_PicBx"
        Me.Preview_PicBx.Size = New System.Drawing.Size(338, 276)
        Me.Preview_PicBx.TabIndex = 5
        Me.Preview_PicBx.TabStop = False
        Me.Preview_PicBx.Visible = False
        '
        'Video_ShkWav
        '
        Me.Video_ShkWav.Enabled = True
        Me.Video_ShkWav.Location = New System.Drawing.Point(32, 16)
        Me.Video_ShkWav.Name = "Video_ShkWav"
        Me.Video_ShkWav.OcxState = CType(resources.GetObject("Video_ShkWav.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Video_ShkWav.Size = New System.Drawing.Size(326, 276)
        Me.Video_ShkWav.TabIndex = 9
        Me.Video_ShkWav.Visible = False
        '
        'Preview_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(374, 364)
        Me.Controls.Add(Me.Video_ShkWav)
        Me.Controls.Add(Me.Exit_Lbl)
        Me.Controls.Add(Me.Preview_TxtBx)
        Me.Controls.Add(Me.Video_WMP)
        Me.Controls.Add(Me.Preview_PicBx)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Preview_Form"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Loading"
        CType(Me.Video_WMP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Preview_PicBx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Video_ShkWav, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Exit_Lbl As System.Windows.Forms.Label
    Friend WithEvents Preview_TxtBx As System.Windows.Forms.TextBox
    Friend WithEvents Video_WMP As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents Preview_PicBx As System.Windows.Forms.PictureBox
    Friend WithEvents Video_ShkWav As AxShockwaveFlashObjects.AxShockwaveFlash
End Class
