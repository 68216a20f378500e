<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Settings
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Settings))
        Me.Combo_PortCheck = New System.Windows.Forms.ComboBox()
        Me.Text_Speed = New System.Windows.Forms.TextBox()
        Me.Text_Port = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Check_Switch = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Text_Offset = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.But_Send = New System.Windows.Forms.Button()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Text_SwAddress = New System.Windows.Forms.TextBox()
        Me.ComboPicture = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.GroupPort = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Group_Command = New System.Windows.Forms.GroupBox()
        Me.Group_Options = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.But_HomePage = New System.Windows.Forms.Button()
        Me.GroupPort.SuspendLayout()
        Me.Group_Command.SuspendLayout()
        Me.Group_Options.SuspendLayout()
        Me.SuspendLayout()
        '
        'Combo_PortCheck
        '
        Me.Combo_PortCheck.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Combo_PortCheck.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Combo_PortCheck.FormattingEnabled = True
        Me.Combo_PortCheck.Location = New System.Drawing.Point(154, 18)
        Me.Combo_PortCheck.Name = "Combo_PortCheck"
        Me.Combo_PortCheck.Size = New System.Drawing.Size(164, 24)
        Me.Combo_PortCheck.TabIndex = 14
        Me.Combo_PortCheck.Text = "Port Check"
        Me.ToolTip1.SetToolTip(Me.Combo_PortCheck, "システムで使用中のコムポートを全て表示" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "選択後にＲＴＣ画面にビーム方向が表示されるポートを選択してください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "使用できないポート設定の場合は" &
        "水色のビーム指針が表示されません")
        '
        'Text_Speed
        '
        Me.Text_Speed.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Speed.Location = New System.Drawing.Point(99, 51)
        Me.Text_Speed.Name = "Text_Speed"
        Me.Text_Speed.Size = New System.Drawing.Size(134, 23)
        Me.Text_Speed.TabIndex = 13
        Me.Text_Speed.Text = "9600,N,8,1"
        Me.Text_Speed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Text_Speed, "Bealate,Parity,Number of bits,Stop bit" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "標準の例：9600,N,8,1")
        '
        'Text_Port
        '
        Me.Text_Port.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Port.Location = New System.Drawing.Point(99, 18)
        Me.Text_Port.Name = "Text_Port"
        Me.Text_Port.Size = New System.Drawing.Size(41, 23)
        Me.Text_Port.TabIndex = 12
        Me.Text_Port.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Text_Port, "ComPort No" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "「Enable Port Check」から選択してください。")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(17, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 16)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Port No"
        '
        'Check_Switch
        '
        Me.Check_Switch.AutoSize = True
        Me.Check_Switch.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check_Switch.Location = New System.Drawing.Point(16, 24)
        Me.Check_Switch.Name = "Check_Switch"
        Me.Check_Switch.Size = New System.Drawing.Size(196, 20)
        Me.Check_Switch.TabIndex = 15
        Me.Check_Switch.Text = "BGAswitch.exe On Off"
        Me.ToolTip1.SetToolTip(Me.Check_Switch, "Start BGASWITCH.EXE when BGARTC starts with check ON" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "チェックＯＮでBGARTC起動時にBGASWITCH.EXEを起動")
        Me.Check_Switch.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(17, 85)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 16)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Offset"
        '
        'Text_Offset
        '
        Me.Text_Offset.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Offset.Location = New System.Drawing.Point(99, 83)
        Me.Text_Offset.Name = "Text_Offset"
        Me.Text_Offset.Size = New System.Drawing.Size(41, 23)
        Me.Text_Offset.TabIndex = 17
        Me.Text_Offset.Text = "0"
        Me.Text_Offset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Text_Offset, "Offset +- Beem" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "風等でビーム角度がずれた場合に調整します。")
        '
        'But_Send
        '
        Me.But_Send.Location = New System.Drawing.Point(388, 18)
        Me.But_Send.Name = "But_Send"
        Me.But_Send.Size = New System.Drawing.Size(79, 25)
        Me.But_Send.TabIndex = 19
        Me.But_Send.Text = "Send "
        Me.ToolTip1.SetToolTip(Me.But_Send, "RTC to Command Send")
        Me.But_Send.UseVisualStyleBackColor = True
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(219, 21)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(141, 19)
        Me.TextBox4.TabIndex = 18
        Me.ToolTip1.SetToolTip(Me.TextBox4, "Command Input" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  RTC59 Control Command")
        '
        'Text_SwAddress
        '
        Me.Text_SwAddress.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_SwAddress.Location = New System.Drawing.Point(96, 53)
        Me.Text_SwAddress.Name = "Text_SwAddress"
        Me.Text_SwAddress.Size = New System.Drawing.Size(371, 23)
        Me.Text_SwAddress.TabIndex = 17
        Me.Text_SwAddress.Text = "C:\BGAswitch\BGAswitch.exe"
        Me.ToolTip1.SetToolTip(Me.Text_SwAddress, "Text_SwAddress" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "スイッチのプログラムアドレスを記入します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "例：C:\TORMEDOR" &
        "switch\BGAswitch.exe")
        '
        'ComboPicture
        '
        Me.ComboPicture.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboPicture.FormattingEnabled = True
        Me.ComboPicture.Items.AddRange(New Object() {"WORLD1.bmp", "WORLD2.bmp", "WORLD3.bmp", "WORLD4.bmp", "WORLD5.bmp"})
        Me.ComboPicture.Location = New System.Drawing.Point(146, 91)
        Me.ComboPicture.Name = "ComboPicture"
        Me.ComboPicture.Size = New System.Drawing.Size(226, 24)
        Me.ComboPicture.TabIndex = 22
        Me.ToolTip1.SetToolTip(Me.ComboPicture, "Image selection" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "好みの画像を選択します。")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(25, 345)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(282, 12)
        Me.Label6.TabIndex = 24
        Me.Label6.Text = "変更した設定は、この画面が終了した後に有効になります。"
        Me.ToolTip1.SetToolTip(Me.Label6, "The changed settings will take effect after the end of this screen.")
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.Location = New System.Drawing.Point(17, 26)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(180, 13)
        Me.Label20.TabIndex = 20
        Me.Label20.Text = "Send command to RTC-59"
        '
        'GroupPort
        '
        Me.GroupPort.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupPort.Controls.Add(Me.Label3)
        Me.GroupPort.Controls.Add(Me.Text_Speed)
        Me.GroupPort.Controls.Add(Me.Label1)
        Me.GroupPort.Controls.Add(Me.Text_Port)
        Me.GroupPort.Controls.Add(Me.Combo_PortCheck)
        Me.GroupPort.Controls.Add(Me.Text_Offset)
        Me.GroupPort.Controls.Add(Me.Label2)
        Me.GroupPort.Location = New System.Drawing.Point(5, 9)
        Me.GroupPort.Name = "GroupPort"
        Me.GroupPort.Size = New System.Drawing.Size(337, 114)
        Me.GroupPort.TabIndex = 21
        Me.GroupPort.TabStop = False
        Me.GroupPort.Text = "Serial port"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(17, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 16)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Speed"
        '
        'Group_Command
        '
        Me.Group_Command.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Group_Command.Controls.Add(Me.But_Send)
        Me.Group_Command.Controls.Add(Me.TextBox4)
        Me.Group_Command.Controls.Add(Me.Label20)
        Me.Group_Command.Location = New System.Drawing.Point(5, 131)
        Me.Group_Command.Name = "Group_Command"
        Me.Group_Command.Size = New System.Drawing.Size(486, 61)
        Me.Group_Command.TabIndex = 22
        Me.Group_Command.TabStop = False
        Me.Group_Command.Text = "RTC-59 Command"
        '
        'Group_Options
        '
        Me.Group_Options.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Group_Options.Controls.Add(Me.Label5)
        Me.Group_Options.Controls.Add(Me.ComboPicture)
        Me.Group_Options.Controls.Add(Me.Label4)
        Me.Group_Options.Controls.Add(Me.Text_SwAddress)
        Me.Group_Options.Controls.Add(Me.Check_Switch)
        Me.Group_Options.Location = New System.Drawing.Point(5, 202)
        Me.Group_Options.Name = "Group_Options"
        Me.Group_Options.Size = New System.Drawing.Size(486, 133)
        Me.Group_Options.TabIndex = 23
        Me.Group_Options.TabStop = False
        Me.Group_Options.Text = "Options"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(13, 93)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(113, 16)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Map selection"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(32, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 13)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Address"
        '
        'But_HomePage
        '
        Me.But_HomePage.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.But_HomePage.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.But_HomePage.Location = New System.Drawing.Point(348, 9)
        Me.But_HomePage.Name = "But_HomePage"
        Me.But_HomePage.Size = New System.Drawing.Size(140, 114)
        Me.But_HomePage.TabIndex = 25
        Me.But_HomePage.Text = "バージョンアップ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "チェック"
        Me.But_HomePage.UseVisualStyleBackColor = False
        '
        'Settings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(500, 366)
        Me.Controls.Add(Me.But_HomePage)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Group_Options)
        Me.Controls.Add(Me.Group_Command)
        Me.Controls.Add(Me.GroupPort)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Settings"
        Me.Text = "Settings"
        Me.ToolTip1.SetToolTip(Me, "Offset value")
        Me.GroupPort.ResumeLayout(False)
        Me.GroupPort.PerformLayout()
        Me.Group_Command.ResumeLayout(False)
        Me.Group_Command.PerformLayout()
        Me.Group_Options.ResumeLayout(False)
        Me.Group_Options.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Combo_PortCheck As ComboBox
    Friend WithEvents Text_Speed As TextBox
    Friend WithEvents Text_Port As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Check_Switch As CheckBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Text_Offset As TextBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Label20 As Label
    Friend WithEvents But_Send As Button
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents GroupPort As GroupBox
    Friend WithEvents Group_Command As GroupBox
    Friend WithEvents Group_Options As GroupBox
    Friend WithEvents Check_DigitalBeam As CheckBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Text_SwAddress As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents ComboPicture As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents But_HomePage As Button
End Class
