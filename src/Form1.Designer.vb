<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Tnaiheki = New System.Windows.Forms.TextBox()
        Me.anakei = New System.Windows.Forms.TextBox()
        Me.Lchokusuiro = New System.Windows.Forms.TextBox()
        Me.Tinlet = New System.Windows.Forms.TextBox()
        Me.Toutlet = New System.Windows.Forms.TextBox()
        Me.velocity = New System.Windows.Forms.TextBox()
        Me.calculate = New System.Windows.Forms.Button()
        Me.heat_transfer = New System.Windows.Forms.TextBox()
        Me.Q_kcal_h = New System.Windows.Forms.TextBox()
        Me.Headloss = New System.Windows.Forms.TextBox()
        Me.MessageWindow = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Re_window = New System.Windows.Forms.TextBox()
        Me.unit_velocity = New System.Windows.Forms.ComboBox()
        Me.unit_heat_transfer = New System.Windows.Forms.ComboBox()
        Me.unit_Q = New System.Windows.Forms.ComboBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.save_setting = New System.Windows.Forms.Button()
        Me.load_setting = New System.Windows.Forms.Button()
        Me.inquiry = New System.Windows.Forms.LinkLabel()
        Me.buy = New System.Windows.Forms.LinkLabel()
        Me.free_consulting = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'Tnaiheki
        '
        Me.Tnaiheki.Location = New System.Drawing.Point(317, 288)
        Me.Tnaiheki.Name = "Tnaiheki"
        Me.Tnaiheki.Size = New System.Drawing.Size(131, 19)
        Me.Tnaiheki.TabIndex = 3
        Me.Tnaiheki.Text = "Tnaiheki"
        '
        'anakei
        '
        Me.anakei.Location = New System.Drawing.Point(492, 236)
        Me.anakei.Name = "anakei"
        Me.anakei.Size = New System.Drawing.Size(62, 19)
        Me.anakei.TabIndex = 1
        Me.anakei.Text = "anakei"
        '
        'Lchokusuiro
        '
        Me.Lchokusuiro.Location = New System.Drawing.Point(462, 376)
        Me.Lchokusuiro.Name = "Lchokusuiro"
        Me.Lchokusuiro.Size = New System.Drawing.Size(127, 19)
        Me.Lchokusuiro.TabIndex = 2
        Me.Lchokusuiro.Text = "Lchokusuiro"
        '
        'Tinlet
        '
        Me.Tinlet.Location = New System.Drawing.Point(552, 292)
        Me.Tinlet.Name = "Tinlet"
        Me.Tinlet.Size = New System.Drawing.Size(54, 19)
        Me.Tinlet.TabIndex = 4
        Me.Tinlet.Text = "Tinlet"
        '
        'Toutlet
        '
        Me.Toutlet.Location = New System.Drawing.Point(85, 288)
        Me.Toutlet.Name = "Toutlet"
        Me.Toutlet.Size = New System.Drawing.Size(84, 19)
        Me.Toutlet.TabIndex = 5
        Me.Toutlet.Text = "Toutlet"
        '
        'velocity
        '
        Me.velocity.Location = New System.Drawing.Point(204, 199)
        Me.velocity.Name = "velocity"
        Me.velocity.Size = New System.Drawing.Size(92, 19)
        Me.velocity.TabIndex = 0
        Me.velocity.Text = "velocity"
        '
        'calculate
        '
        Me.calculate.Location = New System.Drawing.Point(308, 395)
        Me.calculate.Name = "calculate"
        Me.calculate.Size = New System.Drawing.Size(129, 33)
        Me.calculate.TabIndex = 9
        Me.calculate.Text = "計算"
        Me.calculate.UseVisualStyleBackColor = True
        '
        'heat_transfer
        '
        Me.heat_transfer.Font = New System.Drawing.Font("MS UI Gothic", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.heat_transfer.Location = New System.Drawing.Point(59, 107)
        Me.heat_transfer.Name = "heat_transfer"
        Me.heat_transfer.ReadOnly = True
        Me.heat_transfer.Size = New System.Drawing.Size(138, 27)
        Me.heat_transfer.TabIndex = 13
        Me.heat_transfer.Text = "熱伝達率"
        Me.heat_transfer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Q_kcal_h
        '
        Me.Q_kcal_h.Font = New System.Drawing.Font("MS UI Gothic", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Q_kcal_h.Location = New System.Drawing.Point(308, 108)
        Me.Q_kcal_h.Name = "Q_kcal_h"
        Me.Q_kcal_h.ReadOnly = True
        Me.Q_kcal_h.Size = New System.Drawing.Size(104, 27)
        Me.Q_kcal_h.TabIndex = 14
        Me.Q_kcal_h.Text = "熱量"
        Me.Q_kcal_h.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Headloss
        '
        Me.Headloss.Font = New System.Drawing.Font("MS UI Gothic", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Headloss.Location = New System.Drawing.Point(492, 95)
        Me.Headloss.Name = "Headloss"
        Me.Headloss.ReadOnly = True
        Me.Headloss.Size = New System.Drawing.Size(114, 27)
        Me.Headloss.TabIndex = 15
        Me.Headloss.Text = "損失水頭"
        Me.Headloss.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MessageWindow
        '
        Me.MessageWindow.Location = New System.Drawing.Point(12, 395)
        Me.MessageWindow.Multiline = True
        Me.MessageWindow.Name = "MessageWindow"
        Me.MessageWindow.ReadOnly = True
        Me.MessageWindow.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.MessageWindow.Size = New System.Drawing.Size(247, 100)
        Me.MessageWindow.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(57, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "熱伝達率"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(306, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(106, 12)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "水流が受け取る熱量"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(500, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 12)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "損失水頭(m)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(315, 273)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(97, 12)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "水路内壁温度(℃)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(83, 273)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(97, 12)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "水路出口温度(℃)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(549, 273)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(97, 12)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "水路入口温度(℃)"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(490, 221)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(79, 12)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "水路内径(mm)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(460, 361)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(94, 12)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "直線水路全長(m)"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(202, 181)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 12)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "冷却水"
        '
        'Re_window
        '
        Me.Re_window.Location = New System.Drawing.Point(85, 361)
        Me.Re_window.Name = "Re_window"
        Me.Re_window.ReadOnly = True
        Me.Re_window.Size = New System.Drawing.Size(135, 19)
        Me.Re_window.TabIndex = 20
        Me.Re_window.Text = "Re 数"
        '
        'unit_velocity
        '
        Me.unit_velocity.BackColor = System.Drawing.SystemColors.Control
        Me.unit_velocity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.unit_velocity.FormattingEnabled = True
        Me.unit_velocity.Items.AddRange(New Object() {"流量(L/min)", "流速(m/sec)"})
        Me.unit_velocity.Location = New System.Drawing.Point(245, 178)
        Me.unit_velocity.Name = "unit_velocity"
        Me.unit_velocity.Size = New System.Drawing.Size(97, 20)
        Me.unit_velocity.TabIndex = 6
        '
        'unit_heat_transfer
        '
        Me.unit_heat_transfer.BackColor = System.Drawing.SystemColors.Control
        Me.unit_heat_transfer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.unit_heat_transfer.FormattingEnabled = True
        Me.unit_heat_transfer.Items.AddRange(New Object() {"(Ｗ/ｍ^2℃)", "(Kcal/(m^2・h・℃))"})
        Me.unit_heat_transfer.Location = New System.Drawing.Point(59, 85)
        Me.unit_heat_transfer.Name = "unit_heat_transfer"
        Me.unit_heat_transfer.Size = New System.Drawing.Size(121, 20)
        Me.unit_heat_transfer.TabIndex = 7
        '
        'unit_Q
        '
        Me.unit_Q.BackColor = System.Drawing.SystemColors.Control
        Me.unit_Q.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.unit_Q.FormattingEnabled = True
        Me.unit_Q.Items.AddRange(New Object() {"(W)", "(Kcal/h)"})
        Me.unit_Q.Location = New System.Drawing.Point(308, 85)
        Me.unit_Q.Name = "unit_Q"
        Me.unit_Q.Size = New System.Drawing.Size(68, 20)
        Me.unit_Q.TabIndex = 8
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "txt"
        Me.SaveFileDialog1.Filter = "(*.txt)|*.txt"
        Me.SaveFileDialog1.Title = "設定ファイルを保存してください。"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "(*.txt)|*.txt"
        Me.OpenFileDialog1.Title = "設定ファイルを選択してください。"
        '
        'save_setting
        '
        Me.save_setting.Location = New System.Drawing.Point(443, 405)
        Me.save_setting.Name = "save_setting"
        Me.save_setting.Size = New System.Drawing.Size(75, 23)
        Me.save_setting.TabIndex = 10
        Me.save_setting.Text = "設定を保存"
        Me.save_setting.UseVisualStyleBackColor = True
        '
        'load_setting
        '
        Me.load_setting.Location = New System.Drawing.Point(524, 405)
        Me.load_setting.Name = "load_setting"
        Me.load_setting.Size = New System.Drawing.Size(87, 23)
        Me.load_setting.TabIndex = 11
        Me.load_setting.Text = "設定を読み込"
        Me.load_setting.UseVisualStyleBackColor = True
        '
        'inquiry
        '
        Me.inquiry.AutoSize = True
        Me.inquiry.BackColor = System.Drawing.SystemColors.Window
        Me.inquiry.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.inquiry.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.inquiry.Location = New System.Drawing.Point(265, 433)
        Me.inquiry.Name = "inquiry"
        Me.inquiry.Size = New System.Drawing.Size(144, 62)
        Me.inquiry.TabIndex = 21
        Me.inquiry.TabStop = True
        Me.inquiry.Text = "「こんな機能がほしい!」" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "「こんな値も計算して欲しい!」" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "と思った" & _
            "方は、クリック !!"
        Me.inquiry.Visible = False
        '
        'buy
        '
        Me.buy.AutoSize = True
        Me.buy.BackColor = System.Drawing.SystemColors.Window
        Me.buy.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.buy.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.buy.Location = New System.Drawing.Point(415, 433)
        Me.buy.Name = "buy"
        Me.buy.Size = New System.Drawing.Size(72, 62)
        Me.buy.TabIndex = 22
        Me.buy.TabStop = True
        Me.buy.Text = "「製品版」を" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ご希望の方は" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "こちら。"
        Me.buy.Visible = False
        '
        'free_consulting
        '
        Me.free_consulting.AutoSize = True
        Me.free_consulting.BackColor = System.Drawing.SystemColors.Window
        Me.free_consulting.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.free_consulting.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.free_consulting.Location = New System.Drawing.Point(598, 340)
        Me.free_consulting.Name = "free_consulting"
        Me.free_consulting.Size = New System.Drawing.Size(111, 62)
        Me.free_consulting.TabIndex = 23
        Me.free_consulting.TabStop = True
        Me.free_consulting.Text = "「試用版」ユーザー様" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "限定　無料技術相談" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "実施中 !"
        Me.free_consulting.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(721, 507)
        Me.Controls.Add(Me.free_consulting)
        Me.Controls.Add(Me.buy)
        Me.Controls.Add(Me.inquiry)
        Me.Controls.Add(Me.load_setting)
        Me.Controls.Add(Me.save_setting)
        Me.Controls.Add(Me.unit_Q)
        Me.Controls.Add(Me.unit_heat_transfer)
        Me.Controls.Add(Me.unit_velocity)
        Me.Controls.Add(Me.Re_window)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MessageWindow)
        Me.Controls.Add(Me.Headloss)
        Me.Controls.Add(Me.Q_kcal_h)
        Me.Controls.Add(Me.heat_transfer)
        Me.Controls.Add(Me.calculate)
        Me.Controls.Add(Me.velocity)
        Me.Controls.Add(Me.Toutlet)
        Me.Controls.Add(Me.Tinlet)
        Me.Controls.Add(Me.Lchokusuiro)
        Me.Controls.Add(Me.anakei)
        Me.Controls.Add(Me.Tnaiheki)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(729, 541)
        Me.MinimumSize = New System.Drawing.Size(729, 541)
        Me.Name = "Form1"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "速算 管内熱伝達 v.1.1"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Tnaiheki As System.Windows.Forms.TextBox
    Friend WithEvents anakei As System.Windows.Forms.TextBox
    Friend WithEvents Lchokusuiro As System.Windows.Forms.TextBox
    Friend WithEvents Tinlet As System.Windows.Forms.TextBox
    Friend WithEvents Toutlet As System.Windows.Forms.TextBox
    Friend WithEvents velocity As System.Windows.Forms.TextBox
    Friend WithEvents calculate As System.Windows.Forms.Button
    Friend WithEvents heat_transfer As System.Windows.Forms.TextBox
    Friend WithEvents Q_kcal_h As System.Windows.Forms.TextBox
    Friend WithEvents Headloss As System.Windows.Forms.TextBox
    Friend WithEvents MessageWindow As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Re_window As System.Windows.Forms.TextBox
    Friend WithEvents unit_velocity As System.Windows.Forms.ComboBox
    Friend WithEvents unit_heat_transfer As System.Windows.Forms.ComboBox
    Friend WithEvents unit_Q As System.Windows.Forms.ComboBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents save_setting As System.Windows.Forms.Button
    Friend WithEvents load_setting As System.Windows.Forms.Button
    Friend WithEvents inquiry As System.Windows.Forms.LinkLabel
    Friend WithEvents buy As System.Windows.Forms.LinkLabel
    Friend WithEvents free_consulting As System.Windows.Forms.LinkLabel

End Class
