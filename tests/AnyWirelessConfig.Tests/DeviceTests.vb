''' <summary>
''' What the main window does over the HID link, with a device image that each test writes itself.
''' </summary>
Public Class DeviceTests

    <Fact>
    Public Sub PluggedDeviceIsReadAtOnceWithAutoRead()
        ' The device file exists before the form loads, so the check that hidConnect makes at once
        ' raises changed and plugged during Load. ModuleHID posts both to the form, and WaitFor
        ' pumps messages until the block reads have finished.
        Dim Main As FrmMain = ShowMain(DeviceImage())
        Try
            Assert.True(WaitFor(Function() Main.StatusLB2.Text = "本体から読み込み完了。"))
            Assert.Equal("接続済", Main.UsbconnectedState.Text)
            Assert.True(Main.Button_Save.Enabled)
            Assert.Equal({"Ctrl + a", "", "", "", ""}, GridRow(Main, 0))
            Assert.Equal({"", "", "", "", "右クリック"}, GridRow(Main, 1))
            ' Bytes 90 and 91 are &HF4 and &H01, which is 500 ms stored low byte first and shown
            ' as 0.5 s. Bytes 92 and 93 are &HDC and &H05, which give 1500 ms and so 1.5.
            Assert.Equal("0.5", Main.TextContinuousKeyDelay.Text)
            Assert.Equal("1.5", Main.TextM5KeyInputTime.Text)
            ' Bytes 96 to 99 are &H12, &H25, &H11 and &H03, and the two hex digits of each byte
            ' become one part of the version or the date.
            Assert.Equal("FW Version : 12  BuildDate : 2025-11-03", Main.Label_Version.Text)
        Finally
            Main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ReadFollowsTheDeviceAndChangesNothingWithoutOne()
        Dim Main As FrmMain = ShowMain(Nothing)
        Try
            ' With no device file the driver gives no handle, so a confirmed read must leave the
            ' defaults as they were.
            Answer("本体から読み込み", DialogResult.Yes)
            Main.BtnUpload.PerformClick()
            Assert.Equal({"Space", "Enter", "1", "3", ""}, GridRow(Main, 0))

            ' Auto read is unchecked, so plugging in alone must not load the image.
            PlugInWithoutRead(Main)
            Assert.Equal("Space", GridRow(Main, 0)(0))

            Answer("本体から読み込み", DialogResult.Yes)
            Main.BtnUpload.PerformClick()
            Assert.Equal({"Ctrl + a", "", "", "", ""}, GridRow(Main, 0))
            Assert.Equal({"", "", "", "", "右クリック"}, GridRow(Main, 1))
        Finally
            Main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SaveWritesThePackedImageToTheDevice()
        Dim Main As FrmMain = ShowMain(DeviceImage())
        Dim Expected() As Byte = DeviceImage()
        Try
            Assert.True(WaitFor(Function() Main.StatusLB2.Text = "本体から読み込み完了。"))
            ' In these images each grid row takes ten bytes, five type or modifier bytes and then
            ' five codes. Row 2's SW1 code is therefore byte 25, and choosing z puts 122 there.
            PickCell(Main, 2, 1)
            Choose(Main.ComboBoxKeys, "z")
            ' 2500 ms is &H09C4, stored low byte first as &HC4 and &H09 in bytes 92 and 93.
            Main.HScrollBar2.Value = 2500

            Answer("本体に保存", DialogResult.Yes)
            Main.Button_Save.PerformClick()
            Assert.Equal("本体に保存完了。", Main.StatusLB2.Text)
            Expected(25) = 122
            Expected(92) = &HC4 : Expected(93) = &H9
            Assert.Equal(Expected, File.ReadAllBytes(DeviceFile))
        Finally
            Main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub UnpluggingResetsStatusSaveAndVersion()
        Dim Main As FrmMain = ShowMain(Nothing)
        Try
            PlugInWithoutRead(Main)

            ' The driver's timer checks every 250 ms and raises unplugged and then changed once
            ' the file is gone.
            File.Delete(DeviceFile)
            Assert.True(WaitFor(Function() Main.UsbconnectedState.Text = "未接続"))
            Assert.Equal("未接続", Main.StatusLB2.Text)
            Assert.False(Main.Button_Save.Enabled)
            Assert.Equal("FW Version : ____  BuildDate : ______________", Main.Label_Version.Text)
        Finally
            Main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ClosingDisconnectsButExitAnsweredNoStaysOpen()
        Dim Main As FrmMain = ShowMain(Nothing)
        Try
            PlugInWithoutRead(Main)

            ' The answer is queued before the click because the confirmation box is modal, and
            ' PerformClick returns only after the box closes.
            Answer("終了", DialogResult.No)
            Main.BtnClose.PerformClick()
            Assert.False(Main.IsDisposed)
            Assert.NotEqual(0, hidGetHandle(&H26E8, &H6))
        Finally
            Main.Close()
        End Try
        ' hidGetHandle returns 0 once hidDisconnect has cleared the plugged flag, even though the
        ' device file still exists, so this shows that closing the form disconnected it.
        Assert.Equal(0, hidGetHandle(&H26E8, &H6))
    End Sub

    <Fact>
    Public Sub TestToolsAppearAfterTenClicksEachWay()
        Dim Main As FrmMain = ShowMain(Nothing)
        Try
            ' These ten clicks come while nothing is plugged in. Nine more after plugging in still
            ' leave the item hidden, so the earlier clicks do not count toward the ten.
            For i As Integer = 1 To 10
                Raise(Main.UsbconnectedState, "OnClick", EventArgs.Empty)
            Next
            PlugInWithoutRead(Main)
            For i As Integer = 1 To 9
                Raise(Main.UsbconnectedState, "OnClick", EventArgs.Empty)
            Next
            Main.ヘルプHToolStripMenuItem.ShowDropDown()
            Assert.False(Main.社内テストToolStripMenuItem.Visible)
            Raise(Main.UsbconnectedState, "OnClick", EventArgs.Empty)
            Assert.True(Main.社内テストToolStripMenuItem.Visible)

            Main.社内テストToolStripMenuItem.PerformClick()
            Assert.True(Main.TestToolPanel.Visible)
            Assert.Equal(670, Main.Height)

            Main.RadioBtn_test_dalmeza.Checked = True
            Answer("初期設定に戻す", DialogResult.Yes)
            Main.DefaultTest.PerformClick()
            Assert.Equal("ワイヤレススイッチボックスＳ　キー割当てツール", Main.Text)
            Assert.Equal({"Space", "h", "l", "k", "j"}, GridRow(Main, 0))
            Assert.Equal({"←（左矢印）", "↑（上マウス移動）", "0", "5", ""}, GridRow(Main, 4))

            Answer("本体から読み込み", DialogResult.Yes)
            Main.BtnUpload.PerformClick()
            ' The 104-byte image is read as block 0, which is 60 bytes (&H3C) starting with 02 00,
            ' and then block 1, which is the remaining 44 bytes (&H2C).
            Assert.Contains("FE 3C 10 02 00", Main.StatusTextbox.Text)
            Assert.Contains("FE 2C 11 ", Main.StatusTextbox.Text)
            Main.Button1.PerformClick()
            Assert.Equal("", Main.StatusTextbox.Text)
        Finally
            Main.Close()
        End Try
    End Sub

End Class
