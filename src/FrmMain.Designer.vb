<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.Pictureon = New System.Windows.Forms.PictureBox()
        Me.Pictureoff = New System.Windows.Forms.PictureBox()
        Me.TestToolPanel = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.DefaultTest = New System.Windows.Forms.Button()
        Me.RadioBtnTest4 = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.RadioBtn_test_tt = New System.Windows.Forms.RadioButton()
        Me.RadioBtnTest3 = New System.Windows.Forms.RadioButton()
        Me.RadioBtn_test_dalmeza = New System.Windows.Forms.RadioButton()
        Me.RadioBtnTest1 = New System.Windows.Forms.RadioButton()
        Me.RadioBtnTest2 = New System.Windows.Forms.RadioButton()
        Me.StatusTextbox = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLB1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusLB2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusLB3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ヘルプHToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ヘルプHToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.バージョン情報AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.社内テストToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Button_Save = New System.Windows.Forms.Button()
        Me.BtnUpload = New System.Windows.Forms.Button()
        Me.Btn_LoadDefault = New System.Windows.Forms.Button()
        Me.UsbconnectedState = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.HScrollBar1 = New System.Windows.Forms.HScrollBar()
        Me.TextContinuousKeyDelay = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.HScrollBar2 = New System.Windows.Forms.HScrollBar()
        Me.TextM5KeyInputTime = New System.Windows.Forms.TextBox()
        Me.RadioBtnIsKeys = New System.Windows.Forms.RadioButton()
        Me.RadioBtnMouseClicks = New System.Windows.Forms.RadioButton()
        Me.Btn_Apply = New System.Windows.Forms.Button()
        Me.ComboBoxMouseClick = New System.Windows.Forms.ComboBox()
        Me.ComboBoxKeys = New System.Windows.Forms.ComboBox()
        Me.ComboBoxKeyControl = New System.Windows.Forms.ComboBox()
        Me.Label_ModeSw = New System.Windows.Forms.Label()
        Me.Label_Version = New System.Windows.Forms.Label()
        Me.CheckBox_AutoRead = New System.Windows.Forms.CheckBox()
        CType(Me.Pictureon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pictureoff, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TestToolPanel.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pictureon
        '
        Me.Pictureon.Image = CType(resources.GetObject("Pictureon.Image"), System.Drawing.Image)
        Me.Pictureon.Location = New System.Drawing.Point(641, 33)
        Me.Pictureon.Name = "Pictureon"
        Me.Pictureon.Size = New System.Drawing.Size(31, 27)
        Me.Pictureon.TabIndex = 6
        Me.Pictureon.TabStop = False
        '
        'Pictureoff
        '
        Me.Pictureoff.Image = CType(resources.GetObject("Pictureoff.Image"), System.Drawing.Image)
        Me.Pictureoff.Location = New System.Drawing.Point(641, 33)
        Me.Pictureoff.Name = "Pictureoff"
        Me.Pictureoff.Size = New System.Drawing.Size(31, 27)
        Me.Pictureoff.TabIndex = 5
        Me.Pictureoff.TabStop = False
        '
        'TestToolPanel
        '
        Me.TestToolPanel.Controls.Add(Me.GroupBox4)
        Me.TestToolPanel.Controls.Add(Me.StatusTextbox)
        Me.TestToolPanel.Controls.Add(Me.Label1)
        Me.TestToolPanel.Controls.Add(Me.Button1)
        Me.TestToolPanel.Location = New System.Drawing.Point(32, 543)
        Me.TestToolPanel.Name = "TestToolPanel"
        Me.TestToolPanel.Size = New System.Drawing.Size(618, 161)
        Me.TestToolPanel.TabIndex = 10
        Me.TestToolPanel.TabStop = False
        Me.TestToolPanel.Text = "↓↓テスト用操作パネル　（ウィンドウを上下方向に広げてください）↓↓"
        Me.TestToolPanel.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.DefaultTest)
        Me.GroupBox4.Controls.Add(Me.RadioBtnTest4)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.RadioBtn_test_tt)
        Me.GroupBox4.Controls.Add(Me.RadioBtnTest3)
        Me.GroupBox4.Controls.Add(Me.RadioBtn_test_dalmeza)
        Me.GroupBox4.Controls.Add(Me.RadioBtnTest1)
        Me.GroupBox4.Controls.Add(Me.RadioBtnTest2)
        Me.GroupBox4.Location = New System.Drawing.Point(26, 27)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(482, 53)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "初期設定の値の選択"
        '
        'DefaultTest
        '
        Me.DefaultTest.Location = New System.Drawing.Point(383, 14)
        Me.DefaultTest.Name = "DefaultTest"
        Me.DefaultTest.Size = New System.Drawing.Size(75, 23)
        Me.DefaultTest.TabIndex = 7
        Me.DefaultTest.Text = "設定"
        Me.DefaultTest.UseVisualStyleBackColor = True
        '
        'RadioBtnTest4
        '
        Me.RadioBtnTest4.AutoSize = True
        Me.RadioBtnTest4.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.RadioBtnTest4.Location = New System.Drawing.Point(270, 17)
        Me.RadioBtnTest4.Name = "RadioBtnTest4"
        Me.RadioBtnTest4.Size = New System.Drawing.Size(49, 16)
        Me.RadioBtnTest4.TabIndex = 5
        Me.RadioBtnTest4.Text = "test4"
        Me.RadioBtnTest4.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(98, 36)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(279, 12)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "（なし/Shift/Ctrl/Alt/Winを選択）　（キー/マウス を選択）"
        '
        'RadioBtn_test_tt
        '
        Me.RadioBtn_test_tt.AutoSize = True
        Me.RadioBtn_test_tt.Checked = True
        Me.RadioBtn_test_tt.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.RadioBtn_test_tt.Location = New System.Drawing.Point(12, 17)
        Me.RadioBtn_test_tt.Name = "RadioBtn_test_tt"
        Me.RadioBtn_test_tt.Size = New System.Drawing.Size(37, 16)
        Me.RadioBtn_test_tt.TabIndex = 0
        Me.RadioBtn_test_tt.TabStop = True
        Me.RadioBtn_test_tt.Text = "TT"
        Me.RadioBtn_test_tt.UseVisualStyleBackColor = True
        '
        'RadioBtnTest3
        '
        Me.RadioBtnTest3.AutoSize = True
        Me.RadioBtnTest3.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.RadioBtnTest3.Location = New System.Drawing.Point(215, 17)
        Me.RadioBtnTest3.Name = "RadioBtnTest3"
        Me.RadioBtnTest3.Size = New System.Drawing.Size(49, 16)
        Me.RadioBtnTest3.TabIndex = 4
        Me.RadioBtnTest3.Text = "test3"
        Me.RadioBtnTest3.UseVisualStyleBackColor = True
        '
        'RadioBtn_test_dalmeza
        '
        Me.RadioBtn_test_dalmeza.AutoSize = True
        Me.RadioBtn_test_dalmeza.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.RadioBtn_test_dalmeza.Location = New System.Drawing.Point(54, 17)
        Me.RadioBtn_test_dalmeza.Name = "RadioBtn_test_dalmeza"
        Me.RadioBtn_test_dalmeza.Size = New System.Drawing.Size(45, 16)
        Me.RadioBtn_test_dalmeza.TabIndex = 1
        Me.RadioBtn_test_dalmeza.Text = "DALMEZA"
        Me.RadioBtn_test_dalmeza.UseVisualStyleBackColor = True
        '
        'RadioBtnTest1
        '
        Me.RadioBtnTest1.AutoSize = True
        Me.RadioBtnTest1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.RadioBtnTest1.Location = New System.Drawing.Point(105, 17)
        Me.RadioBtnTest1.Name = "RadioBtnTest1"
        Me.RadioBtnTest1.Size = New System.Drawing.Size(49, 16)
        Me.RadioBtnTest1.TabIndex = 2
        Me.RadioBtnTest1.Text = "test1"
        Me.RadioBtnTest1.UseVisualStyleBackColor = True
        '
        'RadioBtnTest2
        '
        Me.RadioBtnTest2.AutoSize = True
        Me.RadioBtnTest2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.RadioBtnTest2.Location = New System.Drawing.Point(160, 17)
        Me.RadioBtnTest2.Name = "RadioBtnTest2"
        Me.RadioBtnTest2.Size = New System.Drawing.Size(49, 16)
        Me.RadioBtnTest2.TabIndex = 3
        Me.RadioBtnTest2.Text = "test2"
        Me.RadioBtnTest2.UseVisualStyleBackColor = True
        '
        'StatusTextbox
        '
        Me.StatusTextbox.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.StatusTextbox.Location = New System.Drawing.Point(30, 91)
        Me.StatusTextbox.Multiline = True
        Me.StatusTextbox.Name = "StatusTextbox"
        Me.StatusTextbox.ReadOnly = True
        Me.StatusTextbox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.StatusTextbox.Size = New System.Drawing.Size(301, 62)
        Me.StatusTextbox.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 89)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "ID"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(339, 91)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(57, 22)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Clear"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'BtnClose
        '
        Me.BtnClose.Location = New System.Drawing.Point(560, 485)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(112, 33)
        Me.BtnClose.TabIndex = 9
        Me.BtnClose.Text = "終了(&X)"
        Me.BtnClose.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(163, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(232, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Wireless Humidity Temperature Configurator"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLB1, Me.StatusLB2, Me.StatusLB3, Me.ToolStripProgressBar1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 528)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(690, 25)
        Me.StatusStrip1.TabIndex = 11
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'StatusLB1
        '
        Me.StatusLB1.Name = "StatusLB1"
        Me.StatusLB1.Size = New System.Drawing.Size(44, 20)
        Me.StatusLB1.Text = "状態："
        '
        'StatusLB2
        '
        Me.StatusLB2.AutoSize = False
        Me.StatusLB2.Name = "StatusLB2"
        Me.StatusLB2.Size = New System.Drawing.Size(180, 20)
        Me.StatusLB2.Text = "未接続"
        Me.StatusLB2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusLB3
        '
        Me.StatusLB3.AutoSize = False
        Me.StatusLB3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.StatusLB3.Name = "StatusLB3"
        Me.StatusLB3.Size = New System.Drawing.Size(165, 20)
        Me.StatusLB3.Text = "Time"
        Me.StatusLB3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(130, 19)
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ヘルプHToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(690, 26)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(85, 22)
        Me.FileToolStripMenuItem.Text = "ファイル(&F)"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.ExitToolStripMenuItem.Text = "終了(&X)"
        '
        'ヘルプHToolStripMenuItem
        '
        Me.ヘルプHToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ヘルプHToolStripMenuItem1, Me.バージョン情報AToolStripMenuItem, Me.社内テストToolStripMenuItem})
        Me.ヘルプHToolStripMenuItem.Name = "ヘルプHToolStripMenuItem"
        Me.ヘルプHToolStripMenuItem.Size = New System.Drawing.Size(75, 22)
        Me.ヘルプHToolStripMenuItem.Text = "ヘルプ(&H)"
        '
        'ヘルプHToolStripMenuItem1
        '
        Me.ヘルプHToolStripMenuItem1.Name = "ヘルプHToolStripMenuItem1"
        Me.ヘルプHToolStripMenuItem1.Size = New System.Drawing.Size(178, 22)
        Me.ヘルプHToolStripMenuItem1.Text = "ヘルプ(&H)"
        '
        'バージョン情報AToolStripMenuItem
        '
        Me.バージョン情報AToolStripMenuItem.Name = "バージョン情報AToolStripMenuItem"
        Me.バージョン情報AToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.バージョン情報AToolStripMenuItem.Text = "バージョン情報(&A)"
        '
        '社内テストToolStripMenuItem
        '
        Me.社内テストToolStripMenuItem.CheckOnClick = True
        Me.社内テストToolStripMenuItem.Name = "社内テストToolStripMenuItem"
        Me.社内テストToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.社内テストToolStripMenuItem.Text = "テスト"
        Me.社内テストToolStripMenuItem.Visible = False
        '
        'Button_Save
        '
        Me.Button_Save.AccessibleDescription = "Button to send an AT command to the modem."
        Me.Button_Save.AccessibleName = "Send AT Command Button"
        Me.Button_Save.Enabled = False
        Me.Button_Save.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button_Save.Location = New System.Drawing.Point(417, 485)
        Me.Button_Save.Name = "Button_Save"
        Me.Button_Save.Size = New System.Drawing.Size(123, 33)
        Me.Button_Save.TabIndex = 8
        Me.Button_Save.Text = "本体に保存(&W)"
        '
        'BtnUpload
        '
        Me.BtnUpload.Location = New System.Drawing.Point(15, 485)
        Me.BtnUpload.Name = "BtnUpload"
        Me.BtnUpload.Size = New System.Drawing.Size(121, 33)
        Me.BtnUpload.TabIndex = 6
        Me.BtnUpload.Text = "本体から読み込み(&R)"
        Me.BtnUpload.UseVisualStyleBackColor = True
        '
        'Btn_LoadDefault
        '
        Me.Btn_LoadDefault.AccessibleDescription = "Button to send an AT command to the modem."
        Me.Btn_LoadDefault.AccessibleName = "Send AT Command Button"
        Me.Btn_LoadDefault.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Btn_LoadDefault.Location = New System.Drawing.Point(155, 485)
        Me.Btn_LoadDefault.Name = "Btn_LoadDefault"
        Me.Btn_LoadDefault.Size = New System.Drawing.Size(122, 33)
        Me.Btn_LoadDefault.TabIndex = 7
        Me.Btn_LoadDefault.Text = "初期設定に戻す(&D)"
        '
        'UsbconnectedState
        '
        Me.UsbconnectedState.AutoSize = True
        Me.UsbconnectedState.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.UsbconnectedState.Location = New System.Drawing.Point(595, 42)
        Me.UsbconnectedState.Name = "UsbconnectedState"
        Me.UsbconnectedState.Size = New System.Drawing.Size(41, 12)
        Me.UsbconnectedState.TabIndex = 3
        Me.UsbconnectedState.Text = "未接続"
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(12, 24)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.Size = New System.Drawing.Size(649, 254)
        Me.DataGridView1.TabIndex = 0
        '
        'HScrollBar1
        '
        Me.HScrollBar1.AccessibleName = ""
        Me.HScrollBar1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.HScrollBar1.LargeChange = 100
        Me.HScrollBar1.Location = New System.Drawing.Point(84, 17)
        Me.HScrollBar1.Maximum = 3100
        Me.HScrollBar1.Minimum = 100
        Me.HScrollBar1.Name = "HScrollBar1"
        Me.HScrollBar1.Size = New System.Drawing.Size(189, 19)
        Me.HScrollBar1.SmallChange = 100
        Me.HScrollBar1.TabIndex = 2
        Me.HScrollBar1.TabStop = True
        Me.HScrollBar1.Value = 1000
        '
        'TextContinuousKeyDelay
        '
        Me.TextContinuousKeyDelay.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextContinuousKeyDelay.Font = New System.Drawing.Font("MS UI Gothic", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextContinuousKeyDelay.Location = New System.Drawing.Point(13, 16)
        Me.TextContinuousKeyDelay.Name = "TextContinuousKeyDelay"
        Me.TextContinuousKeyDelay.ReadOnly = True
        Me.TextContinuousKeyDelay.Size = New System.Drawing.Size(38, 21)
        Me.TextContinuousKeyDelay.TabIndex = 0
        Me.TextContinuousKeyDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(57, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 12)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "秒"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.RadioBtnIsKeys)
        Me.GroupBox1.Controls.Add(Me.RadioBtnMouseClicks)
        Me.GroupBox1.Controls.Add(Me.Btn_Apply)
        Me.GroupBox1.Controls.Add(Me.ComboBoxMouseClick)
        Me.GroupBox1.Controls.Add(Me.ComboBoxKeys)
        Me.GroupBox1.Controls.Add(Me.ComboBoxKeyControl)
        Me.GroupBox1.Controls.Add(Me.Label_ModeSw)
        Me.GroupBox1.Controls.Add(Me.DataGridView1)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 60)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(671, 396)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "スイッチ出力設定(&S)"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.HScrollBar1)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.TextContinuousKeyDelay)
        Me.GroupBox2.Location = New System.Drawing.Point(349, 289)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(292, 46)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "キーリピート間隔(&T)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(169, 319)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 12)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "＋"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.HScrollBar2)
        Me.GroupBox3.Controls.Add(Me.TextM5KeyInputTime)
        Me.GroupBox3.Location = New System.Drawing.Point(349, 340)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(292, 50)
        Me.GroupBox3.TabIndex = 10
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "mode5 の入力確定時間(&5)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(57, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(17, 12)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "秒"
        '
        'HScrollBar2
        '
        Me.HScrollBar2.AccessibleName = ""
        Me.HScrollBar2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.HScrollBar2.LargeChange = 100
        Me.HScrollBar2.Location = New System.Drawing.Point(84, 20)
        Me.HScrollBar2.Maximum = 3100
        Me.HScrollBar2.Minimum = 100
        Me.HScrollBar2.Name = "HScrollBar2"
        Me.HScrollBar2.Size = New System.Drawing.Size(189, 19)
        Me.HScrollBar2.SmallChange = 100
        Me.HScrollBar2.TabIndex = 2
        Me.HScrollBar2.TabStop = True
        Me.HScrollBar2.Value = 1000
        '
        'TextM5KeyInputTime
        '
        Me.TextM5KeyInputTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextM5KeyInputTime.Font = New System.Drawing.Font("MS UI Gothic", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextM5KeyInputTime.Location = New System.Drawing.Point(13, 19)
        Me.TextM5KeyInputTime.Name = "TextM5KeyInputTime"
        Me.TextM5KeyInputTime.ReadOnly = True
        Me.TextM5KeyInputTime.Size = New System.Drawing.Size(38, 21)
        Me.TextM5KeyInputTime.TabIndex = 0
        Me.TextM5KeyInputTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RadioBtnIsKeys
        '
        Me.RadioBtnIsKeys.AutoSize = True
        Me.RadioBtnIsKeys.Location = New System.Drawing.Point(25, 317)
        Me.RadioBtnIsKeys.Name = "RadioBtnIsKeys"
        Me.RadioBtnIsKeys.Size = New System.Drawing.Size(58, 16)
        Me.RadioBtnIsKeys.TabIndex = 2
        Me.RadioBtnIsKeys.TabStop = True
        Me.RadioBtnIsKeys.Text = "キー(&K)"
        Me.RadioBtnIsKeys.UseVisualStyleBackColor = True
        '
        'RadioBtnMouseClicks
        '
        Me.RadioBtnMouseClicks.AutoSize = True
        Me.RadioBtnMouseClicks.Location = New System.Drawing.Point(25, 347)
        Me.RadioBtnMouseClicks.Name = "RadioBtnMouseClicks"
        Me.RadioBtnMouseClicks.Size = New System.Drawing.Size(67, 16)
        Me.RadioBtnMouseClicks.TabIndex = 3
        Me.RadioBtnMouseClicks.TabStop = True
        Me.RadioBtnMouseClicks.Text = "マウス(&M)"
        Me.RadioBtnMouseClicks.UseVisualStyleBackColor = True
        '
        'Btn_Apply
        '
        Me.Btn_Apply.Location = New System.Drawing.Point(146, 280)
        Me.Btn_Apply.Name = "Btn_Apply"
        Me.Btn_Apply.Size = New System.Drawing.Size(48, 19)
        Me.Btn_Apply.TabIndex = 8
        Me.Btn_Apply.Text = "反映"
        Me.Btn_Apply.UseVisualStyleBackColor = True
        Me.Btn_Apply.Visible = False
        '
        'ComboBoxMouseClick
        '
        Me.ComboBoxMouseClick.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxMouseClick.Font = New System.Drawing.Font("MS UI Gothic", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxMouseClick.FormattingEnabled = True
        Me.ComboBoxMouseClick.Items.AddRange(New Object() {"なし", "左クリック", "左ダブルクリック", "右クリック", "右ダブルクリック", "←（左マウス移動）", "→（右マウス移動）", "↑（上マウス移動）", "↓（下マウス移動）"})
        Me.ComboBoxMouseClick.Location = New System.Drawing.Point(104, 344)
        Me.ComboBoxMouseClick.Name = "ComboBoxMouseClick"
        Me.ComboBoxMouseClick.Size = New System.Drawing.Size(225, 22)
        Me.ComboBoxMouseClick.TabIndex = 7
        '
        'ComboBoxKeys
        '
        Me.ComboBoxKeys.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxKeys.Font = New System.Drawing.Font("MS UI Gothic", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxKeys.FormattingEnabled = True
        Me.ComboBoxKeys.Items.AddRange(New Object() {"なし", "Insert", "Delete", "Home", "End", "PageUp", "PageDown", "Backspace", "Enter", "←（左矢印）", "→（右矢印）", "↑（上矢印）", "↓（下矢印）", "Space", "Tab", "Esc", "F1", "F2", "F3", "F4", "F5", "F6", "F7", "F8", "F9", "F10", "F11", "F12", "1", "2", "3", "4", "5", "6", "7", "8", "9", "0", "a", "b", "c", "d", "e", "f", "g", "h", "i", "j", "k", "l", "m", "n", "o", "p", "q", "r", "s", "t", "u", "v", "w", "x", "y", "z", "-", ",", ".", "/", "NumPad NumLock", "NumPad /", "NumPad *", "NumPad -", "NumPad +", "NumPad Enter", "NumPad .", "NumPad 0", "NumPad 1", "NumPad 2", "NumPad 3", "NumPad 4", "NumPad 5", "NumPad 6", "NumPad 7", "NumPad 8", "NumPad 9"})
        Me.ComboBoxKeys.Location = New System.Drawing.Point(190, 314)
        Me.ComboBoxKeys.Name = "ComboBoxKeys"
        Me.ComboBoxKeys.Size = New System.Drawing.Size(139, 22)
        Me.ComboBoxKeys.TabIndex = 6
        '
        'ComboBoxKeyControl
        '
        Me.ComboBoxKeyControl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxKeyControl.Font = New System.Drawing.Font("MS UI Gothic", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxKeyControl.FormattingEnabled = True
        Me.ComboBoxKeyControl.Items.AddRange(New Object() {"なし", "Shift", "Ctrl", "Alt", "Win"})
        Me.ComboBoxKeyControl.Location = New System.Drawing.Point(104, 314)
        Me.ComboBoxKeyControl.Name = "ComboBoxKeyControl"
        Me.ComboBoxKeyControl.Size = New System.Drawing.Size(59, 22)
        Me.ComboBoxKeyControl.TabIndex = 4
        '
        'Label_ModeSw
        '
        Me.Label_ModeSw.AutoSize = True
        Me.Label_ModeSw.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label_ModeSw.Font = New System.Drawing.Font("MS UI Gothic", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_ModeSw.ForeColor = System.Drawing.Color.Blue
        Me.Label_ModeSw.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label_ModeSw.Location = New System.Drawing.Point(20, 286)
        Me.Label_ModeSw.Name = "Label_ModeSw"
        Me.Label_ModeSw.Size = New System.Drawing.Size(84, 14)
        Me.Label_ModeSw.TabIndex = 1
        Me.Label_ModeSw.Text = "Mode 1, Sw 1"
        '
        'Label_Version
        '
        Me.Label_Version.AutoSize = True
        Me.Label_Version.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label_Version.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Version.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_Version.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label_Version.Location = New System.Drawing.Point(373, 41)
        Me.Label_Version.Name = "Label_Version"
        Me.Label_Version.Size = New System.Drawing.Size(214, 12)
        Me.Label_Version.TabIndex = 2
        Me.Label_Version.Text = "FW Version : ____  BuildDate : ______________"
        '
        'CheckBox_AutoRead
        '
        Me.CheckBox_AutoRead.AutoSize = True
        Me.CheckBox_AutoRead.Checked = True
        Me.CheckBox_AutoRead.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_AutoRead.Location = New System.Drawing.Point(22, 467)
        Me.CheckBox_AutoRead.Name = "CheckBox_AutoRead"
        Me.CheckBox_AutoRead.Size = New System.Drawing.Size(109, 16)
        Me.CheckBox_AutoRead.TabIndex = 5
        Me.CheckBox_AutoRead.Text = "自動読み込み(&P)"
        Me.CheckBox_AutoRead.UseVisualStyleBackColor = True
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(690, 553)
        Me.Controls.Add(Me.CheckBox_AutoRead)
        Me.Controls.Add(Me.Label_Version)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.UsbconnectedState)
        Me.Controls.Add(Me.Btn_LoadDefault)
        Me.Controls.Add(Me.BtnUpload)
        Me.Controls.Add(Me.Button_Save)
        Me.Controls.Add(Me.Pictureon)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Pictureoff)
        Me.Controls.Add(Me.BtnClose)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TestToolPanel)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FrmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "なんでもワイヤレス　キー割当てツール"
        CType(Me.Pictureon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pictureoff, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TestToolPanel.ResumeLayout(False)
        Me.TestToolPanel.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Pictureon As System.Windows.Forms.PictureBox
    Friend WithEvents Pictureoff As System.Windows.Forms.PictureBox
    Friend WithEvents TestToolPanel As System.Windows.Forms.GroupBox
    Friend WithEvents StatusTextbox As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnClose As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLB1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusLB2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents StatusLB3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button_Save As System.Windows.Forms.Button
    Friend WithEvents BtnUpload As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Btn_LoadDefault As System.Windows.Forms.Button
    Friend WithEvents UsbconnectedState As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents HScrollBar1 As System.Windows.Forms.HScrollBar
    Friend WithEvents TextContinuousKeyDelay As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label_ModeSw As System.Windows.Forms.Label
    Friend WithEvents ComboBoxMouseClick As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxKeys As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxKeyControl As System.Windows.Forms.ComboBox
    Friend WithEvents Btn_Apply As System.Windows.Forms.Button
    Friend WithEvents Label_Version As System.Windows.Forms.Label
    Friend WithEvents ヘルプHToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioBtnIsKeys As System.Windows.Forms.RadioButton
    Friend WithEvents RadioBtnMouseClicks As System.Windows.Forms.RadioButton
    Friend WithEvents RadioBtn_test_tt As System.Windows.Forms.RadioButton
    Friend WithEvents RadioBtn_test_dalmeza As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox_AutoRead As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ヘルプHToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents バージョン情報AToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RadioBtnTest1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioBtnTest2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioBtnTest3 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents RadioBtnTest4 As System.Windows.Forms.RadioButton
    Friend WithEvents 社内テストToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DefaultTest As System.Windows.Forms.Button
    Friend WithEvents HScrollBar2 As System.Windows.Forms.HScrollBar
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextM5KeyInputTime As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox

End Class
