<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class RTC
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RTC))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.But_R = New System.Windows.Forms.Button()
        Me.But_STP = New System.Windows.Forms.Button()
        Me.But_L = New System.Windows.Forms.Button()
        Me.But_Settings = New System.Windows.Forms.Button()
        Me.LabelRtc59 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.But_HELP = New System.Windows.Forms.Button()
        Me.Label_Port = New System.Windows.Forms.Label()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'But_R
        '
        Me.But_R.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.But_R.Cursor = System.Windows.Forms.Cursors.Hand
        Me.But_R.Image = CType(resources.GetObject("But_R.Image"), System.Drawing.Image)
        Me.But_R.Location = New System.Drawing.Point(82, 4)
        Me.But_R.Name = "But_R"
        Me.But_R.Size = New System.Drawing.Size(33, 30)
        Me.But_R.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.But_R, "Right" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右へ連続回転")
        Me.But_R.UseVisualStyleBackColor = False
        '
        'But_STP
        '
        Me.But_STP.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.But_STP.Cursor = System.Windows.Forms.Cursors.Hand
        Me.But_STP.Image = CType(resources.GetObject("But_STP.Image"), System.Drawing.Image)
        Me.But_STP.Location = New System.Drawing.Point(43, 2)
        Me.But_STP.Name = "But_STP"
        Me.But_STP.Size = New System.Drawing.Size(33, 30)
        Me.But_STP.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.But_STP, "Stop" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ストップ")
        Me.But_STP.UseVisualStyleBackColor = False
        '
        'But_L
        '
        Me.But_L.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.But_L.Cursor = System.Windows.Forms.Cursors.Hand
        Me.But_L.Image = CType(resources.GetObject("But_L.Image"), System.Drawing.Image)
        Me.But_L.Location = New System.Drawing.Point(4, 3)
        Me.But_L.Name = "But_L"
        Me.But_L.Size = New System.Drawing.Size(33, 30)
        Me.But_L.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.But_L, "Left" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "左へ連続回転")
        Me.But_L.UseVisualStyleBackColor = False
        '
        'But_Settings
        '
        Me.But_Settings.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.But_Settings.Cursor = System.Windows.Forms.Cursors.Hand
        Me.But_Settings.Image = CType(resources.GetObject("But_Settings.Image"), System.Drawing.Image)
        Me.But_Settings.Location = New System.Drawing.Point(121, 4)
        Me.But_Settings.Name = "But_Settings"
        Me.But_Settings.Size = New System.Drawing.Size(30, 30)
        Me.But_Settings.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.But_Settings, "Option settings" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "オプション & 環境設定")
        Me.But_Settings.UseVisualStyleBackColor = False
        '
        'LabelRtc59
        '
        Me.LabelRtc59.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabelRtc59.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelRtc59.ForeColor = System.Drawing.Color.Blue
        Me.LabelRtc59.Location = New System.Drawing.Point(4, 40)
        Me.LabelRtc59.Name = "LabelRtc59"
        Me.LabelRtc59.Size = New System.Drawing.Size(36, 16)
        Me.LabelRtc59.TabIndex = 1
        Me.LabelRtc59.Text = "000"
        Me.LabelRtc59.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelRtc59, "ＲＴＣ－５９　からの取込角度" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "表示・非表示はオプションです。")
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Blue
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(377, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 16)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "360"
        Me.ToolTip1.SetToolTip(Me.Label5, "コントローラへの指示角度です。")
        '
        'But_HELP
        '
        Me.But_HELP.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.But_HELP.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.But_HELP.Location = New System.Drawing.Point(157, 6)
        Me.But_HELP.Name = "But_HELP"
        Me.But_HELP.Size = New System.Drawing.Size(25, 28)
        Me.But_HELP.TabIndex = 20
        Me.But_HELP.Text = "？"
        Me.ToolTip1.SetToolTip(Me.But_HELP, "マニアルを表示" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ＪＡ５ＢＧＡサーバーにあるマニアルを表示します。")
        Me.But_HELP.UseVisualStyleBackColor = False
        '
        'Label_Port
        '
        Me.Label_Port.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_Port.AutoSize = True
        Me.Label_Port.BackColor = System.Drawing.Color.Blue
        Me.Label_Port.ForeColor = System.Drawing.Color.Yellow
        Me.Label_Port.Location = New System.Drawing.Point(8, 430)
        Me.Label_Port.Name = "Label_Port"
        Me.Label_Port.Size = New System.Drawing.Size(32, 12)
        Me.Label_Port.TabIndex = 21
        Me.Label_Port.Text = "Port="
        Me.ToolTip1.SetToolTip(Me.Label_Port, "選択ポート及びオープン状況を表示")
        '
        'SerialPort1
        '
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = My.Resources.Resources.WORLD1
        Me.PictureBox1.Location = New System.Drawing.Point(-2, 35)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(421, 419)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'RTC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(414, 451)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label_Port)
        Me.Controls.Add(Me.LabelRtc59)
        Me.Controls.Add(Me.But_HELP)
        Me.Controls.Add(Me.But_Settings)
        Me.Controls.Add(Me.But_R)
        Me.Controls.Add(Me.But_STP)
        Me.Controls.Add(Me.But_L)
        Me.Controls.Add(Me.PictureBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "RTC"
        Me.Text = "BGARTC　Ver ２．３"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents But_R As System.Windows.Forms.Button
    Friend WithEvents But_STP As System.Windows.Forms.Button
    Friend WithEvents But_L As System.Windows.Forms.Button
    Friend WithEvents But_Settings As System.Windows.Forms.Button
    Friend WithEvents LabelRtc59 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents But_HELP As Button
    Friend WithEvents Label_Port As Label
End Class
