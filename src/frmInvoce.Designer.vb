<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInvoce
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInvoce))
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ButtonS3 = New System.Windows.Forms.RadioButton()
        Me.ButtonS2 = New System.Windows.Forms.RadioButton()
        Me.ButtonS1 = New System.Windows.Forms.RadioButton()
        Me.PanelS3 = New System.Windows.Forms.Panel()
        Me.PanelS1 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ButtonINV6 = New System.Windows.Forms.Button()
        Me.PictureBoxINV5 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxINV4 = New System.Windows.Forms.PictureBox()
        Me.ButtonINV4 = New System.Windows.Forms.Button()
        Me.PictureBoxINV3 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxINV1 = New System.Windows.Forms.PictureBox()
        Me.ButtonINV1 = New System.Windows.Forms.Button()
        Me.ButtonINV3 = New System.Windows.Forms.Button()
        Me.PictureBoxINV2 = New System.Windows.Forms.PictureBox()
        Me.ButtonINV2 = New System.Windows.Forms.Button()
        Me.PanelS2 = New System.Windows.Forms.Panel()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PanelS1.SuspendLayout()
        CType(Me.PictureBoxINV5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxINV4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxINV3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxINV1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxINV2, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.ButtonClose.Location = New System.Drawing.Point(769, 7)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(104, 49)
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
        Me.ButtonS2.Location = New System.Drawing.Point(12, 447)
        Me.ButtonS2.Name = "ButtonS2"
        Me.ButtonS2.Size = New System.Drawing.Size(87, 29)
        Me.ButtonS2.TabIndex = 415
        Me.ButtonS2.TabStop = True
        Me.ButtonS2.Text = "和易需做"
        Me.ButtonS2.UseVisualStyleBackColor = False
        Me.ButtonS2.Visible = False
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
        Me.ButtonS1.Size = New System.Drawing.Size(87, 29)
        Me.ButtonS1.TabIndex = 414
        Me.ButtonS1.TabStop = True
        Me.ButtonS1.Text = "用戶流程"
        Me.ButtonS1.UseVisualStyleBackColor = False
        Me.ButtonS1.Visible = False
        '
        'PanelS3
        '
        Me.PanelS3.BackColor = System.Drawing.Color.Transparent
        Me.PanelS3.Location = New System.Drawing.Point(135, 693)
        Me.PanelS3.Name = "PanelS3"
        Me.PanelS3.Size = New System.Drawing.Size(375, 67)
        Me.PanelS3.TabIndex = 412
        '
        'PanelS1
        '
        Me.PanelS1.BackColor = System.Drawing.Color.Transparent
        Me.PanelS1.Controls.Add(Me.Button1)
        Me.PanelS1.Controls.Add(Me.ButtonINV6)
        Me.PanelS1.Controls.Add(Me.PictureBoxINV5)
        Me.PanelS1.Controls.Add(Me.PictureBoxINV4)
        Me.PanelS1.Controls.Add(Me.ButtonINV4)
        Me.PanelS1.Controls.Add(Me.PictureBoxINV3)
        Me.PanelS1.Controls.Add(Me.PictureBoxINV1)
        Me.PanelS1.Controls.Add(Me.ButtonINV1)
        Me.PanelS1.Controls.Add(Me.ButtonINV3)
        Me.PanelS1.Controls.Add(Me.PictureBoxINV2)
        Me.PanelS1.Controls.Add(Me.ButtonINV2)
        Me.PanelS1.Location = New System.Drawing.Point(12, 64)
        Me.PanelS1.Name = "PanelS1"
        Me.PanelS1.Size = New System.Drawing.Size(880, 330)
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
        Me.Button1.Location = New System.Drawing.Point(480, 178)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(141, 73)
        Me.Button1.TabIndex = 973
        Me.Button1.Tag = ""
        Me.Button1.Text = "6.   正式取號        開立發票"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'ButtonINV6
        '
        Me.ButtonINV6.BackColor = System.Drawing.Color.Transparent
        Me.ButtonINV6.BackgroundImage = CType(resources.GetObject("ButtonINV6.BackgroundImage"), System.Drawing.Image)
        Me.ButtonINV6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonINV6.FlatAppearance.BorderSize = 0
        Me.ButtonINV6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonINV6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonINV6.ForeColor = System.Drawing.Color.Black
        Me.ButtonINV6.Location = New System.Drawing.Point(716, 178)
        Me.ButtonINV6.Name = "ButtonINV6"
        Me.ButtonINV6.Size = New System.Drawing.Size(145, 73)
        Me.ButtonINV6.TabIndex = 926
        Me.ButtonINV6.Tag = ""
        Me.ButtonINV6.Text = "5. 申請正式字軌"
        Me.ButtonINV6.UseVisualStyleBackColor = False
        '
        'PictureBoxINV5
        '
        Me.PictureBoxINV5.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxINV5.BackgroundImage = My.Resources.Resources._4_Arrow_left
        Me.PictureBoxINV5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBoxINV5.ErrorImage = Nothing
        Me.PictureBoxINV5.Location = New System.Drawing.Point(669, 206)
        Me.PictureBoxINV5.Name = "PictureBoxINV5"
        Me.PictureBoxINV5.Size = New System.Drawing.Size(17, 29)
        Me.PictureBoxINV5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxINV5.TabIndex = 918
        Me.PictureBoxINV5.TabStop = False
        Me.ToolTip2.SetToolTip(Me.PictureBoxINV5, "YR2")
        '
        'PictureBoxINV4
        '
        Me.PictureBoxINV4.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxINV4.BackgroundImage = My.Resources.Resources._4_Arrow_down
        Me.PictureBoxINV4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBoxINV4.ErrorImage = Nothing
        Me.PictureBoxINV4.Location = New System.Drawing.Point(781, 135)
        Me.PictureBoxINV4.Name = "PictureBoxINV4"
        Me.PictureBoxINV4.Size = New System.Drawing.Size(30, 16)
        Me.PictureBoxINV4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxINV4.TabIndex = 917
        Me.PictureBoxINV4.TabStop = False
        Me.ToolTip2.SetToolTip(Me.PictureBoxINV4, "YR2")
        '
        'ButtonINV4
        '
        Me.ButtonINV4.BackColor = System.Drawing.Color.Transparent
        Me.ButtonINV4.BackgroundImage = CType(resources.GetObject("ButtonINV4.BackgroundImage"), System.Drawing.Image)
        Me.ButtonINV4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonINV4.FlatAppearance.BorderSize = 0
        Me.ButtonINV4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonINV4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonINV4.ForeColor = System.Drawing.Color.Black
        Me.ButtonINV4.Location = New System.Drawing.Point(716, 27)
        Me.ButtonINV4.Name = "ButtonINV4"
        Me.ButtonINV4.Size = New System.Drawing.Size(145, 73)
        Me.ButtonINV4.TabIndex = 915
        Me.ButtonINV4.Tag = ""
        Me.ButtonINV4.Text = "4. 申請電子發票"
        Me.ButtonINV4.UseVisualStyleBackColor = False
        '
        'PictureBoxINV3
        '
        Me.PictureBoxINV3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxINV3.BackgroundImage = CType(resources.GetObject("PictureBoxINV3.BackgroundImage"), System.Drawing.Image)
        Me.PictureBoxINV3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxINV3.ErrorImage = Nothing
        Me.PictureBoxINV3.Location = New System.Drawing.Point(669, 53)
        Me.PictureBoxINV3.Name = "PictureBoxINV3"
        Me.PictureBoxINV3.Size = New System.Drawing.Size(16, 25)
        Me.PictureBoxINV3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxINV3.TabIndex = 914
        Me.PictureBoxINV3.TabStop = False
        Me.ToolTip2.SetToolTip(Me.PictureBoxINV3, "YR2")
        '
        'PictureBoxINV1
        '
        Me.PictureBoxINV1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxINV1.BackgroundImage = CType(resources.GetObject("PictureBoxINV1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBoxINV1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxINV1.ErrorImage = Nothing
        Me.PictureBoxINV1.Location = New System.Drawing.Point(188, 53)
        Me.PictureBoxINV1.Name = "PictureBoxINV1"
        Me.PictureBoxINV1.Size = New System.Drawing.Size(16, 25)
        Me.PictureBoxINV1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxINV1.TabIndex = 913
        Me.PictureBoxINV1.TabStop = False
        Me.ToolTip2.SetToolTip(Me.PictureBoxINV1, "YR2")
        '
        'ButtonINV1
        '
        Me.ButtonINV1.BackColor = System.Drawing.Color.Transparent
        Me.ButtonINV1.BackgroundImage = CType(resources.GetObject("ButtonINV1.BackgroundImage"), System.Drawing.Image)
        Me.ButtonINV1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonINV1.FlatAppearance.BorderSize = 0
        Me.ButtonINV1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonINV1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonINV1.ForeColor = System.Drawing.Color.Black
        Me.ButtonINV1.Location = New System.Drawing.Point(239, 27)
        Me.ButtonINV1.Name = "ButtonINV1"
        Me.ButtonINV1.Size = New System.Drawing.Size(141, 73)
        Me.ButtonINV1.TabIndex = 912
        Me.ButtonINV1.Tag = ""
        Me.ButtonINV1.Text = "2. 填寫申請資料"
        Me.ButtonINV1.UseVisualStyleBackColor = False
        '
        'ButtonINV3
        '
        Me.ButtonINV3.BackColor = System.Drawing.Color.Transparent
        Me.ButtonINV3.BackgroundImage = CType(resources.GetObject("ButtonINV3.BackgroundImage"), System.Drawing.Image)
        Me.ButtonINV3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonINV3.FlatAppearance.BorderSize = 0
        Me.ButtonINV3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonINV3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonINV3.ForeColor = System.Drawing.Color.Black
        Me.ButtonINV3.Location = New System.Drawing.Point(475, 27)
        Me.ButtonINV3.Name = "ButtonINV3"
        Me.ButtonINV3.Size = New System.Drawing.Size(146, 73)
        Me.ButtonINV3.TabIndex = 911
        Me.ButtonINV3.Tag = ""
        Me.ButtonINV3.Text = "3. 申請工商憑證       (數位)"
        Me.ButtonINV3.UseVisualStyleBackColor = False
        '
        'PictureBoxINV2
        '
        Me.PictureBoxINV2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxINV2.BackgroundImage = CType(resources.GetObject("PictureBoxINV2.BackgroundImage"), System.Drawing.Image)
        Me.PictureBoxINV2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxINV2.ErrorImage = Nothing
        Me.PictureBoxINV2.Location = New System.Drawing.Point(426, 53)
        Me.PictureBoxINV2.Name = "PictureBoxINV2"
        Me.PictureBoxINV2.Size = New System.Drawing.Size(16, 25)
        Me.PictureBoxINV2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxINV2.TabIndex = 910
        Me.PictureBoxINV2.TabStop = False
        Me.ToolTip2.SetToolTip(Me.PictureBoxINV2, "YR2")
        '
        'ButtonINV2
        '
        Me.ButtonINV2.BackColor = System.Drawing.Color.Transparent
        Me.ButtonINV2.BackgroundImage = CType(resources.GetObject("ButtonINV2.BackgroundImage"), System.Drawing.Image)
        Me.ButtonINV2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonINV2.FlatAppearance.BorderSize = 0
        Me.ButtonINV2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonINV2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonINV2.ForeColor = System.Drawing.Color.Black
        Me.ButtonINV2.Location = New System.Drawing.Point(15, 27)
        Me.ButtonINV2.Name = "ButtonINV2"
        Me.ButtonINV2.Size = New System.Drawing.Size(149, 73)
        Me.ButtonINV2.TabIndex = 906
        Me.ButtonINV2.Tag = ""
        Me.ButtonINV2.Text = "1. 工商憑證詢問"
        Me.ButtonINV2.UseVisualStyleBackColor = False
        '
        'PanelS2
        '
        Me.PanelS2.BackColor = System.Drawing.Color.Transparent
        Me.PanelS2.Location = New System.Drawing.Point(12, 500)
        Me.PanelS2.Name = "PanelS2"
        Me.PanelS2.Size = New System.Drawing.Size(936, 64)
        Me.PanelS2.TabIndex = 413
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("微軟正黑體", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label2.Location = New System.Drawing.Point(12, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(434, 44)
        Me.Label2.TabIndex = 972
        Me.Label2.Text = "申請流程約7天"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmInvoce
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(918, 424)
        Me.Controls.Add(Me.Label2)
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
        Me.Name = "frmInvoce"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "申請電子發票 ( 請依序做完下列7步驟 )"
        Me.PanelS1.ResumeLayout(False)
        CType(Me.PictureBoxINV5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxINV4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxINV3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxINV1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxINV2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents ButtonS3 As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonS2 As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonS1 As System.Windows.Forms.RadioButton
    Friend WithEvents PanelS3 As System.Windows.Forms.Panel
    Friend WithEvents PanelS1 As System.Windows.Forms.Panel
    Friend WithEvents PanelS2 As System.Windows.Forms.Panel
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents ButtonINV2 As System.Windows.Forms.Button
    Friend WithEvents PictureBoxINV2 As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonINV4 As System.Windows.Forms.Button
    Friend WithEvents PictureBoxINV3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxINV1 As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonINV1 As System.Windows.Forms.Button
    Friend WithEvents ButtonINV3 As System.Windows.Forms.Button
    Friend WithEvents PictureBoxINV4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxINV5 As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonINV6 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
