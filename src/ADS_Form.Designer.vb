<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ADS_Form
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
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Exit_Lbl = New System.Windows.Forms.Label()
        Me.ADS_PicBx = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Auto_Close_Tmr = New System.Windows.Forms.Timer(Me.components)
        Me.ADS_MSG_Lbl = New System.Windows.Forms.Label()
        Me.Details_Pnl = New System.Windows.Forms.Panel()
        Me.Details_Lbl = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ADS_PicBx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Details_Pnl.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Enabled = False
        Me.PictureBox1.Image = Global.timer.My.Resources.Resources.logo
        Me.PictureBox1.Location = New System.Drawing.Point(3, 1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(43, 40)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        '
        'Exit_Lbl
        '
        Me.Exit_Lbl.AutoSize = True
        Me.Exit_Lbl.BackColor = System.Drawing.Color.Transparent
        Me.Exit_Lbl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Exit_Lbl.Font = New System.Drawing.Font("Arial", 14.25!)
        Me.Exit_Lbl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.Exit_Lbl.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Exit_Lbl.Location = New System.Drawing.Point(293, 4)
        Me.Exit_Lbl.Name = "Exit_Lbl"
        Me.Exit_Lbl.Size = New System.Drawing.Size(23, 22)
        Me.Exit_Lbl.TabIndex = 12
        Me.Exit_Lbl.Text = "X"
        Me.Exit_Lbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ADS_PicBx
        '
        Me.ADS_PicBx.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ADS_PicBx.Location = New System.Drawing.Point(253, 58)
        Me.ADS_PicBx.Name = "ADS_PicBx"
        Me.ADS_PicBx.Size = New System.Drawing.Size(55, 59)
        Me.ADS_PicBx.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ADS_PicBx.TabIndex = 14
        Me.ADS_PicBx.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label2.Font = New System.Drawing.Font("Traditional Arabic", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(48, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(104, 37)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "هَمَسَات إيمانية"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Auto_Close_Tmr
        '
        '
        'ADS_MSG_Lbl
        '
        Me.ADS_MSG_Lbl.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ADS_MSG_Lbl.Font = New System.Drawing.Font("Traditional Arabic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ADS_MSG_Lbl.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.ADS_MSG_Lbl.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.ADS_MSG_Lbl.Location = New System.Drawing.Point(3, 51)
        Me.ADS_MSG_Lbl.Name = "ADS_MSG_Lbl"
        Me.ADS_MSG_Lbl.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ADS_MSG_Lbl.Size = New System.Drawing.Size(244, 66)
        Me.ADS_MSG_Lbl.TabIndex = 15
        Me.ADS_MSG_Lbl.Text = "ADS_MSG_Lbl"
        '
        'Details_Pnl
        '
        Me.Details_Pnl.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Details_Pnl.Controls.Add(Me.Details_Lbl)
        Me.Details_Pnl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Details_Pnl.Font = New System.Drawing.Font("Traditional Arabic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Details_Pnl.Location = New System.Drawing.Point(12, 120)
        Me.Details_Pnl.Name = "Details_Pnl"
        Me.Details_Pnl.Size = New System.Drawing.Size(145, 40)
        Me.Details_Pnl.TabIndex = 17
        '
        'Details_Lbl
        '
        Me.Details_Lbl.AutoSize = True
        Me.Details_Lbl.BackColor = System.Drawing.Color.Transparent
        Me.Details_Lbl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Details_Lbl.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Details_Lbl.Font = New System.Drawing.Font("Traditional Arabic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Details_Lbl.ForeColor = System.Drawing.Color.White
        Me.Details_Lbl.Location = New System.Drawing.Point(39, 6)
        Me.Details_Lbl.Name = "Details_Lbl"
        Me.Details_Lbl.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Details_Lbl.Size = New System.Drawing.Size(56, 32)
        Me.Details_Lbl.TabIndex = 13
        Me.Details_Lbl.Text = "تفاصيل"
        Me.Details_Lbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ADS_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(320, 170)
        Me.Controls.Add(Me.Details_Pnl)
        Me.Controls.Add(Me.ADS_MSG_Lbl)
        Me.Controls.Add(Me.ADS_PicBx)
        Me.Controls.Add(Me.Exit_Lbl)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "ADS_Form"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Loading"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ADS_PicBx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Details_Pnl.ResumeLayout(False)
        Me.Details_Pnl.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Exit_Lbl As System.Windows.Forms.Label
    Friend WithEvents ADS_PicBx As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Auto_Close_Tmr As System.Windows.Forms.Timer
    Friend WithEvents ADS_MSG_Lbl As System.Windows.Forms.Label
    Friend WithEvents Details_Pnl As System.Windows.Forms.Panel
    Friend WithEvents Details_Lbl As System.Windows.Forms.Label
End Class
