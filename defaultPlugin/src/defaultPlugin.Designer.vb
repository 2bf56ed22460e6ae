Partial Public Class defaultPlugin
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_text2send As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chk_enabled As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label

    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chk_enabled = New System.Windows.Forms.CheckBox
        Me.txt_text2send = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txt_text2send)
        Me.GroupBox1.Controls.Add(Me.chk_enabled)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 48)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(312, 168)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Answer Machine"
        '
        'chk_enabled
        '
        Me.chk_enabled.Location = New System.Drawing.Point(8, 24)
        Me.chk_enabled.Name = "chk_enabled"
        Me.chk_enabled.Size = New System.Drawing.Size(272, 16)
        Me.chk_enabled.TabIndex = 0
        Me.chk_enabled.Text = "enabled"
        '
        'txt_text2send
        '
        Me.txt_text2send.Location = New System.Drawing.Point(8, 72)
        Me.txt_text2send.Multiline = True
        Me.txt_text2send.Name = "txt_text2send"
        Me.txt_text2send.Size = New System.Drawing.Size(296, 88)
        Me.txt_text2send.TabIndex = 1
        Me.txt_text2send.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Text to send :"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(40, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(256, 24)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Default plugin : answer machine"
        '
        'defaultPlugin
        '
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "defaultPlugin"
        Me.Size = New System.Drawing.Size(328, 224)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
