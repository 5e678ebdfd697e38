<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form4
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form4))
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.CheckedListBox3 = New System.Windows.Forms.CheckedListBox
        Me.Label308 = New System.Windows.Forms.Label
        Me.TextBox306 = New System.Windows.Forms.TextBox
        Me.Label309 = New System.Windows.Forms.Label
        Me.Label307 = New System.Windows.Forms.Label
        Me.TextBox305 = New System.Windows.Forms.TextBox
        Me.TextBox307 = New System.Windows.Forms.TextBox
        Me.Label310 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.CheckedListBox2 = New System.Windows.Forms.CheckedListBox
        Me.TextBox303 = New System.Windows.Forms.TextBox
        Me.Label304 = New System.Windows.Forms.Label
        Me.Label305 = New System.Windows.Forms.Label
        Me.Label306 = New System.Windows.Forms.Label
        Me.TextBox304 = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label301 = New System.Windows.Forms.Label
        Me.TextBox302 = New System.Windows.Forms.TextBox
        Me.Label302 = New System.Windows.Forms.Label
        Me.Label303 = New System.Windows.Forms.Label
        Me.TextBox301 = New System.Windows.Forms.TextBox
        Me.CheckedListBox1 = New System.Windows.Forms.CheckedListBox
        Me.Button302 = New System.Windows.Forms.Button
        Me.Button301 = New System.Windows.Forms.Button
        Me.GroupBox301 = New System.Windows.Forms.GroupBox
        Me.TextBox12 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.TextBox11 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.TextBox9 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBox315 = New System.Windows.Forms.TextBox
        Me.Label317 = New System.Windows.Forms.Label
        Me.Label316 = New System.Windows.Forms.Label
        Me.Label315 = New System.Windows.Forms.Label
        Me.Label314 = New System.Windows.Forms.Label
        Me.Label313 = New System.Windows.Forms.Label
        Me.Label312 = New System.Windows.Forms.Label
        Me.Label311 = New System.Windows.Forms.Label
        Me.TextBox314 = New System.Windows.Forms.TextBox
        Me.TextBox309 = New System.Windows.Forms.TextBox
        Me.TextBox311 = New System.Windows.Forms.TextBox
        Me.TextBox312 = New System.Windows.Forms.TextBox
        Me.TextBox308 = New System.Windows.Forms.TextBox
        Me.TextBox313 = New System.Windows.Forms.TextBox
        Me.TextBox310 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TextBox316 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.TextBox10 = New System.Windows.Forms.TextBox
        Me.PictureBox301 = New System.Windows.Forms.PictureBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.CheckedListBox4 = New System.Windows.Forms.CheckedListBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox301.SuspendLayout()
        CType(Me.PictureBox301, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TextBox7)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.CheckedListBox3)
        Me.GroupBox3.Controls.Add(Me.Label308)
        Me.GroupBox3.Controls.Add(Me.TextBox306)
        Me.GroupBox3.Controls.Add(Me.Label309)
        Me.GroupBox3.Controls.Add(Me.Label307)
        Me.GroupBox3.Controls.Add(Me.TextBox305)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 292)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(240, 160)
        Me.GroupBox3.TabIndex = 56
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "敷成木"
        '
        'TextBox7
        '
        Me.TextBox7.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox7.Location = New System.Drawing.Point(112, 99)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(120, 19)
        Me.TextBox7.TabIndex = 52
        Me.TextBox7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label10.Location = New System.Drawing.Point(8, 124)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(104, 24)
        Me.Label10.TabIndex = 51
        Me.Label10.Text = "末口径：D(m)"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CheckedListBox3
        '
        Me.CheckedListBox3.HorizontalScrollbar = True
        Me.CheckedListBox3.Items.AddRange(New Object() {"1.あかまつ・くろまつ・べいまつ", "2.ひのき・からまつ・ひば", "3.つが・べいつが", "4すぎ・.もみ・えぞまつ・とどまつ", "5.かし", "6.くり・なら・ぶな・けやき"})
        Me.CheckedListBox3.Location = New System.Drawing.Point(32, 16)
        Me.CheckedListBox3.Name = "CheckedListBox3"
        Me.CheckedListBox3.Size = New System.Drawing.Size(200, 60)
        Me.CheckedListBox3.TabIndex = 50
        Me.CheckedListBox3.ThreeDCheckBoxes = True
        '
        'Label308
        '
        Me.Label308.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label308.Location = New System.Drawing.Point(8, 16)
        Me.Label308.Name = "Label308"
        Me.Label308.Size = New System.Drawing.Size(24, 60)
        Me.Label308.TabIndex = 31
        Me.Label308.Text = "使用材"
        Me.Label308.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBox306
        '
        Me.TextBox306.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox306.Location = New System.Drawing.Point(112, 123)
        Me.TextBox306.Name = "TextBox306"
        Me.TextBox306.Size = New System.Drawing.Size(120, 19)
        Me.TextBox306.TabIndex = 8
        Me.TextBox306.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label309
        '
        Me.Label309.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label309.Location = New System.Drawing.Point(8, 100)
        Me.Label309.Name = "Label309"
        Me.Label309.Size = New System.Drawing.Size(104, 24)
        Me.Label309.TabIndex = 32
        Me.Label309.Text = "配置間隔：@(m)"
        Me.Label309.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label307
        '
        Me.Label307.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label307.Location = New System.Drawing.Point(8, 76)
        Me.Label307.Name = "Label307"
        Me.Label307.Size = New System.Drawing.Size(104, 24)
        Me.Label307.TabIndex = 30
        Me.Label307.Text = "長さ：L(m)"
        Me.Label307.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBox305
        '
        Me.TextBox305.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox305.Location = New System.Drawing.Point(112, 76)
        Me.TextBox305.Name = "TextBox305"
        Me.TextBox305.Size = New System.Drawing.Size(120, 19)
        Me.TextBox305.TabIndex = 7
        Me.TextBox305.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox307
        '
        Me.TextBox307.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox307.Location = New System.Drawing.Point(112, 76)
        Me.TextBox307.Name = "TextBox307"
        Me.TextBox307.Size = New System.Drawing.Size(120, 19)
        Me.TextBox307.TabIndex = 9
        Me.TextBox307.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label310
        '
        Me.Label310.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label310.Location = New System.Drawing.Point(8, 76)
        Me.Label310.Name = "Label310"
        Me.Label310.Size = New System.Drawing.Size(104, 24)
        Me.Label310.TabIndex = 33
        Me.Label310.Text = "長さ：L(m)"
        Me.Label310.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CheckedListBox2)
        Me.GroupBox2.Controls.Add(Me.TextBox303)
        Me.GroupBox2.Controls.Add(Me.Label304)
        Me.GroupBox2.Controls.Add(Me.Label305)
        Me.GroupBox2.Controls.Add(Me.Label306)
        Me.GroupBox2.Controls.Add(Me.TextBox304)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 150)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(240, 136)
        Me.GroupBox2.TabIndex = 55
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "貫木"
        '
        'CheckedListBox2
        '
        Me.CheckedListBox2.HorizontalScrollbar = True
        Me.CheckedListBox2.Items.AddRange(New Object() {"1.あかまつ・くろまつ・べいまつ", "2.ひのき・からまつ・ひば", "3.つが・べいつが", "4すぎ・.もみ・えぞまつ・とどまつ", "5.かし", "6.くり・なら・ぶな・けやき"})
        Me.CheckedListBox2.Location = New System.Drawing.Point(32, 16)
        Me.CheckedListBox2.Name = "CheckedListBox2"
        Me.CheckedListBox2.Size = New System.Drawing.Size(200, 60)
        Me.CheckedListBox2.TabIndex = 49
        Me.CheckedListBox2.ThreeDCheckBoxes = True
        '
        'TextBox303
        '
        Me.TextBox303.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox303.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox303.Location = New System.Drawing.Point(112, 76)
        Me.TextBox303.Name = "TextBox303"
        Me.TextBox303.Size = New System.Drawing.Size(120, 20)
        Me.TextBox303.TabIndex = 5
        Me.TextBox303.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label304
        '
        Me.Label304.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label304.Location = New System.Drawing.Point(8, 16)
        Me.Label304.Name = "Label304"
        Me.Label304.Size = New System.Drawing.Size(24, 60)
        Me.Label304.TabIndex = 42
        Me.Label304.Text = "使用材"
        Me.Label304.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label305
        '
        Me.Label305.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label305.Location = New System.Drawing.Point(8, 76)
        Me.Label305.Name = "Label305"
        Me.Label305.Size = New System.Drawing.Size(104, 24)
        Me.Label305.TabIndex = 43
        Me.Label305.Text = "長さ：L(m)"
        Me.Label305.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label306
        '
        Me.Label306.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label306.Location = New System.Drawing.Point(8, 100)
        Me.Label306.Name = "Label306"
        Me.Label306.Size = New System.Drawing.Size(104, 24)
        Me.Label306.TabIndex = 44
        Me.Label306.Text = "末口径：D(m)"
        Me.Label306.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBox304
        '
        Me.TextBox304.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox304.Location = New System.Drawing.Point(112, 100)
        Me.TextBox304.Name = "TextBox304"
        Me.TextBox304.Size = New System.Drawing.Size(120, 19)
        Me.TextBox304.TabIndex = 6
        Me.TextBox304.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label301)
        Me.GroupBox1.Controls.Add(Me.TextBox302)
        Me.GroupBox1.Controls.Add(Me.Label302)
        Me.GroupBox1.Controls.Add(Me.Label303)
        Me.GroupBox1.Controls.Add(Me.TextBox301)
        Me.GroupBox1.Controls.Add(Me.CheckedListBox1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(240, 136)
        Me.GroupBox1.TabIndex = 54
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "柱木"
        '
        'Label301
        '
        Me.Label301.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label301.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label301.Location = New System.Drawing.Point(8, 16)
        Me.Label301.Name = "Label301"
        Me.Label301.Size = New System.Drawing.Size(24, 60)
        Me.Label301.TabIndex = 5
        Me.Label301.Text = "使用材"
        Me.Label301.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBox302
        '
        Me.TextBox302.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox302.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox302.Location = New System.Drawing.Point(112, 100)
        Me.TextBox302.Name = "TextBox302"
        Me.TextBox302.Size = New System.Drawing.Size(120, 20)
        Me.TextBox302.TabIndex = 3
        Me.TextBox302.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label302
        '
        Me.Label302.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label302.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label302.Location = New System.Drawing.Point(8, 76)
        Me.Label302.Name = "Label302"
        Me.Label302.Size = New System.Drawing.Size(104, 24)
        Me.Label302.TabIndex = 6
        Me.Label302.Text = "長さ：L(m)"
        Me.Label302.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label303
        '
        Me.Label303.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label303.Location = New System.Drawing.Point(8, 100)
        Me.Label303.Name = "Label303"
        Me.Label303.Size = New System.Drawing.Size(104, 24)
        Me.Label303.TabIndex = 0
        Me.Label303.Text = "末口径：D(m)"
        Me.Label303.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBox301
        '
        Me.TextBox301.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox301.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox301.Location = New System.Drawing.Point(112, 76)
        Me.TextBox301.Name = "TextBox301"
        Me.TextBox301.Size = New System.Drawing.Size(120, 20)
        Me.TextBox301.TabIndex = 4
        Me.TextBox301.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CheckedListBox1
        '
        Me.CheckedListBox1.HorizontalScrollbar = True
        Me.CheckedListBox1.Items.AddRange(New Object() {"1.あかまつ・くろまつ・べいまつ", "2.ひのき・からまつ・ひば", "3.つが・べいつが", "4すぎ・.もみ・えぞまつ・とどまつ", "5.かし", "6.くり・なら・ぶな・けやき"})
        Me.CheckedListBox1.Location = New System.Drawing.Point(32, 16)
        Me.CheckedListBox1.Name = "CheckedListBox1"
        Me.CheckedListBox1.Size = New System.Drawing.Size(200, 60)
        Me.CheckedListBox1.TabIndex = 48
        Me.CheckedListBox1.ThreeDCheckBoxes = True
        '
        'Button302
        '
        Me.Button302.BackColor = System.Drawing.SystemColors.Control
        Me.Button302.Location = New System.Drawing.Point(528, 64)
        Me.Button302.Name = "Button302"
        Me.Button302.Size = New System.Drawing.Size(80, 23)
        Me.Button302.TabIndex = 52
        Me.Button302.Text = "キャンセル"
        Me.Button302.UseVisualStyleBackColor = False
        '
        'Button301
        '
        Me.Button301.BackColor = System.Drawing.SystemColors.Control
        Me.Button301.Location = New System.Drawing.Point(528, 24)
        Me.Button301.Name = "Button301"
        Me.Button301.Size = New System.Drawing.Size(80, 23)
        Me.Button301.TabIndex = 51
        Me.Button301.Text = "OK"
        Me.Button301.UseVisualStyleBackColor = False
        '
        'GroupBox301
        '
        Me.GroupBox301.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox301.Controls.Add(Me.TextBox12)
        Me.GroupBox301.Controls.Add(Me.Label15)
        Me.GroupBox301.Controls.Add(Me.TextBox11)
        Me.GroupBox301.Controls.Add(Me.Label14)
        Me.GroupBox301.Controls.Add(Me.TextBox9)
        Me.GroupBox301.Controls.Add(Me.Label12)
        Me.GroupBox301.Controls.Add(Me.TextBox6)
        Me.GroupBox301.Controls.Add(Me.Label9)
        Me.GroupBox301.Controls.Add(Me.TextBox5)
        Me.GroupBox301.Controls.Add(Me.Label8)
        Me.GroupBox301.Controls.Add(Me.TextBox4)
        Me.GroupBox301.Controls.Add(Me.Label7)
        Me.GroupBox301.Controls.Add(Me.TextBox3)
        Me.GroupBox301.Controls.Add(Me.Label6)
        Me.GroupBox301.Controls.Add(Me.Label2)
        Me.GroupBox301.Controls.Add(Me.Label1)
        Me.GroupBox301.Controls.Add(Me.TextBox315)
        Me.GroupBox301.Controls.Add(Me.Label317)
        Me.GroupBox301.Controls.Add(Me.Label316)
        Me.GroupBox301.Controls.Add(Me.Label315)
        Me.GroupBox301.Controls.Add(Me.Label314)
        Me.GroupBox301.Controls.Add(Me.Label313)
        Me.GroupBox301.Controls.Add(Me.Label312)
        Me.GroupBox301.Controls.Add(Me.Label311)
        Me.GroupBox301.Controls.Add(Me.TextBox314)
        Me.GroupBox301.Controls.Add(Me.TextBox309)
        Me.GroupBox301.Controls.Add(Me.TextBox311)
        Me.GroupBox301.Controls.Add(Me.TextBox312)
        Me.GroupBox301.Controls.Add(Me.TextBox308)
        Me.GroupBox301.Controls.Add(Me.TextBox313)
        Me.GroupBox301.Controls.Add(Me.TextBox310)
        Me.GroupBox301.Controls.Add(Me.TextBox2)
        Me.GroupBox301.Controls.Add(Me.TextBox316)
        Me.GroupBox301.Controls.Add(Me.Label5)
        Me.GroupBox301.Controls.Add(Me.Label13)
        Me.GroupBox301.Controls.Add(Me.TextBox10)
        Me.GroupBox301.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox301.Location = New System.Drawing.Point(256, 227)
        Me.GroupBox301.Name = "GroupBox301"
        Me.GroupBox301.Size = New System.Drawing.Size(360, 464)
        Me.GroupBox301.TabIndex = 50
        Me.GroupBox301.TabStop = False
        Me.GroupBox301.Text = "土質定数等の入力"
        '
        'TextBox12
        '
        Me.TextBox12.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox12.Location = New System.Drawing.Point(272, 384)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(80, 20)
        Me.TextBox12.TabIndex = 62
        Me.TextBox12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label15.Location = New System.Drawing.Point(8, 384)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(264, 24)
        Me.Label15.TabIndex = 61
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox11
        '
        Me.TextBox11.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox11.Location = New System.Drawing.Point(272, 72)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(80, 20)
        Me.TextBox11.TabIndex = 60
        Me.TextBox11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label14.Location = New System.Drawing.Point(8, 72)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(264, 24)
        Me.Label14.TabIndex = 59
        Me.Label14.Text = " 枠の幅　　  　           　：B(m)"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox9
        '
        Me.TextBox9.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox9.Location = New System.Drawing.Point(272, 96)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(80, 20)
        Me.TextBox9.TabIndex = 56
        Me.TextBox9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label12.Location = New System.Drawing.Point(8, 96)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(264, 24)
        Me.Label12.TabIndex = 55
        Me.Label12.Text = " 枠下側貫木の位置(下面より) ：h(m)"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox6
        '
        Me.TextBox6.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox6.Location = New System.Drawing.Point(272, 432)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(80, 20)
        Me.TextBox6.TabIndex = 54
        Me.TextBox6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.Location = New System.Drawing.Point(8, 432)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(264, 24)
        Me.Label9.TabIndex = 53
        Me.Label9.Text = " 立成木・柱木側圧計算支間長　：Ls(m)"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox5
        '
        Me.TextBox5.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox5.Location = New System.Drawing.Point(272, 360)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(80, 20)
        Me.TextBox5.TabIndex = 52
        Me.TextBox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Location = New System.Drawing.Point(8, 360)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(264, 24)
        Me.Label8.TabIndex = 51
        Me.Label8.Text = " 基礎底面と地盤との摩擦係数　：ｆ"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox4
        '
        Me.TextBox4.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox4.Location = New System.Drawing.Point(272, 264)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(80, 20)
        Me.TextBox4.TabIndex = 48
        Me.TextBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Location = New System.Drawing.Point(8, 312)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(264, 24)
        Me.Label7.TabIndex = 47
        Me.Label7.Text = " 中詰石の内部摩擦角　　　　：φ1(度)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox3
        '
        Me.TextBox3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox3.Location = New System.Drawing.Point(272, 216)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(80, 20)
        Me.TextBox3.TabIndex = 46
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Location = New System.Drawing.Point(8, 216)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(264, 24)
        Me.Label6.TabIndex = 45
        Me.Label6.Text = " 背面土の法尻位置　      　　：Ｗ(m)"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Location = New System.Drawing.Point(8, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(264, 24)
        Me.Label2.TabIndex = 44
        Me.Label2.Text = " 枠の奥行き            　 　：L(m)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(8, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(264, 24)
        Me.Label1.TabIndex = 43
        Me.Label1.Text = " 枠の高さ　  　           　：H(m)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox315
        '
        Me.TextBox315.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox315.Location = New System.Drawing.Point(272, 288)
        Me.TextBox315.Name = "TextBox315"
        Me.TextBox315.Size = New System.Drawing.Size(80, 20)
        Me.TextBox315.TabIndex = 41
        Me.TextBox315.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label317
        '
        Me.Label317.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label317.Location = New System.Drawing.Point(8, 408)
        Me.Label317.Name = "Label317"
        Me.Label317.Size = New System.Drawing.Size(264, 24)
        Me.Label317.TabIndex = 40
        Me.Label317.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label316
        '
        Me.Label316.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label316.Location = New System.Drawing.Point(8, 288)
        Me.Label316.Name = "Label316"
        Me.Label316.Size = New System.Drawing.Size(264, 24)
        Me.Label316.TabIndex = 39
        Me.Label316.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label315
        '
        Me.Label315.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label315.Location = New System.Drawing.Point(8, 240)
        Me.Label315.Name = "Label315"
        Me.Label315.Size = New System.Drawing.Size(264, 24)
        Me.Label315.TabIndex = 38
        Me.Label315.Text = " 背面土と壁体丸太面との摩擦角：δ(度)"
        Me.Label315.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label314
        '
        Me.Label314.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label314.Location = New System.Drawing.Point(8, 192)
        Me.Label314.Name = "Label314"
        Me.Label314.Size = New System.Drawing.Size(264, 24)
        Me.Label314.TabIndex = 37
        Me.Label314.Text = " 背面盛土の傾斜角　　　　　　：β(度)"
        Me.Label314.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label313
        '
        Me.Label313.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label313.Location = New System.Drawing.Point(8, 168)
        Me.Label313.Name = "Label313"
        Me.Label313.Size = New System.Drawing.Size(264, 24)
        Me.Label313.TabIndex = 36
        Me.Label313.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label312
        '
        Me.Label312.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label312.Location = New System.Drawing.Point(8, 144)
        Me.Label312.Name = "Label312"
        Me.Label312.Size = New System.Drawing.Size(264, 24)
        Me.Label312.TabIndex = 35
        Me.Label312.Text = " 背面土の内部摩擦角　　　　　：φ(度)"
        Me.Label312.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label311
        '
        Me.Label311.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label311.Location = New System.Drawing.Point(8, 120)
        Me.Label311.Name = "Label311"
        Me.Label311.Size = New System.Drawing.Size(264, 24)
        Me.Label311.TabIndex = 34
        Me.Label311.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox314
        '
        Me.TextBox314.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox314.Location = New System.Drawing.Point(272, 240)
        Me.TextBox314.Name = "TextBox314"
        Me.TextBox314.Size = New System.Drawing.Size(80, 20)
        Me.TextBox314.TabIndex = 16
        Me.TextBox314.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox309
        '
        Me.TextBox309.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox309.Location = New System.Drawing.Point(272, 48)
        Me.TextBox309.Name = "TextBox309"
        Me.TextBox309.Size = New System.Drawing.Size(80, 20)
        Me.TextBox309.TabIndex = 11
        Me.TextBox309.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox311
        '
        Me.TextBox311.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox311.Location = New System.Drawing.Point(272, 144)
        Me.TextBox311.Name = "TextBox311"
        Me.TextBox311.Size = New System.Drawing.Size(80, 20)
        Me.TextBox311.TabIndex = 13
        Me.TextBox311.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox312
        '
        Me.TextBox312.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox312.Location = New System.Drawing.Point(272, 168)
        Me.TextBox312.Name = "TextBox312"
        Me.TextBox312.Size = New System.Drawing.Size(80, 20)
        Me.TextBox312.TabIndex = 14
        Me.TextBox312.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox308
        '
        Me.TextBox308.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox308.Location = New System.Drawing.Point(272, 24)
        Me.TextBox308.Name = "TextBox308"
        Me.TextBox308.Size = New System.Drawing.Size(80, 20)
        Me.TextBox308.TabIndex = 10
        Me.TextBox308.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox313
        '
        Me.TextBox313.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox313.Location = New System.Drawing.Point(272, 192)
        Me.TextBox313.Name = "TextBox313"
        Me.TextBox313.Size = New System.Drawing.Size(80, 20)
        Me.TextBox313.TabIndex = 15
        Me.TextBox313.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox310
        '
        Me.TextBox310.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox310.Location = New System.Drawing.Point(272, 120)
        Me.TextBox310.Name = "TextBox310"
        Me.TextBox310.Size = New System.Drawing.Size(80, 20)
        Me.TextBox310.TabIndex = 12
        Me.TextBox310.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox2
        '
        Me.TextBox2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox2.Location = New System.Drawing.Point(272, 408)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(80, 20)
        Me.TextBox2.TabIndex = 9
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox316
        '
        Me.TextBox316.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox316.Location = New System.Drawing.Point(272, 312)
        Me.TextBox316.Name = "TextBox316"
        Me.TextBox316.Size = New System.Drawing.Size(80, 20)
        Me.TextBox316.TabIndex = 42
        Me.TextBox316.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Location = New System.Drawing.Point(8, 264)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(264, 24)
        Me.Label5.TabIndex = 33
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label13.Location = New System.Drawing.Point(8, 336)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(264, 24)
        Me.Label13.TabIndex = 57
        Me.Label13.Text = " 中詰材静止土圧係数(通常Ks=0.4)：Ks"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox10
        '
        Me.TextBox10.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox10.Location = New System.Drawing.Point(272, 336)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(80, 20)
        Me.TextBox10.TabIndex = 58
        Me.TextBox10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PictureBox301
        '
        Me.PictureBox301.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PictureBox301.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox301.Image = CType(resources.GetObject("PictureBox301.Image"), System.Drawing.Image)
        Me.PictureBox301.Location = New System.Drawing.Point(264, 12)
        Me.PictureBox301.Name = "PictureBox301"
        Me.PictureBox301.Size = New System.Drawing.Size(230, 202)
        Me.PictureBox301.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox301.TabIndex = 53
        Me.PictureBox301.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TextBox8)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.CheckedListBox4)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.TextBox1)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.Label310)
        Me.GroupBox4.Controls.Add(Me.TextBox307)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 458)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(240, 160)
        Me.GroupBox4.TabIndex = 57
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "立成木"
        '
        'TextBox8
        '
        Me.TextBox8.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox8.Location = New System.Drawing.Point(112, 100)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(120, 19)
        Me.TextBox8.TabIndex = 52
        Me.TextBox8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.Location = New System.Drawing.Point(8, 124)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(104, 24)
        Me.Label11.TabIndex = 51
        Me.Label11.Text = "末口径：D(m)"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CheckedListBox4
        '
        Me.CheckedListBox4.HorizontalScrollbar = True
        Me.CheckedListBox4.Items.AddRange(New Object() {"1.あかまつ・くろまつ・べいまつ", "2.ひのき・からまつ・ひば", "3.つが・べいつが", "4すぎ・.もみ・えぞまつ・とどまつ", "5.かし", "6.くり・なら・ぶな・けやき"})
        Me.CheckedListBox4.Location = New System.Drawing.Point(32, 16)
        Me.CheckedListBox4.Name = "CheckedListBox4"
        Me.CheckedListBox4.Size = New System.Drawing.Size(200, 60)
        Me.CheckedListBox4.TabIndex = 50
        Me.CheckedListBox4.ThreeDCheckBoxes = True
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Location = New System.Drawing.Point(8, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 60)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "使用材"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBox1
        '
        Me.TextBox1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox1.Location = New System.Drawing.Point(112, 124)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(120, 19)
        Me.TextBox1.TabIndex = 8
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Location = New System.Drawing.Point(8, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 24)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "配置間隔：＠(m)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.RadioButton2)
        Me.GroupBox5.Controls.Add(Me.RadioButton1)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 624)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(240, 67)
        Me.GroupBox5.TabIndex = 58
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "部材強度の長期・短期の選定"
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(8, 40)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "短期"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(8, 18)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "長期"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Form4
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(624, 703)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button302)
        Me.Controls.Add(Me.Button301)
        Me.Controls.Add(Me.GroupBox301)
        Me.Controls.Add(Me.PictureBox301)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form4"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "木枠詰石構造データ"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox301.ResumeLayout(False)
        Me.GroupBox301.PerformLayout()
        CType(Me.PictureBox301, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckedListBox3 As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label308 As System.Windows.Forms.Label
    Friend WithEvents TextBox306 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox307 As System.Windows.Forms.TextBox
    Friend WithEvents Label309 As System.Windows.Forms.Label
    Friend WithEvents Label310 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckedListBox2 As System.Windows.Forms.CheckedListBox
    Friend WithEvents TextBox303 As System.Windows.Forms.TextBox
    Friend WithEvents Label304 As System.Windows.Forms.Label
    Friend WithEvents Label305 As System.Windows.Forms.Label
    Friend WithEvents Label306 As System.Windows.Forms.Label
    Friend WithEvents Label307 As System.Windows.Forms.Label
    Friend WithEvents TextBox304 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox305 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label301 As System.Windows.Forms.Label
    Friend WithEvents TextBox302 As System.Windows.Forms.TextBox
    Friend WithEvents Label302 As System.Windows.Forms.Label
    Friend WithEvents Label303 As System.Windows.Forms.Label
    Friend WithEvents TextBox301 As System.Windows.Forms.TextBox
    Friend WithEvents CheckedListBox1 As System.Windows.Forms.CheckedListBox
    Friend WithEvents Button302 As System.Windows.Forms.Button
    Friend WithEvents Button301 As System.Windows.Forms.Button
    Friend WithEvents GroupBox301 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox316 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox315 As System.Windows.Forms.TextBox
    Friend WithEvents Label317 As System.Windows.Forms.Label
    Friend WithEvents Label316 As System.Windows.Forms.Label
    Friend WithEvents Label315 As System.Windows.Forms.Label
    Friend WithEvents Label314 As System.Windows.Forms.Label
    Friend WithEvents Label313 As System.Windows.Forms.Label
    Friend WithEvents Label312 As System.Windows.Forms.Label
    Friend WithEvents Label311 As System.Windows.Forms.Label
    Friend WithEvents TextBox314 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox309 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox311 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox312 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox308 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox313 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox310 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox301 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckedListBox4 As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
End Class
