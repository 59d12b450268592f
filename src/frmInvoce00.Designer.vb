<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInvoce00
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInvoce00))
        Me.ButtonClose = New System.Windows.Forms.Button
        Me.ButtonS3 = New System.Windows.Forms.RadioButton
        Me.ButtonS2 = New System.Windows.Forms.RadioButton
        Me.PanelS3 = New System.Windows.Forms.Panel
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.PanelS2 = New System.Windows.Forms.Panel
        Me.PictureBox12 = New System.Windows.Forms.PictureBox
        Me.PictureBox11 = New System.Windows.Forms.PictureBox
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.ButtonS1 = New System.Windows.Forms.RadioButton
        Me.PanelS1 = New System.Windows.Forms.Panel
        Me.Button1 = New System.Windows.Forms.Button
        Me.ButtonINV5 = New System.Windows.Forms.Button
        Me.ButtonINV7 = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelS1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonClose
        '
        Me.ButtonClose.BackColor = System.Drawing.Color.Transparent
        Me.ButtonClose.BackgroundImage = CType(resources.GetObject("ButtonClose.BackgroundImage"), System.Drawing.Image)
        Me.ButtonClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonClose.FlatAppearance.BorderSize = 0
        Me.ButtonClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonClose.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonClose.ForeColor = System.Drawing.Color.Black
        Me.ButtonClose.Location = New System.Drawing.Point(898, 1)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(104, 60)
        Me.ButtonClose.TabIndex = 900
        Me.ButtonClose.Tag = ""
        Me.ButtonClose.Text = "關閉"
        Me.ButtonClose.UseVisualStyleBackColor = False
        '
        'ButtonS3
        '
        Me.ButtonS3.Appearance = System.Windows.Forms.Appearance.Button
        Me.ButtonS3.AutoSize = True
        Me.ButtonS3.BackColor = System.Drawing.Color.Transparent
        Me.ButtonS3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonS3.ForeColor = System.Drawing.Color.Black
        Me.ButtonS3.Location = New System.Drawing.Point(134, 658)
        Me.ButtonS3.Name = "ButtonS3"
        Me.ButtonS3.Size = New System.Drawing.Size(70, 29)
        Me.ButtonS3.TabIndex = 416
        Me.ButtonS3.TabStop = True
        Me.ButtonS3.Text = "服務類"
        Me.ButtonS3.UseVisualStyleBackColor = False
        Me.ButtonS3.Visible = False
        '
        'ButtonS2
        '
        Me.ButtonS2.Appearance = System.Windows.Forms.Appearance.Button
        Me.ButtonS2.AutoSize = True
        Me.ButtonS2.BackColor = System.Drawing.Color.Transparent
        Me.ButtonS2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonS2.ForeColor = System.Drawing.Color.Black
        Me.ButtonS2.Location = New System.Drawing.Point(12, 345)
        Me.ButtonS2.Name = "ButtonS2"
        Me.ButtonS2.Size = New System.Drawing.Size(87, 29)
        Me.ButtonS2.TabIndex = 415
        Me.ButtonS2.TabStop = True
        Me.ButtonS2.Text = "範例需做"
        Me.ButtonS2.UseVisualStyleBackColor = False
        Me.ButtonS2.Visible = False
        '
        'PanelS3
        '
        Me.PanelS3.BackColor = System.Drawing.Color.Transparent
        Me.PanelS3.Location = New System.Drawing.Point(135, 693)
        Me.PanelS3.Name = "PanelS3"
        Me.PanelS3.Size = New System.Drawing.Size(375, 67)
        Me.PanelS3.TabIndex = 412
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.Transparent
        Me.Button9.BackgroundImage = CType(resources.GetObject("Button9.BackgroundImage"), System.Drawing.Image)
        Me.Button9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button9.FlatAppearance.BorderSize = 0
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.ForeColor = System.Drawing.Color.Black
        Me.Button9.Location = New System.Drawing.Point(483, 147)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(141, 73)
        Me.Button9.TabIndex = 924
        Me.Button9.Tag = ""
        Me.Button9.Text = "開立發票測試"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.Transparent
        Me.Button8.BackgroundImage = CType(resources.GetObject("Button8.BackgroundImage"), System.Drawing.Image)
        Me.Button8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button8.FlatAppearance.BorderSize = 0
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button8.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.ForeColor = System.Drawing.Color.Black
        Me.Button8.Location = New System.Drawing.Point(724, 147)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(141, 73)
        Me.Button8.TabIndex = 923
        Me.Button8.Tag = ""
        Me.Button8.Text = "列印發票樣章"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.Transparent
        Me.Button7.BackgroundImage = CType(resources.GetObject("Button7.BackgroundImage"), System.Drawing.Image)
        Me.Button7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button7.FlatAppearance.BorderSize = 0
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.ForeColor = System.Drawing.Color.Black
        Me.Button7.Location = New System.Drawing.Point(724, 21)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(141, 73)
        Me.Button7.TabIndex = 921
        Me.Button7.Tag = ""
        Me.Button7.Text = "註冊EzTooL發票平台"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Transparent
        Me.Button5.BackgroundImage = CType(resources.GetObject("Button5.BackgroundImage"), System.Drawing.Image)
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.Button5.Location = New System.Drawing.Point(483, 21)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(167, 73)
        Me.Button5.TabIndex = 919
        Me.Button5.Tag = ""
        Me.Button5.Text = "登錄數位憑證、取號(測)"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'PanelS2
        '
        Me.PanelS2.BackColor = System.Drawing.Color.Transparent
        Me.PanelS2.Location = New System.Drawing.Point(12, 380)
        Me.PanelS2.Name = "PanelS2"
        Me.PanelS2.Size = New System.Drawing.Size(936, 184)
        Me.PanelS2.TabIndex = 413
        '
        'PictureBox12
        '
        Me.PictureBox12.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox12.BackgroundImage = CType(resources.GetObject("PictureBox12.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox12.ErrorImage = Nothing
        Me.PictureBox12.Location = New System.Drawing.Point(663, 51)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(16, 25)
        Me.PictureBox12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox12.TabIndex = 930
        Me.PictureBox12.TabStop = False
        Me.ToolTip2.SetToolTip(Me.PictureBox12, "YR2")
        '
        'PictureBox11
        '
        Me.PictureBox11.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox11.BackgroundImage = CType(resources.GetObject("PictureBox11.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox11.ErrorImage = Nothing
        Me.PictureBox11.Location = New System.Drawing.Point(435, 51)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(16, 25)
        Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox11.TabIndex = 930
        Me.PictureBox11.TabStop = False
        Me.ToolTip2.SetToolTip(Me.PictureBox11, "YR2")
        '
        'PictureBox10
        '
        Me.PictureBox10.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox10.BackgroundImage = CType(resources.GetObject("PictureBox10.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox10.ErrorImage = Nothing
        Me.PictureBox10.Location = New System.Drawing.Point(193, 51)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(16, 25)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox10.TabIndex = 920
        Me.PictureBox10.TabStop = False
        Me.ToolTip2.SetToolTip(Me.PictureBox10, "YR2")
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.BackgroundImage = My.Resources.Resources._4_Arrow_left
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox3.ErrorImage = Nothing
        Me.PictureBox3.Location = New System.Drawing.Point(663, 172)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(30, 30)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox3.TabIndex = 932
        Me.PictureBox3.TabStop = False
        Me.ToolTip2.SetToolTip(Me.PictureBox3, "YR2")
        '
        'ButtonS1
        '
        Me.ButtonS1.Appearance = System.Windows.Forms.Appearance.Button
        Me.ButtonS1.AutoSize = True
        Me.ButtonS1.BackColor = System.Drawing.Color.Transparent
        Me.ButtonS1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonS1.ForeColor = System.Drawing.Color.Black
        Me.ButtonS1.Location = New System.Drawing.Point(12, 32)
        Me.ButtonS1.Name = "ButtonS1"
        Me.ButtonS1.Size = New System.Drawing.Size(53, 29)
        Me.ButtonS1.TabIndex = 414
        Me.ButtonS1.TabStop = True
        Me.ButtonS1.Text = "流程"
        Me.ButtonS1.UseVisualStyleBackColor = False
        '
        'PanelS1
        '
        Me.PanelS1.BackColor = System.Drawing.Color.Transparent
        Me.PanelS1.Controls.Add(Me.PictureBox1)
        Me.PanelS1.Controls.Add(Me.ButtonINV7)
        Me.PanelS1.Controls.Add(Me.ButtonINV5)
        Me.PanelS1.Controls.Add(Me.PictureBox3)
        Me.PanelS1.Controls.Add(Me.Button1)
        Me.PanelS1.Controls.Add(Me.PictureBox12)
        Me.PanelS1.Controls.Add(Me.Button5)
        Me.PanelS1.Controls.Add(Me.PictureBox11)
        Me.PanelS1.Controls.Add(Me.Button8)
        Me.PanelS1.Controls.Add(Me.PictureBox10)
        Me.PanelS1.Controls.Add(Me.Button9)
        Me.PanelS1.Controls.Add(Me.Button7)
        Me.PanelS1.Location = New System.Drawing.Point(12, 64)
        Me.PanelS1.Name = "PanelS1"
        Me.PanelS1.Size = New System.Drawing.Size(979, 264)
        Me.PanelS1.TabIndex = 411
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = CType(resources.GetObject("Button1.BackgroundImage"), System.Drawing.Image)
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(15, 21)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(144, 95)
        Me.Button1.TabIndex = 931
        Me.Button1.Tag = ""
        Me.Button1.Text = "憑證申請通知，Turnkey核定通知"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'ButtonINV5
        '
        Me.ButtonINV5.BackColor = System.Drawing.Color.Transparent
        Me.ButtonINV5.BackgroundImage = CType(resources.GetObject("ButtonINV5.BackgroundImage"), System.Drawing.Image)
        Me.ButtonINV5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonINV5.FlatAppearance.BorderSize = 0
        Me.ButtonINV5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonINV5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonINV5.ForeColor = System.Drawing.Color.Black
        Me.ButtonINV5.Location = New System.Drawing.Point(254, 21)
        Me.ButtonINV5.Name = "ButtonINV5"
        Me.ButtonINV5.Size = New System.Drawing.Size(145, 73)
        Me.ButtonINV5.TabIndex = 933
        Me.ButtonINV5.Tag = ""
        Me.ButtonINV5.Text = "註冊、登錄    財政部測試平台"
        Me.ButtonINV5.UseVisualStyleBackColor = False
        '
        'ButtonINV7
        '
        Me.ButtonINV7.BackColor = System.Drawing.Color.Transparent
        Me.ButtonINV7.BackgroundImage = CType(resources.GetObject("ButtonINV7.BackgroundImage"), System.Drawing.Image)
        Me.ButtonINV7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonINV7.FlatAppearance.BorderSize = 0
        Me.ButtonINV7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonINV7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonINV7.ForeColor = System.Drawing.Color.Black
        Me.ButtonINV7.Location = New System.Drawing.Point(254, 147)
        Me.ButtonINV7.Name = "ButtonINV7"
        Me.ButtonINV7.Size = New System.Drawing.Size(145, 73)
        Me.ButtonINV7.TabIndex = 934
        Me.ButtonINV7.Tag = ""
        Me.ButtonINV7.Text = "登錄財政部正式平台"
        Me.ButtonINV7.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BackgroundImage = My.Resources.Resources._4_Arrow_left
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox1.ErrorImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(421, 172)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(30, 30)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 935
        Me.PictureBox1.TabStop = False
        Me.ToolTip2.SetToolTip(Me.PictureBox1, "YR2")
        '
        'frmInvoce00
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1014, 736)
        Me.Controls.Add(Me.ButtonS3)
        Me.Controls.Add(Me.ButtonS2)
        Me.Controls.Add(Me.ButtonS1)
        Me.Controls.Add(Me.PanelS3)
        Me.Controls.Add(Me.PanelS1)
        Me.Controls.Add(Me.PanelS2)
        Me.Controls.Add(Me.ButtonClose)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInvoce00"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "申請電子發票 ( 範例流程 )"
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelS1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents ButtonS3 As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonS2 As System.Windows.Forms.RadioButton
    Friend WithEvents PanelS3 As System.Windows.Forms.Panel
    Friend WithEvents PanelS2 As System.Windows.Forms.Panel
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonS1 As System.Windows.Forms.RadioButton
    Friend WithEvents PanelS1 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonINV5 As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonINV7 As System.Windows.Forms.Button
End Class
