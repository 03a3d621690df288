<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Loading_Form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Loading_Form))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Status_Lbl = New System.Windows.Forms.Label()
        Me.ProgressBar_DwnLd = New System.Windows.Forms.ProgressBar()
        Me.Bytes_Lbl = New System.Windows.Forms.Label()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.Label1.Location = New System.Drawing.Point(126, 91)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(109, 24)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "هَمَسَات إيمانية"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.Loading1
        Me.PictureBox2.Location = New System.Drawing.Point(159, 152)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(48, 44)
        Me.PictureBox2.TabIndex = 12
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.logo
        Me.PictureBox1.Location = New System.Drawing.Point(150, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(66, 76)
        Me.PictureBox1.TabIndex = 10
        Me.PictureBox1.TabStop = False
        '
        'Status_Lbl
        '
        Me.Status_Lbl.AutoSize = True
        Me.Status_Lbl.Location = New System.Drawing.Point(147, 210)
        Me.Status_Lbl.Name = "Status_Lbl"
        Me.Status_Lbl.Size = New System.Drawing.Size(97, 13)
        Me.Status_Lbl.TabIndex = 13
        Me.Status_Lbl.Text = "تحميل الهَمَسَات ..."
        '
        'ProgressBar_DwnLd
        '
        Me.ProgressBar_DwnLd.ForeColor = System.Drawing.Color.GreenYellow
        Me.ProgressBar_DwnLd.Location = New System.Drawing.Point(43, 226)
        Me.ProgressBar_DwnLd.Name = "ProgressBar_DwnLd"
        Me.ProgressBar_DwnLd.Size = New System.Drawing.Size(285, 5)
        Me.ProgressBar_DwnLd.TabIndex = 15
        '
        'Bytes_Lbl
        '
        Me.Bytes_Lbl.AutoSize = True
        Me.Bytes_Lbl.Location = New System.Drawing.Point(241, 210)
        Me.Bytes_Lbl.Name = "Bytes_Lbl"
        Me.Bytes_Lbl.Size = New System.Drawing.Size(34, 13)
        Me.Bytes_Lbl.TabIndex = 16
        Me.Bytes_Lbl.Text = "Bytes"
        '
        'Loading_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(369, 261)
        Me.Controls.Add(Me.Bytes_Lbl)
        Me.Controls.Add(Me.ProgressBar_DwnLd)
        Me.Controls.Add(Me.Status_Lbl)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Loading_Form"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Loading"
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Status_Lbl As System.Windows.Forms.Label
    Friend WithEvents ProgressBar_DwnLd As System.Windows.Forms.ProgressBar
    Friend WithEvents Bytes_Lbl As System.Windows.Forms.Label
End Class
