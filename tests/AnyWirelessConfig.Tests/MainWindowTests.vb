''' <summary>
''' What the main window does with no device plugged in.
''' </summary>
Public Class MainWindowTests

    <Fact>
    Public Sub StartShowsBrandOneDefaultsAndTicksTheClock()
        ' ShowMain deletes the device file first, so the form starts with nothing plugged in and
        ' shows the defaults.
        Dim Main As FrmMain = ShowMain(Nothing)
        Try
            Assert.Equal({"Space", "Enter", "1", "3", ""}, GridRow(Main, 0))
            Assert.Equal({"左クリック", "Alt + F", "", "", ""}, GridRow(Main, 4))
            Assert.Equal("0.2", Main.TextContinuousKeyDelay.Text)
            Assert.Equal("2.0", Main.TextM5KeyInputTime.Text)
            Assert.Equal("未接続", Main.StatusLB2.Text)
            ' WaitFor pumps messages for up to 15 seconds until the clock panel no longer shows
            ' its starting text.
            Assert.True(WaitFor(Function() Main.StatusLB3.Text <> "Time"))
            Assert.InRange(Date.Parse(Main.StatusLB3.Text), Now.AddSeconds(-5), Now)
        Finally
            Main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PickingACellShowsItsSetting()
        Dim Main As FrmMain = ShowMain(Nothing)
        Try
            ' Rows 0 to 3 are modes 1 to 4, and from row 4 on each row is mode 5 with one more
            ' click, so row 6 is mode 5 with 3 clicks. The cell index is the SW number, because
            ' GridRow reads cells 1 to 5.
            PickCell(Main, 6, 2)
            Assert.Equal("Mode: 5  3 Clicks, SW: 2", Main.Label_ModeSw.Text)
            Assert.True(Main.RadioBtnIsKeys.Checked)
            Assert.Equal("Alt", Main.ComboBoxKeyControl.Text)
            Assert.Equal("F10", Main.ComboBoxKeys.Text)

            PickCell(Main, 4, 1)
            Assert.Equal("Mode: 5  1 Clicks, SW: 1", Main.Label_ModeSw.Text)
            Assert.True(Main.RadioBtnMouseClicks.Checked)
            Assert.Equal("左クリック", Main.ComboBoxMouseClick.Text)

            PickCell(Main, 1, 4)
            Assert.Equal("Mode: 2, SW: 4", Main.Label_ModeSw.Text)
            Assert.Equal("Space", Main.ComboBoxKeys.Text)
        Finally
            Main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ChoosingAKeyOrMouseActionWritesTheCellAtOnce()
        Dim Main As FrmMain = ShowMain(Nothing)
        Try
            PickCell(Main, 2, 3)
            ' Row 2 SW3 starts as l, so adding Ctrl gives Ctrl + l. Choose raises
            ' SelectionChangeCommitted as a user pick would, and the cell must change right away.
            Choose(Main.ComboBoxKeyControl, "Ctrl")
            Assert.Equal("Ctrl + l", GridRow(Main, 2)(2))
            Choose(Main.ComboBoxKeys, "a")
            Assert.Equal("Ctrl + a", GridRow(Main, 2)(2))

            Main.RadioBtnMouseClicks.PerformClick()
            Choose(Main.ComboBoxMouseClick, "右ダブルクリック")
            Assert.Equal("右ダブルクリック", GridRow(Main, 2)(2))

            ' The mouse entries skip the drags, so the combo position is not the code.
            Choose(Main.ComboBoxMouseClick, "↓（下マウス移動）")
            ' Moving away and back reloads the combos from the cell, which shows that the stored
            ' code maps back to the same entry.
            PickCell(Main, 0, 1)
            PickCell(Main, 2, 3)
            Assert.Equal("↓（下マウス移動）", Main.ComboBoxMouseClick.Text)

            ' A value that its combo does not list stays in the cell.
            PickCell(Main, 4, 2)
            Main.RadioBtnIsKeys.PerformClick()
            Assert.Equal("Alt + F", GridRow(Main, 4)(1))
            Choose(Main.ComboBoxKeyControl, "Ctrl")
            Assert.Equal("Ctrl + F", GridRow(Main, 4)(1))

            ' Bytes 4 and 9 make row 0 SW5 type 5 with code 3, a drag that the mouse combo does
            ' not list. Writing the file plugs the device in, and the wait shows that the image
            ' has been read.
            Dim Image() As Byte = DeviceImage()
            Image(4) = 5 : Image(9) = 3
            File.WriteAllBytes(DeviceFile, Image)
            Assert.True(WaitFor(Function() Main.StatusLB2.Text = "本体から読み込み完了。"))
            PickCell(Main, 0, 5)
            Main.RadioBtnMouseClicks.PerformClick()
            Assert.Equal("左ドラッグ", GridRow(Main, 0)(4))
            Choose(Main.ComboBoxMouseClick, "右クリック")
            Assert.Equal("右クリック", GridRow(Main, 0)(4))
        Finally
            Main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub LoadDefaultRestoresCellsAndTimesOnlyWhenConfirmed()
        Dim Main As FrmMain = ShowMain(Nothing)
        Try
            PickCell(Main, 0, 1)
            Choose(Main.ComboBoxKeys, "z")
            Main.HScrollBar1.Value = 1500

            ' No must leave the z choice and the 1500 ms scroll value untouched, and Yes must
            ' restore both.
            Answer("初期設定に戻す", DialogResult.No)
            Main.Btn_LoadDefault.PerformClick()
            Assert.Equal("z", GridRow(Main, 0)(0))

            Answer("初期設定に戻す", DialogResult.Yes)
            Main.Btn_LoadDefault.PerformClick()
            Assert.Equal({"Space", "Enter", "1", "3", ""}, GridRow(Main, 0))
            ' 200 ms is shown as 0.2 seconds.
            Assert.Equal(200, Main.HScrollBar1.Value)
            Assert.Equal("0.2", Main.TextContinuousKeyDelay.Text)
            Assert.Equal("2.0", Main.TextM5KeyInputTime.Text)
        Finally
            Main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ScrollBarsShowSecondsRoundedToEven()
        Dim Main As FrmMain = ShowMain(Nothing)
        Try
            Main.HScrollBar1.Value = 1250
            ' Setting Value does not raise Scroll, so the event is raised by hand with the same
            ' value.
            Raise(Main.HScrollBar1, "OnScroll", New ScrollEventArgs(ScrollEventType.ThumbPosition, 1250))
            ' 1250 ms is 1.25 s, exactly halfway, and it goes to the even digit, 1.2.
            Assert.Equal("1.2", Main.TextContinuousKeyDelay.Text)

            Main.HScrollBar2.Value = 1350
            Raise(Main.HScrollBar2, "OnScroll", New ScrollEventArgs(ScrollEventType.ThumbPosition, 1350))
            ' 1350 ms is 1.35 s, which becomes 1.4.
            Assert.Equal("1.4", Main.TextM5KeyInputTime.Text)
        Finally
            Main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub VersionDialogShowsFileVersionAndMainCaption()
        Dim Main As FrmMain = ShowMain(Nothing)
        Dim Version As String = "", Caption As String = ""
        Try
            ' The handler is set up before the click because the About box is modal. The menu
            ' click blocks until Button1 closes the box, and the timer fires inside the dialog's
            ' own message loop.
            WhenOpen("バージョン情報", Sub(Dialog)
                                     ' The modal form is converted to SwitchConfig to reach its
                                     ' text box and its product label.
                                     Dim About As SwitchConfig = Dialog
                                     Version = About.TextBox1.Text
                                     Caption = About.ProductName.Text
                                     About.Button1.PerformClick()
                                 End Sub)
            Main.バージョン情報AToolStripMenuItem.PerformClick()
            Assert.Equal("1.0.0.0", Version)
            Assert.Equal(Main.Text, Caption)
        Finally
            Main.Close()
        End Try
    End Sub

End Class
