<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Web_Form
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
        Me.Web_WebBrw = New System.Windows.Forms.WebBrowser()
        Me.SuspendLayout()
        '
        'Web_WebBrw
        '
        Me.Web_WebBrw.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Web_WebBrw.Location = New System.Drawing.Point(0, 0)
        Me.Web_WebBrw.Name = "Web_WebBrw"
        Me.Web_WebBrw.Size = New System.Drawing.Size(660, 460)
        Me.Web_WebBrw.TabIndex = 0
        '
        'Web_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(660, 460)
        Me.Controls.Add(Me.Web_WebBrw)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Web_Form"
        Me.Text = "Web_Form"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Web_WebBrw As System.Windows.Forms.WebBrowser
End Class
