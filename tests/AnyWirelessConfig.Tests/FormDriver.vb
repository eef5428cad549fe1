''' <summary>
''' Drives the main form as the program runs it: the form is My.Forms.FrmMain, shown so that its
''' Load runs, and each confirmation box is answered by pressing one of its buttons.
''' </summary>
Module FormDriver

    Friend ReadOnly DeviceFile As String = Path.Combine(Path.GetTempPath(), "AnyWirelessConfig.Tests.device.bin")

    ''' <summary>
    ''' Shows the main form, with the device plugged in when image is not Nothing.
    ''' </summary>
    Friend Function ShowMain(ByVal image As Byte()) As FrmMain
        Dim Main As FrmMain

        File.Delete(DeviceFile)
        If image IsNot Nothing Then File.WriteAllBytes(DeviceFile, image)
        Environment.SetEnvironmentVariable("DRIVERLIB_DEVICE", DeviceFile)

        Main = Global.AnyWirelessConfig.My.MyProject.Forms.FrmMain
        Main.Show()
        Pump(300)
        Return Main
    End Function

    ''' <summary>
    ''' A device image that differs from the defaults: Mode 1 SW1 Ctrl + a, Mode 2 SW5 右クリック,
    ''' repeat 500 ms, mode 5 1500 ms, long key 1000 ms, FW 12 built 2025-11-03.
    ''' </summary>
    Friend Function DeviceImage() As Byte()
        Dim Image(103) As Byte

        Image(0) = 2 : Image(5) = 97
        Image(14) = 5 : Image(19) = 4
        Image(90) = &HF4 : Image(91) = &H1
        Image(92) = &HDC : Image(93) = &H5
        Image(94) = &HE8 : Image(95) = &H3
        Image(96) = &H12 : Image(97) = &H25 : Image(98) = &H11 : Image(99) = &H3
        Image(103) = &H5A
        Return Image
    End Function

    ''' <summary>
    ''' Plugs the device in with 自動読み込み unchecked and waits until the form has seen it.
    ''' </summary>
    Friend Sub PlugInWithoutRead(ByVal main As FrmMain)
        main.CheckBox_AutoRead.Checked = False
        File.WriteAllBytes(DeviceFile, DeviceImage())
        Assert.True(WaitFor(Function() main.Button_Save.Enabled))
    End Sub

    Friend Sub Pump(ByVal ms As Integer)
        Dim Until As Date = Now.AddMilliseconds(ms)

        Do While Now < Until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    Friend Function WaitFor(ByVal condition As Func(Of Boolean)) As Boolean
        Dim Until As Date = Now.AddSeconds(15)

        Do Until condition() Or Now > Until
            Pump(50)
        Loop
        Return condition()
    End Function

    ''' <summary>
    ''' Runs action on the modal dialog with this caption once it is open.
    ''' </summary>
    Friend Sub WhenOpen(ByVal caption As String, ByVal action As Action(Of Form))
        Dim Tick As New Timer With {.Interval = 50}

        AddHandler Tick.Tick, Sub()
                                  For Each Dialog As Form In Application.OpenForms
                                      If Dialog.Modal And Dialog.Text = caption Then
                                          Tick.Dispose()
                                          action(Dialog)
                                          Exit For
                                      End If
                                  Next
                              End Sub
        Tick.Start()
    End Sub

    ''' <summary>
    ''' Presses the Yes or No button of the confirmation box with this caption.
    ''' </summary>
    Friend Sub Answer(ByVal caption As String, ByVal result As DialogResult)
        WhenOpen(caption, Sub(Box) Box.Controls.OfType(Of Button)().First(Function(b) b.Text = result.ToString()).PerformClick())
    End Sub

    ''' <summary>
    ''' Raises a control's event through its protected On method, as the control does for a user.
    ''' </summary>
    Friend Sub Raise(ByVal target As Control, ByVal onEvent As String, ByVal e As EventArgs)
        target.GetType().GetMethod(onEvent, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(target, {e})
    End Sub

    Friend Sub Choose(ByVal combo As ComboBox, ByVal text As String)
        combo.SelectedIndex = combo.Items.IndexOf(text)
        Raise(combo, "OnSelectionChangeCommitted", EventArgs.Empty)
    End Sub

    Friend Sub PickCell(ByVal main As FrmMain, ByVal row As Integer, ByVal sw As Integer)
        main.DataGridView1.CurrentCell = main.DataGridView1.Rows(row).Cells(sw)
    End Sub

    ''' <summary>
    ''' The texts of SW1 to SW5 in one grid row.
    ''' </summary>
    Friend Function GridRow(ByVal main As FrmMain, ByVal row As Integer) As String()
        Return Enumerable.Range(1, 5).Select(Function(sw) CStr(main.DataGridView1.Rows(row).Cells(sw).Value)).ToArray()
    End Function

End Module
