''' <summary>
''' Edits which key combination or mouse action each of five switches sends, in nine rows (modes 1
''' to 4, and mode 5 by click count), for the USB HID device matched by VendorID and ProductID. The
''' working state lives in KeyControl and KeyVal. It is shown in DataGridView1 and changed through
''' the combo boxes. ConfigToBytes and BytesToConfig convert it to and from the 104-byte
''' mKeybdCfgBuf. That buffer moves in two framed reports of 60 and 44 bytes; a read sends a
''' request, waits for OnRead to fill BufRx, and UpdateParameter copies the reply in.
''' USBDeviceDetected, set by OnPlugged and OnUnplugged, gates the read and save paths.
''' </summary>
Public Class FrmMain

    Private SerialNumber As B2U32Bit
    ''' <summary>
    ''' Holds 104 bytes (indices 0 to 103) in the device's layout. Bytes 0-89 are nine rows, each
    ''' five modifier bytes then five key bytes. Bytes 90-95 are three 16-bit delays, low byte
    ''' first, and bytes 96-99 are the firmware version and build date. Block 0 carries bytes 0-59
    ''' and block 1 carries bytes 60-103.
    ''' </summary>
    Public mKeybdCfgBuf(103) As Byte
    Private printFont As Font
    Private streamToPrint As System.IO.StreamReader

    Private Const VendorID As Short = &H26E8    'Vendor identification number
    Private Const ProductID As Short = &H6    'Product identification number
    Private Const BufferInSize As Short = 65                  'Size of the in buffer. (?byte output report + 64byte input report)
    Private Const BufferOutSize As Short = 65                 'Size of the out buffer. (1byte outputreport + 64 byte output report)
    ''' <summary>
    ''' Declared by upper bound, so it has 66 elements. Element 0 receives the report number, and
    ''' OnRead copies elements 1 to 64 out.
    ''' </summary>
    Dim BufferIn(BufferInSize) As Byte                    'Buffer to hold the data read from the device.
    ''' <summary>
    ''' Element 0 is the report number and the frame starts at element 1. With 66 elements it fits a
    ''' payload of at most 61 bytes after the three header bytes, with the checksum in the last
    ''' slot.
    ''' </summary>
    Dim BufferOut(BufferOutSize) As Byte                  'Buffer to hold the data sent from the device
    ''' <summary>
    ''' Set to 0 before each request and to 64 by OnRead when a report is read, so a nonzero value
    ''' after the wait means a report came in.
    ''' </summary>
    Dim BufRxLen As Integer = 0
    ''' <summary>
    ''' The last received report without its report-number byte. Element 0 is the 0xFE start code, 1
    ''' the payload length, 2 the command with its block number, and the payload starts at 3.
    ''' </summary>
    Dim BufRx(BufferOutSize) As Byte


    ''' <summary>
    ''' Modifier codes stored per cell in KeyControl. Values 0 to 4 index KeyControlStr, and 5 marks
    ''' a cell whose KeyVal is a mouse action rather than a key.
    ''' </summary>
    Private Const Control_None = 0
    Private Const Control_Shift = 1
    Private Const Control_Ctrl = 2
    Private Const Control_Win = 3
    Private Const Control_Alt = 4
    Private Const Control_Mouse = 5

    ''' <summary>
    ''' Mouse action codes, stored in KeyVal when the cell's KeyControl is Control_Mouse. Each one
    ''' is an index into MouseClickStr.
    ''' </summary>
    Private Const MouseClick_None = 0
    Private Const MouseClick_LeftClick = 1
    Private Const MouseClick_LeftDoubleClick = 2
    Private Const MouseClick_LeftDrag = 3
    Private Const MouseClick_RightClick = 4
    Private Const MouseClick_RightDoubleClick = 5
    Private Const MouseClick_RightDrag = 6
    Private Const MouseClick_LeftMove = 7
    Private Const MouseClick_RightMove = 8
    Private Const MouseClick_UpMove = 9
    Private Const MouseClick_DownMove = 10

    ''' <summary>
    ''' Scroll-bar values, shown divided by 1000 with one decimal. LoadDefault sets 200 and 2000,
    ''' and each is saved to the device as a 16-bit value.
    ''' </summary>
    Private ContinuousKeyDelay As Integer
    Private M5KeyInputTime As Integer
    ''' <summary>
    ''' In this class it is only read from and written back to the buffer, so a save sends the value
    ''' last read, or 0 before any read.
    ''' </summary>
    Private LongKeyStartDelay As Integer
    ''' <summary>
    ''' Filled by BytesToConfig from bytes 96-99 and shown by DisplayFwVersion; ConfigToBytes writes
    ''' them back unchanged.
    ''' </summary>
    Private FwVersion As Integer
    Private BuildYear As Integer
    Private BuildMonth As Integer
    Private BuildDay As Integer

    ''' <summary>
    ''' Indexed (row, switch). Rows 0-8 match the grid rows and switches 0-4 match grid columns 1-5;
    ''' every loop stays within those ranges, so the extra upper bounds go unused.
    ''' </summary>
    Dim KeyControl(9, 5) As Integer
    ''' <summary>
    ''' Holds an index into KeyValStr for key cells or into MouseClickStr for mouse cells, so its
    ''' meaning depends on the KeyControl entry at the same position.
    ''' </summary>
    Dim KeyVal(9, 5) As Integer
    ''' <summary>
    ''' KeyControl values 0-4 index this array. Entry 0 is the none label, and DisplayKeySettings
    ''' blanks any cell whose text contains it.
    ''' </summary>
    Dim KeyControlStr() As String = {"なし", "Shift", "Ctrl", "Win", "Alt"}
    ''' <summary>
    ''' Indexed by the MouseClick_ constants 0 to 10.
    ''' </summary>
    Dim MouseClickStr() As String = {"なし", "左クリック", "左ダブルクリック", "左ドラッグ", "右クリック", "右ダブルクリック", "右ドラッグ", "←（左マウス移動）", "→（右マウス移動）", "↑（上マウス移動）", "↓（下マウス移動）"}

    ''' <summary>
    ''' 144 entries, 0 to 143, and a key's stored code is its position here. Letters and digits sit
    ''' at their ASCII codes (104 is h, 65 is A, 48 is 0), F1-F12 occupy 15-26, and 127-143 are
    ''' keypad keys. Some texts repeat, such as "-" at 45 and 95, and lookups by text resolve to the
    ''' first occurrence.
    ''' </summary>
    Public KeyValStr() As String = {"なし", "Insert", "Home", "PageUp", "Delete", "End", "PageDown", "→（右矢印）", "Backspace", "Tab", "Enter",
                                    "←（左矢印）", "↓（下矢印）", "Enter", "↑（上矢印）",
                                    "F1", "F2", "F3", "F4", "F5", "F6", "F7", "F8", "F9", "F10", "F11", "F12",
                                    "Esc", "CapsLock", "ScrollLock", "Pause", "Num lock", "Space",
                                    "!", """", "#", "$", "%", "&", "'", "(", ")", "*", "+", ",", "-", ".", "/",
                                    "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", ":", ";", "<", "=", ">", "?", "@",
                                    "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z",
                                    "[", "\", "]", "^", "-", "`",
                                    "a", "b", "c", "d", "e", "f", "g", "h", "i", "j", "k", "l", "m", "n", "o", "p", "q", "r", "s", "t", "u", "v", "w", "x", "y", "z",
                                    "{", "|", "}", "~",
                                    "NumPad NumLock", "NumPad /", "NumPad *", "NumPad -", "NumPad +", "NumPad Enter", "NumPad 1", "NumPad 2", "NumPad 3",
                                    "NumPad 4", "NumPad 5", "NumPad 6", "NumPad 7", "NumPad 8", "NumPad 9", "NumPad 0", "NumPad ."}

    ''' <summary>
    ''' True only between a matching OnPlugged and OnUnplugged. ReadParameter, ReadConfigurator and
    ''' the save handler do nothing while it is False.
    ''' </summary>
    Private USBDeviceDetected As Boolean
    Private ReadConfigOK As Boolean

    ''' <summary>
    ''' The high nibble of the command byte. The low nibble carries the block number, so block 0
    ''' uses 0x10 and block 1 uses 0x11. UpdateParameter multiplies that nibble by 60 to place a
    ''' reply in the buffer.
    ''' </summary>
    Private Const SYS_CMD_KEYCFG As Byte = &H10

    ''' <summary>
    ''' Chooses the default table in LoadDefault and the window title. Only LoadDefault2Test changes
    ''' it at run time.
    ''' </summary>
    Dim ProductBrand As Integer = 1      ' 1:awc , 2:dalmeza

    ''' <summary>
    ''' Builds the grid, which also loads the defaults, then shows the editor for cell (0,0). The
    ''' grid must exist before LoadDefault writes into its rows.
    ''' </summary>
    Private Sub FrmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        ' The selected cell starts at row 0, switch 0, which DisplayCurrentKeySetting reads at the
        ' end of this method.
        g_ColumnIndex = 0
        g_RowIndex = 0
        ReadConfigOK = False

        StatusLB2.ForeColor = System.Drawing.Color.Red
        USBDeviceDetected = False
        'We haven't detected the device yet.
        ConnectToHID(Me)                            '需要设置每一个Control的Enabled状态

        ' The form begins in its disconnected look. OnPlugged is what switches the pictures,
        ' status text and colour to connected.
        Pictureoff.Visible = True
        Pictureon.Visible = False
        USBDeviceDetected = False
        StatusLB2.Text = "未接続"

        If ProductBrand = 2 Then
            Text = "ワイヤレススイッチボックスＳ　キー割当てツール"
        Else
            Text = "なんでもワイヤレス　キー割当てツール"
        End If

        ' Bytes 100-103 are never written by ConfigToBytes, so they keep this zero unless a read
        ' fills them.
        For i = 0 To UBound(mKeybdCfgBuf)
            mKeybdCfgBuf(i) = 0
        Next

        Init_DataGridView()

        ' Setting Checked in code raises CheckedChanged, which enables the matching combos. It
        ' does not raise Click, so Btn_Apply does not run here.
        RadioBtnMouseClicks.Checked = False
        RadioBtnIsKeys.Checked = True
        ComboBoxKeyControl.SelectedIndex = 0
        ComboBoxKeys.SelectedIndex = 0
        ComboBoxMouseClick.SelectedIndex = 0

        DisplayCurrentKeySetting()

    End Sub

    ''' <summary>
    ''' Builds a fixed 9 x 6 grid: column 0 holds the mode label and columns 1-5 the five switches,
    ''' all read-only. Edits therefore go only through the combo boxes and Btn_Apply. Ends by
    ''' loading the defaults, which fills the switch cells.
    ''' </summary>
    Private Sub Init_DataGridView()
        Dim i As Integer

        With DataGridView1
            'Set The Property of the Data Grid View
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single ' Set The ColumnHeader Border Style 
            .EnableHeadersVisualStyles = False                                'Making  DataGridView non dependent on the current Windows visual style
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
            .ColumnHeadersHeight = 25
            .ColumnHeadersDefaultCellStyle.BackColor = Drawing.Color.Orange
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .RowHeadersVisible = False
            .Columns.Add("Mode", "MODE")
            .Columns.Add("SW1", "SW1")
            .Columns.Add("SW2", "SW2")
            .Columns.Add("SW3", "SW3")
            .Columns.Add("SW4", "SW4")
            .Columns.Add("SW5", "SW5")
            .Columns(0).Width = 120
            .Columns(1).Width = 105
            .Columns(2).Width = 105
            .Columns(3).Width = 105
            .Columns(4).Width = 105
            .Columns(5).Width = 105
            .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(0).Resizable = DataGridViewTriState.False                                     'Disable  Column resizing 
            .Columns(1).Resizable = DataGridViewTriState.False                                     'Disable  Column resizing 
            .Columns(2).Resizable = DataGridViewTriState.False                                     'Disable  Column resizing 
            .Columns(3).Resizable = DataGridViewTriState.False                                     'Disable  Column resizing 
            .Columns(4).Resizable = DataGridViewTriState.False                                     'Disable  Column resizing 
            .Columns(5).Resizable = DataGridViewTriState.False                                     'Disable  Column resizing 
        End With


        'Add string

        DataGridView1.Rows.Add()
        ' Rows 0-3 are modes 1-4 and rows 4-8 are mode 5 with 1-5 clicks. DisplayCurrentKeySetting
        ' rebuilds the same wording from the row index.
        DataGridView1.Rows(0).Cells(0).Value = "Mode 1"
        DataGridView1.Rows.Add()
        DataGridView1.Rows(1).Cells(0).Value = "Mode 2"
        DataGridView1.Rows.Add()
        DataGridView1.Rows(2).Cells(0).Value = "Mode 3"
        DataGridView1.Rows.Add()
        DataGridView1.Rows(3).Cells(0).Value = "Mode 4"
        DataGridView1.Rows.Add()
        DataGridView1.Rows(4).Cells(0).Value = "Mode 5: 1 Clicks"
        DataGridView1.Rows.Add()
        DataGridView1.Rows(5).Cells(0).Value = "Mode 5: 2 Clicks"
        DataGridView1.Rows.Add()
        DataGridView1.Rows(6).Cells(0).Value = "Mode 5: 3 Clicks"
        DataGridView1.Rows.Add()
        DataGridView1.Rows(7).Cells(0).Value = "Mode 5: 4 Clicks"
        DataGridView1.Rows.Add()
        DataGridView1.Rows(8).Cells(0).Value = "Mode 5: 5 Clicks"

        For i = 0 To DataGridView1.RowCount - 1
            DataGridView1.Rows(i).Height = 25
            DataGridView1.Rows(i).Resizable = DataGridViewTriState.False                                          'Disable   Rows resizing 
        Next


        'Disable the cell to be modified
        DataGridView1.Columns(0).ReadOnly = True
        DataGridView1.Columns(1).ReadOnly = True
        DataGridView1.Columns(2).ReadOnly = True
        DataGridView1.Columns(3).ReadOnly = True
        DataGridView1.Columns(4).ReadOnly = True
        DataGridView1.Columns(5).ReadOnly = True


        'Set Mode Column's Style
        DataGridView1.Columns(0).DefaultCellStyle.ForeColor = Drawing.Color.Black
        ' Column 0 keeps the same colours when selected, so selecting a mode label looks
        ' unchanged.
        DataGridView1.Columns(0).DefaultCellStyle.BackColor = Drawing.Color.Orange
        DataGridView1.Columns(0).DefaultCellStyle.SelectionBackColor = Drawing.Color.Orange
        DataGridView1.Columns(0).DefaultCellStyle.SelectionForeColor = Drawing.Color.Black

        'Set SW Columns' Style
        For i = 1 To DataGridView1.Columns.Count - 1
            DataGridView1.Columns(i).DefaultCellStyle.BackColor = Drawing.Color.FromArgb(128, 255, 128)
            DataGridView1.Columns(i).DefaultCellStyle.ForeColor = Drawing.Color.Black
            DataGridView1.Columns(i).DefaultCellStyle.SelectionBackColor = Drawing.Color.HotPink
            DataGridView1.Columns(i).DefaultCellStyle.SelectionForeColor = Drawing.Color.Blue
        Next

        ' Disable User Add& Del Row
        DataGridView1.AllowUserToDeleteRows = False
        ' The row count must stay at nine, since every loop over KeyControl indexes Rows(0) to
        ' Rows(8).
        DataGridView1.AllowUserToAddRows = False


        For i = 0 To DataGridView1.Columns.Count - 1

            'Do Not Allow User to Sort it 
            DataGridView1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable

        Next


        ' Called last, so DisplayKeySettings finds all nine rows and six columns in place.
        LoadDefault()

    End Sub

    ''' <summary>
    ''' Resets every modifier to none, then fills KeyVal with the preset for ProductBrand. Values
    ''' are KeyValStr indices unless the cell is marked Control_Mouse: 32 is Space, &amp;HD (13) is
    ''' the second Enter and &amp;H13 (19) is F5. Ends by redrawing the grid and resetting both
    ''' scroll bars.
    ''' </summary>
    Private Sub LoadDefault()
        Dim i As Integer, j As Integer

        For i = 0 To 8
            For j = 0 To 4
                KeyControl(i, j) = Control_None
            Next j
        Next i


        If ProductBrand = 2 Then
            KeyVal(0, 0) = 32      'Space
            KeyVal(0, 1) = 104     'h
            KeyVal(0, 2) = 108     'l
            KeyVal(0, 3) = 107     'k
            KeyVal(0, 4) = 106     'j

            KeyVal(1, 0) = &H20    'Space
            KeyVal(1, 1) = &HD     'Enter
            KeyVal(1, 2) = &H8     'Backspace
            KeyVal(1, 3) = 122     'z
            KeyVal(1, 4) = 47      '/

            KeyVal(2, 0) = &H9     'Tab 
            KeyVal(2, 1) = &HD     'Enter
            KeyVal(2, 2) = &H1B    'Esc
            KeyVal(2, 3) = 32      'Space
            KeyVal(2, 4) = &H8     'Backspace

            KeyVal(3, 0) = &HE     '↑
            KeyVal(3, 1) = &HC     '↓
            KeyVal(3, 2) = &HB     '←
            KeyVal(3, 3) = &H7     '→
            KeyVal(3, 4) = &HD     'Enter

            KeyVal(4, 0) = 11      '←（左矢印）
            ' Control_Mouse makes this cell's KeyVal a MouseClickStr index, so 9 here means an
            ' upward mouse move, not a key.
            KeyControl(4, 1) = Control_Mouse
            KeyVal(4, 1) = MouseClick_UpMove '↑（上マウス移動）
            KeyVal(4, 2) = 48      '0
            KeyVal(4, 3) = 53      '5
            ' 0 is the none entry, and DisplayKeySettings shows it as an empty cell.
            KeyVal(4, 4) = 00      ' -

            KeyVal(5, 0) = 7       '→（右矢印）
            KeyControl(5, 1) = Control_Mouse
            KeyVal(5, 1) = MouseClick_DownMove '↓（下マウス移動）
            KeyVal(5, 2) = 49      '1
            KeyVal(5, 3) = 54      '6
            KeyVal(5, 4) = 00      ' -

            KeyVal(6, 0) = &H1B    'Esc   
            KeyControl(6, 1) = Control_Mouse
            KeyVal(6, 1) = MouseClick_LeftMove '←（左マウス移動）
            KeyVal(6, 2) = 50      '2
            KeyVal(6, 3) = 55      '7
            KeyVal(6, 4) = 00      ' -

            ' Shift with F5 (19) displays as "Shift + F5".
            KeyControl(7, 0) = Control_Shift
            KeyVal(7, 0) = &H13    'F5  
            KeyControl(7, 1) = Control_Mouse
            KeyVal(7, 1) = MouseClick_RightMove '→（右マウス移動）
            KeyVal(7, 2) = 51      ' 3
            KeyVal(7, 3) = 56      '8
            KeyVal(7, 4) = 00      ' -

            KeyVal(8, 0) = &H13    'F5 
            KeyControl(8, 1) = Control_Mouse
            KeyVal(8, 1) = MouseClick_LeftClick '左クリック
            KeyVal(8, 2) = 52      '4
            KeyVal(8, 3) = 57      '9
            KeyVal(8, 4) = 00      ' -

        Else
            KeyVal(0, 0) = 32      'Space
            KeyVal(0, 1) = &HD     'Enter
            KeyVal(0, 2) = 49      '1
            KeyVal(0, 3) = 51      '3
            KeyVal(0, 4) = 00      ' -

            KeyVal(1, 0) = &H9     'Tab 
            KeyVal(1, 1) = &HD     'Enter
            KeyVal(1, 2) = &H1B    'Esc
            KeyVal(1, 3) = 32      'Space
            KeyVal(1, 4) = &H8     'Backspace

            KeyVal(2, 0) = &H20    'Space
            KeyVal(2, 1) = 104     'h
            KeyVal(2, 2) = 108     'l
            KeyVal(2, 3) = 107     'k
            KeyVal(2, 4) = 106     'j

            KeyVal(3, 0) = &H20    'Space
            KeyVal(3, 1) = &HD     'Enter
            KeyVal(3, 2) = &H8     'Backspace
            KeyVal(3, 3) = 122     'z
            KeyVal(3, 4) = 47      '/

            ' In the single-click row of mode 5, the first switch sends a left click and the
            ' second sends Alt + F (70).
            KeyControl(4, 0) = Control_Mouse
            KeyVal(4, 0) = MouseClick_LeftClick '左クリック
            KeyControl(4, 1) = Control_Alt        '
            KeyVal(4, 1) = 70      'F
            KeyVal(4, 2) = 00      '-
            KeyVal(4, 3) = 00      '-
            KeyVal(4, 4) = 00      '-

            KeyVal(5, 0) = &HB     '←（左矢印）
            KeyControl(5, 1) = Control_Alt
            KeyVal(5, 1) = 71      'G
            KeyVal(5, 2) = 00      '-
            KeyVal(5, 3) = 00      '-
            KeyVal(5, 4) = 00      '-


            KeyVal(6, 0) = &H7     '→（右矢印）
            KeyControl(6, 1) = Control_Alt
            KeyVal(6, 1) = &H18    'F10
            KeyVal(6, 2) = 00      '-
            KeyVal(6, 3) = 00      '-
            KeyVal(6, 4) = 00      '-

            KeyVal(7, 0) = &HE     '↑（上矢印）
            KeyControl(7, 1) = Control_Alt
            KeyVal(7, 1) = &H19    'F11
            KeyVal(7, 2) = 00      '-
            KeyVal(7, 3) = 00      '-
            KeyVal(7, 4) = 00      '-

            KeyVal(8, 0) = &HC     '↓（下矢印）
            KeyControl(8, 1) = Control_Alt
            KeyVal(8, 1) = &H1A    'F12
            KeyVal(8, 2) = 00      '-
            KeyVal(8, 3) = 00      '-
            KeyVal(8, 4) = 00      '-


        End If

        DisplayKeySettings()
        ' Set after DisplayKeySettings but before the two display calls, which copy them into the
        ' scroll bars. 200 shows as 0.2 and 2000 as 2.0.
        ContinuousKeyDelay = 200
        M5KeyInputTime = 2000
        DisplayContinuousDelay()
        DisplayM5KeyInputTime()

    End Sub

    ''' <summary>
    ''' Test variant of LoadDefault that picks a preset by which test radio button is checked, after
    ''' forcing ProductBrand to 1. Test1 and Test2 walk through KeyValStr in order and give every
    ''' cell the modifier chosen in ComboBoxKeyControl. Test3 mixes mouse rows with keypad codes,
    ''' and Test4 empties every cell. With no test button checked, only the modifier reset happens
    ''' and KeyVal keeps its values.
    ''' </summary>
    Private Sub LoadDefault2Test()
        Dim i As Integer, j As Integer

        For i = 0 To 8
            For j = 0 To 4
                KeyControl(i, j) = Control_None
            Next j
        Next i


        'debug for test
        ProductBrand = 1
        Text = "なんでもワイヤレス　キー割当てツール"

        ' Every preset except RadioBtn_test_dalmeza runs with ProductBrand 1, set just above.
        ' That branch switches it to 2.
        If RadioBtn_test_tt.Checked Then
            KeyVal(0, 0) = 32  'Space
            KeyVal(0, 1) = &HD 'Enter
            KeyVal(0, 2) = 49  '1
            KeyVal(0, 3) = 51  '3
            KeyVal(0, 4) = 00   ' -

            KeyVal(1, 0) = &H9   'Tab 
            KeyVal(1, 1) = &HD   'Enter
            KeyVal(1, 2) = &H1B   'Esc
            KeyVal(1, 3) = &H20   'Space
            KeyVal(1, 4) = &H8   'Backspace

            KeyVal(2, 0) = &H20    'Space
            KeyVal(2, 1) = 104    'h
            KeyVal(2, 2) = 108    'l
            KeyVal(2, 3) = 107    'k
            KeyVal(2, 4) = 106    'j

            KeyVal(3, 0) = &H20    'Space
            KeyVal(3, 1) = &HD   'Enter
            KeyVal(3, 2) = &H8   'Backspace
            KeyVal(3, 3) = 122     'z
            KeyVal(3, 4) = 47      '/

            'From 4 to 8 ,  Mode5
            KeyControl(4, 0) = Control_Mouse
            KeyVal(4, 0) = MouseClick_LeftClick '左クリック
            KeyControl(4, 1) = Control_Alt        '
            KeyVal(4, 1) = 70      'F
            KeyVal(4, 2) = 00      '-
            KeyVal(4, 3) = 00      '-
            KeyVal(4, 4) = 00      '-

            KeyVal(5, 0) = &HB     '←（左矢印）
            KeyControl(5, 1) = Control_Alt
            KeyVal(5, 1) = 71      'G
            KeyVal(5, 2) = 00      '-
            KeyVal(5, 3) = 00      '-
            KeyVal(5, 4) = 00      '-


            KeyVal(6, 0) = &H7     '→（右矢印）
            KeyControl(6, 1) = Control_Alt
            KeyVal(6, 1) = &H18    'F10
            KeyVal(6, 2) = 00      '-
            KeyVal(6, 3) = 00      '-
            KeyVal(6, 4) = 00      '-

            KeyVal(7, 0) = &HE     '↑（上矢印）
            KeyControl(7, 1) = Control_Alt
            KeyVal(7, 1) = &H19    'F11
            KeyVal(7, 2) = 00      '-
            KeyVal(7, 3) = 00      '-
            KeyVal(7, 4) = 00      '-

            KeyVal(8, 0) = &HC     '↓（下矢印）
            KeyControl(8, 1) = Control_Alt
            KeyVal(8, 1) = &H1A    'F12
            KeyVal(8, 2) = 00      '-
            KeyVal(8, 3) = 00      '-
            KeyVal(8, 4) = 00      '-


        ElseIf RadioBtn_test_dalmeza.Checked Then

            ProductBrand = 2
            Text = "ワイヤレススイッチボックスＳ　キー割当てツール"
            KeyVal(0, 0) = 32      'Space
            KeyVal(0, 1) = 104     'h
            KeyVal(0, 2) = 108     'l
            KeyVal(0, 3) = 107     'k
            KeyVal(0, 4) = 106     'j

            KeyVal(1, 0) = &H20    'Space
            KeyVal(1, 1) = &HD     'Enter
            KeyVal(1, 2) = &H8     'Backspace
            KeyVal(1, 3) = 122     'z
            KeyVal(1, 4) = 47      '/

            KeyVal(2, 0) = &H9     'Tab 
            KeyVal(2, 1) = &HD     'Enter
            KeyVal(2, 2) = &H1B    'Esc
            KeyVal(2, 3) = 32      'Space
            KeyVal(2, 4) = &H8     'Backspace

            KeyVal(3, 0) = &HE     '↑
            KeyVal(3, 1) = &HC     '↓
            KeyVal(3, 2) = &HB     '←
            KeyVal(3, 3) = &H7     '→
            KeyVal(3, 4) = &HD     'Enter

            KeyVal(4, 0) = 11      '←（左矢印）
            KeyControl(4, 1) = Control_Mouse
            KeyVal(4, 1) = MouseClick_UpMove '↑（上マウス移動）
            KeyVal(4, 2) = 48      '0
            KeyVal(4, 3) = 53      '5
            KeyVal(4, 4) = 00      ' -

            KeyVal(5, 0) = 7       '→（右矢印）
            KeyControl(5, 1) = Control_Mouse
            KeyVal(5, 1) = MouseClick_DownMove '↓（下マウス移動）
            KeyVal(5, 2) = 49      '1
            KeyVal(5, 3) = 54      '6
            KeyVal(5, 4) = 00      ' -

            KeyVal(6, 0) = &H1B    'Esc   
            KeyControl(6, 1) = Control_Mouse
            KeyVal(6, 1) = MouseClick_LeftMove '←（左マウス移動）
            KeyVal(6, 2) = 50      '2
            KeyVal(6, 3) = 55      '7
            KeyVal(6, 4) = 00      ' -

            KeyControl(7, 0) = Control_Shift
            KeyVal(7, 0) = &H13    'F5  
            KeyControl(7, 1) = Control_Mouse
            KeyVal(7, 1) = MouseClick_RightMove '→（右マウス移動）
            KeyVal(7, 2) = 51      ' 3
            KeyVal(7, 3) = 56      '8
            KeyVal(7, 4) = 00      ' -

            KeyVal(8, 0) = &H13    'F5 
            KeyControl(8, 1) = Control_Mouse
            KeyVal(8, 1) = MouseClick_LeftClick '左クリック
            KeyVal(8, 2) = 52      '4
            KeyVal(8, 3) = 57      '9
            KeyVal(8, 4) = 00      ' -


        ElseIf RadioBtnTest1.Checked Then

            KeyVal(0, 0) = 0
            KeyVal(0, 1) = 1
            KeyVal(0, 2) = 2
            KeyVal(0, 3) = 3
            KeyVal(0, 4) = 4

            KeyVal(1, 0) = 5
            KeyVal(1, 1) = 6
            KeyVal(1, 2) = 7
            KeyVal(1, 3) = 8
            KeyVal(1, 4) = 9

            KeyVal(2, 0) = &HA
            KeyVal(2, 1) = &HB
            KeyVal(2, 2) = &HC
            KeyVal(2, 3) = &HE
            KeyVal(2, 4) = 0

            KeyVal(3, 0) = &HF
            KeyVal(3, 1) = &H10
            KeyVal(3, 2) = &H11
            KeyVal(3, 3) = &H12
            KeyVal(3, 4) = &H13

            KeyVal(4, 0) = &H14
            KeyVal(4, 1) = &H15
            KeyVal(4, 2) = &H16
            KeyVal(4, 3) = &H17
            KeyVal(4, 4) = &H18

            KeyVal(5, 0) = &H19
            KeyVal(5, 1) = &H1A
            KeyVal(5, 2) = &H1B
            KeyVal(5, 3) = &H0
            KeyVal(5, 4) = &H0

            KeyVal(6, 0) = &H20
            KeyVal(6, 1) = 44
            KeyVal(6, 2) = 45
            KeyVal(6, 3) = 46
            KeyVal(6, 4) = 47

            KeyVal(7, 0) = 48
            KeyVal(7, 1) = 49
            KeyVal(7, 2) = 50
            KeyVal(7, 3) = 51
            KeyVal(7, 4) = 52

            KeyVal(8, 0) = 53
            KeyVal(8, 1) = 54
            KeyVal(8, 2) = 55
            KeyVal(8, 3) = 56
            KeyVal(8, 4) = 57


            For i = 0 To 8
                For j = 0 To 4
                    ' ComboBoxKeyControl must have a selection, since ComboBoxIndexToKeyIndex
                    ' reads its item text. Results 0-4 are copied as they are; anything else
                    ' leaves the cell at Control_None from the reset above.
                    Select Case ComboBoxIndexToKeyIndex(ComboBoxKeyControl.SelectedIndex, KeyControlStr, ComboBoxKeyControl)
                        Case 0
                            KeyControl(i, j) = 0
                        Case 1
                            KeyControl(i, j) = 1
                        Case 2
                            KeyControl(i, j) = 2
                        Case 3
                            KeyControl(i, j) = 3
                        Case 4
                            KeyControl(i, j) = 4
                    End Select

                Next j
            Next i
        ElseIf RadioBtnTest2.Checked Then

            KeyVal(0, 0) = 97
            KeyVal(0, 1) = 98
            KeyVal(0, 2) = 99
            KeyVal(0, 3) = 100
            KeyVal(0, 4) = 101

            KeyVal(1, 0) = 102
            KeyVal(1, 1) = 103
            KeyVal(1, 2) = 104
            KeyVal(1, 3) = 105
            KeyVal(1, 4) = 106

            KeyVal(2, 0) = 107
            KeyVal(2, 1) = 108
            KeyVal(2, 2) = 109
            KeyVal(2, 3) = 110
            KeyVal(2, 4) = 111

            KeyVal(3, 0) = 112
            KeyVal(3, 1) = 113
            KeyVal(3, 2) = 114
            KeyVal(3, 3) = 115
            KeyVal(3, 4) = 116

            KeyVal(4, 0) = 117
            KeyVal(4, 1) = 118
            KeyVal(4, 2) = 119
            KeyVal(4, 3) = 120
            KeyVal(4, 4) = 121

            KeyVal(5, 0) = 122
            ' Codes 123-126 ({ | } ~) are not used here; the sequence continues with the keypad
            ' range 127-143.
            KeyVal(5, 1) = 127
            KeyVal(5, 2) = 128
            KeyVal(5, 3) = 129
            KeyVal(5, 4) = 130

            KeyVal(6, 0) = 131
            KeyVal(6, 1) = 132
            KeyVal(6, 2) = 133
            KeyVal(6, 3) = 134
            KeyVal(6, 4) = 135

            KeyVal(7, 0) = 136
            KeyVal(7, 1) = 137
            KeyVal(7, 2) = 138
            KeyVal(7, 3) = 139
            KeyVal(7, 4) = 140

            KeyVal(8, 0) = 141
            KeyVal(8, 1) = 142
            KeyVal(8, 2) = 143
            KeyVal(8, 3) = 0
            KeyVal(8, 4) = 0


            For i = 0 To 8
                For j = 0 To 4
                    Select Case ComboBoxIndexToKeyIndex(ComboBoxKeyControl.SelectedIndex, KeyControlStr, ComboBoxKeyControl)
                        Case 0
                            KeyControl(i, j) = 0
                        Case 1
                            KeyControl(i, j) = 1
                        Case 2
                            KeyControl(i, j) = 2
                        Case 3
                            KeyControl(i, j) = 3
                        Case 4
                            KeyControl(i, j) = 4
                    End Select

                Next j
            Next i

        ElseIf RadioBtnTest3.Checked Then

            ' Rows 0 and 1 become mouse cells, so their KeyVal values below are MouseClickStr
            ' indices from 0 (none) to 10 (down move).
            For i = 0 To 1
                For j = 0 To 4
                    KeyControl(0, j) = Control_Mouse
                    KeyControl(1, j) = Control_Mouse
                Next j
            Next i
            KeyVal(0, 0) = 0
            KeyVal(0, 1) = 1
            KeyVal(0, 2) = 2
            KeyVal(0, 3) = 4
            KeyVal(0, 4) = 5
            KeyVal(1, 0) = 7
            KeyVal(1, 1) = 8
            KeyVal(1, 2) = 9
            KeyVal(1, 3) = 10
            KeyVal(1, 4) = 0
            KeyVal(2, 0) = 133
            KeyVal(2, 1) = 134
            KeyVal(2, 2) = 135
            KeyVal(2, 3) = 136
            KeyVal(2, 4) = 137
            KeyVal(3, 0) = 138
            KeyVal(3, 1) = 139
            KeyVal(3, 2) = 140
            KeyVal(3, 3) = 141
            KeyVal(3, 4) = 142
            KeyVal(4, 0) = 128
            KeyVal(4, 1) = 129
            KeyVal(4, 2) = 130
            KeyVal(4, 3) = 131
            KeyVal(4, 4) = 132
            KeyVal(5, 0) = 143
            KeyVal(5, 1) = 127
            KeyVal(5, 2) = 0
            KeyVal(5, 3) = 0
            KeyVal(5, 4) = 0
            ' Rows 6-8 keep Control_None and value 0, so they show as empty cells.
            For i = 6 To 8
                For j = 0 To 4
                    KeyVal(i, j) = 0
                Next j
            Next i


        ElseIf RadioBtnTest4.Checked Then


            ' Every value becomes 0. With the mouse radio button checked the cells become mouse
            ' cells with no action; otherwise they are keys with none. Both cases display as
            ' empty.
            For i = 0 To 8
                For j = 0 To 4
                    KeyVal(i, j) = 0
                Next j
            Next i

            For i = 0 To 8
                For j = 0 To 4
                    If RadioBtnMouseClicks.Checked Then
                        KeyControl(i, j) = Control_Mouse
                    End If
                Next j
            Next i


        End If


        ' Same closing steps as LoadDefault, so the test presets also reset both delay scroll
        ' bars.
        DisplayKeySettings()
        ContinuousKeyDelay = 200
        M5KeyInputTime = 2000
        DisplayContinuousDelay()
        DisplayM5KeyInputTime()

    End Sub

    ''' <summary>
    ''' Rewrites the text of the 45 switch cells from KeyControl and KeyVal. Each KeyVal must be a
    ''' valid index into the table its KeyControl selects. A key cell with a modifier reads, for
    ''' example, "Ctrl + A" for KeyControl 2 and KeyVal 65.
    ''' </summary>
    Private Sub DisplayKeySettings()
        Dim i As Integer, j As Integer

        For i = 0 To 8
            For j = 0 To 4
                ' Codes 0-4 are keys; 5 and anything above it are treated as mouse cells.
                If KeyControl(i, j) < Control_Mouse Then
                    If KeyControl(i, j) = Control_None Then
                        'no control keys
                        DataGridView1.Rows(i).Cells(j + 1).Value = KeyValStr(KeyVal(i, j))
                    Else
                        DataGridView1.Rows(i).Cells(j + 1).Value = KeyControlStr(KeyControl(i, j)) + " + " + KeyValStr(KeyVal(i, j))
                    End If
                ElseIf (KeyVal(i, j) <= MouseClick_DownMove) Then

                    DataGridView1.Rows(i).Cells(j + 1).Value = MouseClickStr(KeyVal(i, j))

                End If

                ' Any text containing the none label, alone or combined as in "Shift + なし", is
                ' blanked, so an unassigned cell shows empty.
                If (DataGridView1.Rows(i).Cells(j + 1).Value.ToString.IndexOf("なし") >= 0) Then
                    DataGridView1.Rows(i).Cells(j + 1).Value = ""
                End If
            Next j
        Next i

    End Sub

    ''' <summary>
    ''' Moves HScrollBar1 to ContinuousKeyDelay and shows the scroll bar's value in seconds with one
    ''' decimal. A value above 3100 leaves the scroll bar where it was, and the text then reflects
    ''' that old position.
    ''' </summary>
    Private Sub DisplayContinuousDelay()
        Dim tmpsng As Single, tmpint As Integer
        If ContinuousKeyDelay <= 3100 Then
            'display delay settings
            HScrollBar1.Value = ContinuousKeyDelay
        End If

        tmpint = HScrollBar1.Value
        ' VB's / divides in floating point, and the assignment back to Integer rounds half to
        ' even. So 200 gives 2, 250 gives 2 and 350 gives 4, and the later /10 turns these into
        ' 0.2, 0.2 and 0.4.
        tmpint = tmpint / 100
        tmpsng = tmpint
        tmpsng = tmpsng / 10

        TextContinuousKeyDelay.Text = tmpsng.ToString("F1")

    End Sub

    ''' <summary>
    ''' Same conversion as DisplayContinuousDelay, applied to M5KeyInputTime and HScrollBar2; 2000
    ''' shows as 2.0.
    ''' </summary>
    Private Sub DisplayM5KeyInputTime()
        Dim tmpsng As Single, tmpint As Integer
        If M5KeyInputTime <= 3100 Then
            'display delay settings
            HScrollBar2.Value = M5KeyInputTime
        End If

        tmpint = HScrollBar2.Value
        tmpint = tmpint / 100
        tmpsng = tmpint
        tmpsng = tmpsng / 10

        TextM5KeyInputTime.Text = tmpsng.ToString("F1")

    End Sub

    ''' <summary>
    ''' Each byte is formatted as two hexadecimal digits, so a month byte of 0x12 shows as 12 rather
    ''' than 18. The year gets a fixed "20" prefix.
    ''' </summary>
    Private Sub DisplayFwVersion()
        Label_Version.Text = "FW Version : " + String.Format("{0:X2}", FwVersion) +
                              "  BuildDate : 20" + String.Format("{0:X2}", BuildYear) + "-" + String.Format("{0:X2}", BuildMonth) + "-" + String.Format("{0:X2}", BuildDay)
    End Sub


    Private Sub WriteMessage(ByVal message As String)

        ' The whole Text is reassigned, so the log grows until Button1, a read or a save clears
        ' it.
        StatusTextbox.Text += message + vbCrLf

    End Sub
    '***************************************************************************
    'End of WriteMessage
    '***************************************************************************
    Private Sub WriteMessage(ByVal message As String, ByVal linefeed As Boolean)

        ' Overload used for hex dumps; passing linefeed False lets later text continue on the same
        ' line.
        StatusTextbox.Text += message

        If linefeed = True Then
            StatusTextbox.Text += vbCrLf
        End If

    End Sub
    '***************************************************************************
    'End of WriteMessage
    '***************************************************************************

    Private Sub FrmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Runs on a normal close. BtnClose and the Exit menu item call DisconnectFromHID
        ' themselves, because End stops the process without raising FormClosed.
        DisconnectFromHID()

    End Sub

    '***************************************************************************
    'Subroutine OnPlugged
    '
    'Purpose: Display the VendorID, ProductID and the Serial number of the detected device, Send cmdEnableLEDs command.
    '         
    '***************************************************************************
    Public Sub OnPlugged(ByVal pHandle As Integer)
        ' Given 20 characters, the same length that is passed to hidGetVendorName below.
        Dim vName As String
        vName = "00000000000000000000"

        ' Only the device with this vendor and product ID changes the form; any other HID device
        ' plugged in is ignored.
        If hidGetVendorID(pHandle) = VendorID And hidGetProductID(pHandle) = ProductID Then
            ' Your device is detected
            hidGetVendorName(pHandle, vName, 20)
            Pictureoff.Visible = False
            Pictureon.Visible = True

            StatusLB2.ForeColor = System.Drawing.Color.Green

            USBDeviceDetected = True
            'We detected the device.
            StatusLB2.Text = "接続済"
            UsbconnectedState.Text = "接続済"
            ' A new connection marks the configuration as not read until ReadConfigurator succeeds
            ' again.
            ReadConfigOK = False

            Button_Save.Enabled = True

            ' Waits about 600 ms in total, pumping window messages in between, before the optional
            ' automatic read talks to the device.
            System.Threading.Thread.Sleep(300)
            System.Windows.Forms.Application.DoEvents()
            System.Threading.Thread.Sleep(300)
            System.Windows.Forms.Application.DoEvents()

            ' With auto-read on, a successful read replaces the edited tables and grid with the
            ' device's settings, so unsaved edits are discarded.
            If CheckBox_AutoRead.Checked Then
                If ReadConfigurator() Then
                    UpdateTabDisplay()
                End If
            End If

        End If

    End Sub
    '***************************************************************************
    'End of OnPlugged
    '***************************************************************************

    '***************************************************************************
    'Subroutine OnUnplugged
    'Purpose: Display the VendorID, ProductID and the Serial number of the detected device
    '***************************************************************************
    Public Sub OnUnplugged(ByVal pHandle As Integer)

        ' Other devices are ignored. For the matching one, read notification is switched off and
        ' the form returns to its disconnected look, which disables saving and blanks the version
        ' label.
        If hidGetVendorID(pHandle) = VendorID And hidGetProductID(pHandle) = ProductID Then
            ' Your device was detected
            hidSetReadNotify(hidGetHandle(VendorID, ProductID), False)
            Pictureoff.Visible = True
            Pictureon.Visible = False

            StatusLB2.ForeColor = System.Drawing.Color.Red

            USBDeviceDetected = False
            StatusLB2.Text = "未接続"
            UsbconnectedState.Text = "未接続"

            Label_Version.Text = "FW Version : " + "____" + "  BuildDate : " + "______________"
            ReadConfigOK = False
            Button_Save.Enabled = False
        End If

    End Sub

    '***************************************************************************
    'End of OnUnplugged
    '***************************************************************************
    '***************************************************************************
    'Public Sub OnChanged
    'Purpose: Be called by Timer event , this sub can do general checking
    '***************************************************************************

    Public Sub OnChanged()

        Dim pHandle As Integer

        ' **pHandle is a number assigned to a detected device by the DriverLib.dll (for C++ users: please notice that the DriverLib is written in pascal , 
        ' the calling convention is a little different than the C/C++ DLL)
        pHandle = hidGetHandle(VendorID, ProductID)

        ' Turned back on at every call; OnUnplugged is where it is turned off.
        hidSetReadNotify(pHandle, True)

        'If your device required periodically monitoring, you can call the function here 

    End Sub

    '***************************************************************************
    'End of OnChanged
    '***************************************************************************

    Public Sub OnRead(ByVal pHandle As Integer)

        ' The Sender informs a reading is necessary.
        ' The Sub Read at the module Lib is called.
        ' if the return value is 0, then Sender.Tag=0, it means the read attempt is failed.
        ' if the return value >0 then it means the read attempt is succeed.

        Dim i As Integer

        ' hidRead fills BufferIn from element 0, which holds the report number. Elements 1-64 are
        ' copied down one place, so BufRx(0) is the start code that UpdateParameter checks. On a
        ' failed read, BufRxLen and BufRx stay as they were.
        If hidRead(pHandle, BufferIn(0)) Then
            BufRxLen = 64                                                   ' 64 bytes excluding OutputReport byte
            For i = 1 To 64
                BufRx(i - 1) = BufferIn(i)
            Next
        End If


    End Sub
    '***************************************************************************
    'End of OnRead
    '***************************************************************************


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        StatusTextbox.Clear()

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' Shows the current local time in the status bar on each tick.
        StatusLB3.Text = Now.ToString

    End Sub

    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click

        ' Only Yes exits; No and Cancel both leave the form open. The HID connection is closed
        ' first because End ends the process at once.
        If MessageBox.Show("終了してもよろしいですか？", "終了", MessageBoxButtons.YesNoCancel) = Windows.Forms.DialogResult.Yes Then

            DisconnectFromHID()
            End

        End If

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click


        ' Exits without asking, closing the HID connection first for the same reason as BtnClose.
        DisconnectFromHID()
        End

    End Sub

    ''' <summary>
    ''' Accepts BufRx only if it starts with 0xFE and its command high nibble is 0x10; the low
    ''' nibble picks the 60-byte block. A reply with BufRx(2) = 0x11 and length 44 copies
    ''' BufRx(3..46) into mKeybdCfgBuf(60..103). The block number and length must keep the copy
    ''' within the 104-byte buffer.
    ''' </summary>
    Private Function UpdateParameter() As Boolean
        Dim len, i As Integer


        If BufRx(0) = &HFE And (BufRx(2) And &HF0) = SYS_CMD_KEYCFG Then
            i = BufRx(2) And &HF
            i = i * 60
            For len = 0 To BufRx(1) - 1
                mKeybdCfgBuf(i + len) = BufRx(3 + len)
            Next len
            UpdateParameter = True
        Else
            UpdateParameter = False
        End If

    End Function


    '***************************************************************************
    'Function ReadParameter
    'It calls Library HidOutput Function to Send Output Report to the Windows Driver
    '***************************************************************************

    Private Function ReadParameter(ByVal cmd As Byte) As Boolean
        ' Sends a zero-length request frame for block cmd, waits 100 ms, and parses whatever
        ' report OnRead stored in the meantime. Returns True only when a report arrived and
        ' UpdateParameter accepted it. With no device or no report, it returns the function's
        ' default False.
        Dim chksum As Integer, msg As String, i As Integer

        msg = ""

        If USBDeviceDetected = True Then              'Exits procedure if no device is present.

            BufferOut(0) = &H0             'The first byte is the report number
            BufferOut(1) = &HFE            'Start code
            BufferOut(2) = &H0             'Len
            BufferOut(3) = cmd             'Cmd = Read KeybdCfg
            ' The checksum is the low byte of start code + length + command. For cmd 0x10 that is
            ' 0xFE + 0x00 + 0x10 = 0x10E, sent as 0x0E.
            chksum = BufferOut(1)
            chksum += BufferOut(2)
            chksum += BufferOut(3)

            chksum = chksum And &HFF
            BufferOut(4) = CByte(chksum)       'ChkSum

            BufferOut(5) = &H0             'len

            BufferOut(6) = &H0             'len
            BufferOut(7) = &H0             'cmd

            BufferOut(6) = &H0             'msg(0)

            ' Reset before sending, so a nonzero value after the wait means OnRead stored a report
            ' during it.
            BufRxLen = 0
            hidWriteEx(VendorID, ProductID, BufferOut(0))

            ' A report that arrives after this wait is not seen by this call, and the block counts
            ' as failed.
            System.Threading.Thread.Sleep(100)
            System.Windows.Forms.Application.DoEvents()

            If BufRxLen > 0 Then
                For i = 0 To BufRxLen - 1
                    ' A hex dump of all 64 received bytes goes to the status log before parsing.
                    msg += String.Format("{0:X2} ", BufRx(i))

                Next
                WriteMessage(msg, True)
                ReadParameter = UpdateParameter()

            End If


        End If

    End Function

    Private Function ReadConfigurator() As Boolean
        ' Reads blocks 0 and 1 in order into mKeybdCfgBuf. Returns True and sets ReadConfigOK only
        ' when both blocks were accepted. Otherwise it returns the default False, and any block
        ' that did arrive stays copied in the buffer.
        Dim i As Integer
        Dim DevNotReadyCounter As Long = 0


        If USBDeviceDetected = True Then              'Exits procedure if no device is present.


            StatusLB2.ForeColor = System.Drawing.Color.Green
            StatusLB2.Text = "本体から読み込み中..."
            ' Progress starts at 30 and rises by 30 per block, reaching 90 before the final 100.
            ToolStripProgressBar1.Value = 30
            StatusTextbox.Clear()

            WriteMessage("本体から読み込み中...", True)
            System.Windows.Forms.Application.DoEvents()
            System.Threading.Thread.Sleep(100)


            For i = 0 To 1
                ' SYS_CMD_KEYCFG + i gives 0x10 and then 0x11, which UpdateParameter maps to
                ' buffer offsets 0 and 60.
                If ReadParameter(SYS_CMD_KEYCFG + i) = False Then
                    DevNotReadyCounter += 1
                End If
                ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 30

                System.Windows.Forms.Application.DoEvents()
                System.Threading.Thread.Sleep(200)
            Next


            ToolStripProgressBar1.Value = 100
            System.Windows.Forms.Application.DoEvents()
            System.Threading.Thread.Sleep(500)

            If DevNotReadyCounter = 0 Then
                StatusLB2.Text = "本体から読み込み完了。"
                ReadConfigOK = True
                ReadConfigurator = True
            Else
                StatusLB2.ForeColor = System.Drawing.Color.Red
                StatusLB2.Text = "本体から読み込み失敗。"
            End If

            System.Windows.Forms.Application.DoEvents()
            ' Leaves the result text visible for 1.2 s before clearing the progress bar; the UI
            ' thread is blocked during the sleep.
            System.Threading.Thread.Sleep(1200)
            ToolStripProgressBar1.Value = 0

        End If

    End Function

    ''' <summary>
    ''' Sends one block as report 0: 0xFE, len, cmd, len payload bytes, then a checksum. pbuf must
    ''' hold at least len bytes. It returns False when the driver could not send it, and True
    ''' otherwise, whether or not the device answered.
    ''' </summary>
    Private Function WriteParameter(ByVal cmd As Byte, ByVal pbuf As Byte(), ByVal len As Byte) As Boolean
        ' For len 60, the payload fills BufferOut(4..63) and the checksum of BufferOut(1..63) goes
        ' into BufferOut(64).
        Dim i As Integer, chksum As Integer, msg As String

        msg = ""

        BufferOut(0) = &H0             'The first byte is the report number
        BufferOut(1) = &HFE            'Start code
        BufferOut(2) = len             'Len
        BufferOut(3) = cmd             'Cmd = Write KeybdCfg

        ' pbuf must hold len bytes, and len must not exceed 61, or the checksum index runs past
        ' BufferOut's last element, 65.
        For i = 0 To len - 1
            BufferOut(4 + i) = pbuf(i)
        Next i

        chksum = 0
        For i = 1 To len + 3
            chksum = chksum + BufferOut(i)
        Next i
        chksum = chksum And &HFF
        BufferOut(len + 4) = CByte(chksum)       'ChkSum

        ' Clearing it here discards any report still held from an earlier read; this function
        ' neither waits for nor inspects a reply.
        BufRxLen = 0
        WriteParameter = hidWriteEx(VendorID, ProductID, BufferOut(0))

        ' Logs the exact frame sent, including the report byte and checksum: len + 5 bytes.
        For i = 0 To len + 4
            msg += String.Format("{0:X2} ", BufferOut(i))
        Next i

        WriteMessage(msg, True)
        Application.DoEvents()
        System.Threading.Thread.Sleep(100)

    End Function

    Private Sub Button_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Save.Click

        ' Packs the current editor state into mKeybdCfgBuf and writes it as block 0 (bytes 0-59)
        ' and block 1 (bytes 60-103). Only a refusal from the driver counts as a failure.
        Dim i As Integer, j As UInt16, Rest As Byte, idx As Byte
        Dim DevNotReadyCounter As Long
        Dim ParamErrorCounter As Long
        ' 65 bytes, enough for a 60-byte block; only the first Rest bytes are sent.
        Dim pBuf(64) As Byte

        DevNotReadyCounter = 0
        ParamErrorCounter = 0


        If MessageBox.Show("現在表示中のスイッチ出力設定を本体に保存しますか？", "本体に保存", MessageBoxButtons.YesNoCancel) = Windows.Forms.DialogResult.Yes Then
            If USBDeviceDetected = True Then

                ' Copies the scroll-bar values into the delay fields and serializes everything
                ' before any block is sent, so both blocks come from the same snapshot.
                UpdateConfig()
                StatusLB2.ForeColor = System.Drawing.Color.Green
                StatusLB2.Text = "本体に保存中..."
                ToolStripProgressBar1.Value = 30
                System.Threading.Thread.Sleep(100)
                Application.DoEvents()

                System.Threading.Thread.Sleep(100)
                StatusTextbox.Clear()

                ' idx 0 sends 60 bytes from offset 0. idx 1 sends UBound 103 - 60 + 1 = 44 bytes
                ' from offset 60. Together the two blocks cover the whole buffer.
                For idx = 0 To 1
                    j = idx
                    j = j * 60

                    If idx = 1 Then
                        Rest = UBound(mKeybdCfgBuf) - j + 1        ' mod
                    Else
                        Rest = 60            ' mod
                    End If

                    For i = 0 To Rest - 1
                        pBuf(i) = mKeybdCfgBuf(j + i)
                    Next i

                    ' Command 0x10 or 0x11 tells the device which block this is, the same
                    ' numbering ReadParameter uses.
                    If WriteParameter(SYS_CMD_KEYCFG + idx, pBuf, Rest) = False Then
                        DevNotReadyCounter += 1
                    End If

                    ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 30

                    Application.DoEvents()
                    System.Threading.Thread.Sleep(200)
                Next

                ToolStripProgressBar1.Value = 100
                Application.DoEvents()
                System.Threading.Thread.Sleep(500)

                If (DevNotReadyCounter = 0 And ParamErrorCounter = 0) Then
                    StatusLB2.Text = "本体に保存完了。"
                ElseIf ParamErrorCounter > 0 Then
                    StatusLB2.ForeColor = System.Drawing.Color.Red
                    StatusLB2.Text = "パラメーターエラー"
                Else
                    StatusLB2.ForeColor = System.Drawing.Color.Red
                    StatusLB2.Text = "本体に保存失敗。"
                End If

                Application.DoEvents()
                System.Threading.Thread.Sleep(1200)
                ToolStripProgressBar1.Value = 0


                ' Removes the highlight after saving; g_RowIndex and g_ColumnIndex keep their
                ' values.
                DataGridView1.ClearSelection()
            End If
        End If

    End Sub

    Private Sub BtnUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUpload.Click

        ' After confirmation, a successful full read replaces the tables and grid. A failed read
        ' leaves the editor unchanged, even if one block was already copied into the buffer.
        If MessageBox.Show("本体からスイッチ出力設定を読み込みますか？", "本体から読み込み", MessageBoxButtons.YesNoCancel) = Windows.Forms.DialogResult.Yes Then

            If ReadConfigurator() Then
                UpdateTabDisplay()
            End If


        End If


    End Sub

    Private Sub UpdateTabDisplay()

        ' Unpacks the buffer into the tables first, because the display steps that follow draw the
        ' grid, both scroll bars and the version label from those tables.
        BytesToConfig()

        DisplayKeySettings()
        DataGridView1.ClearSelection()

        DisplayContinuousDelay()
        DisplayM5KeyInputTime()
        DisplayFwVersion()

    End Sub

    Private Function UpdateConfig() As Boolean

        ' Takes the two delays from the scroll bars, then packs everything into the buffer; the
        ' result is always True.
        ContinuousKeyDelay = HScrollBar1.Value
        M5KeyInputTime = HScrollBar2.Value

        ConfigToBytes()

        UpdateConfig = True

    End Function

    '************************************************************************************************************************

    <Runtime.InteropServices.StructLayout(Runtime.InteropServices.LayoutKind.Explicit)>
    Private Structure B2U16Bit
        ''' <summary>
        ''' d0 and d1 overlap Value's two bytes. On little-endian hardware d0 is the low byte, so
        ''' Value 2000 (0x07D0) splits into d0 = 0xD0 and d1 = 0x07.
        ''' </summary>
        <Runtime.InteropServices.FieldOffset(0)> Public d0 As Byte         ' 1B
        <Runtime.InteropServices.FieldOffset(1)> Public d1 As Byte         ' 1B
        <Runtime.InteropServices.FieldOffset(0)> Public Value As UInt16             ' 2B
    End Structure

    <Runtime.InteropServices.StructLayout(Runtime.InteropServices.LayoutKind.Explicit)>
    Private Structure B2U32Bit
        ''' <summary>
        ''' Same overlay for four bytes; on little-endian hardware d0 is the lowest byte.
        ''' </summary>
        <Runtime.InteropServices.FieldOffset(0)> Public d0 As Byte         ' 1B
        <Runtime.InteropServices.FieldOffset(1)> Public d1 As Byte         ' 1B
        <Runtime.InteropServices.FieldOffset(2)> Public d2 As Byte         ' 1B
        <Runtime.InteropServices.FieldOffset(3)> Public d3 As Byte         ' 1B
        <Runtime.InteropServices.FieldOffset(0)> Public Value As UInt32             ' 4B
    End Structure

    '************************************************************************************************************************

    Private Sub BytesToConfig()
        Dim i As Integer, j As Integer
        ' idx walks the buffer in the layout ConfigToBytes writes: per row, five modifiers then
        ' five values. Row 2's modifiers are bytes 20-24 and its values bytes 25-29. After 90
        ' bytes come the three 16-bit delays and four version bytes, ending at byte 99.
        Dim idx As Integer = 0
        Dim U16Bit As B2U16Bit


        For i = 0 To 8
            For j = 0 To 4
                KeyControl(i, j) = mKeybdCfgBuf(idx)
                idx += 1
            Next j

            For j = 0 To 4
                KeyVal(i, j) = mKeybdCfgBuf(idx)
                idx += 1
            Next j
        Next i


        ' Bytes 90 and 91 rebuild ContinuousKeyDelay low byte first, so 0xC8 followed by 0x00
        ' gives 200.
        U16Bit.d0 = mKeybdCfgBuf(idx)
        idx += 1
        U16Bit.d1 = mKeybdCfgBuf(idx)
        ContinuousKeyDelay = U16Bit.Value
        idx += 1


        U16Bit.d0 = mKeybdCfgBuf(idx)
        idx += 1
        U16Bit.d1 = mKeybdCfgBuf(idx)
        M5KeyInputTime = U16Bit.Value
        idx += 1

        U16Bit.d0 = mKeybdCfgBuf(idx)
        idx += 1
        U16Bit.d1 = mKeybdCfgBuf(idx)
        LongKeyStartDelay = U16Bit.Value
        idx += 1

        ' Bytes 96-99, which DisplayFwVersion shows in hexadecimal.
        FwVersion = mKeybdCfgBuf(idx)
        idx += 1
        BuildYear = mKeybdCfgBuf(idx)
        idx += 1
        BuildMonth = mKeybdCfgBuf(idx)
        idx += 1
        BuildDay = mKeybdCfgBuf(idx)


    End Sub

    Private Sub ConfigToBytes()
        Dim i As Integer, j As Integer
        ' Inverse of BytesToConfig over bytes 0-99; bytes 100-103 are not touched. Each table
        ' entry must fit in a byte (0-255) and each delay in a UInt16, or the implicit conversion
        ' raises an OverflowException.
        Dim idx As Integer = 0
        Dim U16Bit As B2U16Bit


        For i = 0 To 8
            For j = 0 To 4
                mKeybdCfgBuf(idx) = KeyControl(i, j)
                idx += 1
            Next j

            For j = 0 To 4
                mKeybdCfgBuf(idx) = KeyVal(i, j)
                idx += 1
            Next j
        Next i


        ' ContinuousKeyDelay 200 is written as 0xC8 at byte 90 and 0x00 at byte 91.
        U16Bit.Value = ContinuousKeyDelay
        mKeybdCfgBuf(idx) = U16Bit.d0
        idx += 1
        mKeybdCfgBuf(idx) = U16Bit.d1


        ' Here idx is incremented before each write, so it points at the last byte written;
        ' BytesToConfig increments after. Both end at byte 99.
        U16Bit.Value = M5KeyInputTime
        idx += 1
        mKeybdCfgBuf(idx) = U16Bit.d0
        idx += 1
        mKeybdCfgBuf(idx) = U16Bit.d1

        U16Bit.Value = LongKeyStartDelay
        idx += 1
        mKeybdCfgBuf(idx) = U16Bit.d0
        idx += 1
        mKeybdCfgBuf(idx) = U16Bit.d1

        idx += 1
        mKeybdCfgBuf(idx) = FwVersion

        idx += 1
        mKeybdCfgBuf(idx) = BuildYear
        idx += 1
        mKeybdCfgBuf(idx) = BuildMonth
        idx += 1
        mKeybdCfgBuf(idx) = BuildDay

    End Sub


    Public Sub StringToByteFixLen(ByVal strIn As String, ByRef bytOut() As Byte)
        ' Fills every element of bytOut: first the string's characters as Asc codes, cut off at
        ' the array's length, then zeros. "AB" into an array with UBound 3 gives 65, 66, 0, 0.
        Dim i As Long
        Dim UB As Long = UBound(bytOut)
        Dim StrLength As Long = Len(strIn)

        For i = 0 To UB
            If i < StrLength Then
                bytOut(i) = Asc(Mid$(strIn, i + 1, 1))
            Else
                bytOut(i) = 0
            End If
        Next
    End Sub

    Public Sub StringToByte(ByVal strIn As String, ByRef bytOut() As Byte)
        ' ReDim with upper bound StrLength makes one more element than there are characters, and
        ' ReDim without Preserve zeroes it. The result therefore ends in a 0: "AB" gives 65, 66,
        ' 0, and an empty string gives a single 0.
        Dim i As Long
        Dim StrLength As Long = Len(strIn)

        ReDim bytOut(StrLength)

        For i = 0 To StrLength - 1
            bytOut(i) = Asc(Mid$(strIn, i + 1, 1))
        Next
    End Sub

    Public Function ByteToString(ByRef bytIn() As Byte) As String
        ' Stops at the first zero byte, which reverses StringToByte; an array with no zero is read
        ' to its end.
        Dim i As Long
        Dim strOut As String = ""

        For i = 0 To UBound(bytIn)
            If bytIn(i) = 0 Then Exit For
            strOut = strOut & Chr(bytIn(i))
        Next
        Return strOut
    End Function


    Private Sub TextBoxWirelessDevID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Accepts only hexadecimal digits in either case and Backspace. Any other key is marked
        ' handled, so the TextBox does not insert it.
        Dim IsValid As Boolean = False

        If Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(Keys.Back) Then
            IsValid = True
        ElseIf e.KeyChar >= "A" And e.KeyChar <= "F" Then
            IsValid = True
        ElseIf e.KeyChar >= "a" And e.KeyChar <= "f" Then
            IsValid = True
        End If

        ' 处理事件，判断是否要将按键的值添加到文本
        e.Handled = Not IsValid

    End Sub


    Private Sub DataGridView1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        ' Column 0 holds the mode label and is ignored, so entering it keeps the previous switch
        ' as the edit target. Grid column j maps to switch j - 1.
        Dim i As Integer, j As Integer


        i = Me.DataGridView1.CurrentRow.Index
        j = Me.DataGridView1.CurrentCell.ColumnIndex

        If j > 0 Then

            g_ColumnIndex = j - 1
            g_RowIndex = i

            DisplayCurrentKeySetting()

        End If
    End Sub

    Private Sub DisplayCurrentKeySetting()
        ' Loads the editor controls from the cell at g_RowIndex, g_ColumnIndex. Row 6 with switch
        ' index 2 gives i = 7 and the label "Mode: 5  3 Clicks, SW: 3".
        Dim i As Integer

        i = g_RowIndex + 1

        If i >= 5 Then
            Label_ModeSw.Text = "Mode: 5 " + " " + (i - 4).ToString + " Clicks, SW: " + (g_ColumnIndex + 1).ToString
        Else
            Label_ModeSw.Text = "Mode: " + i.ToString + ", SW: " + (g_ColumnIndex + 1).ToString
        End If

        If (KeyControl(g_RowIndex, g_ColumnIndex) < Control_Mouse) Then

            RadioBtnMouseClicks.Checked = False
            RadioBtnIsKeys.Checked = True


            ' KeyIndexToComboBoxIndex returns -1 when the combo has no item with that text, and
            ' that leaves the combo without a selection.
            ComboBoxKeyControl.SelectedIndex = KeyIndexToComboBoxIndex(KeyControl(g_RowIndex, g_ColumnIndex), KeyControlStr, ComboBoxKeyControl)
            ComboBoxKeys.SelectedIndex = KeyIndexToComboBoxIndex(KeyVal(g_RowIndex, g_ColumnIndex), KeyValStr, ComboBoxKeys)


        Else

            RadioBtnIsKeys.Checked = False
            RadioBtnMouseClicks.Checked = True

            ' The key combos go back to their first items, and Btn_Apply applies those at once if
            ' the user then clicks RadioBtnIsKeys.
            ComboBoxKeyControl.SelectedIndex = 0
            ComboBoxKeys.SelectedIndex = 0

            ' Codes above 10 have no MouseClickStr entry, so the first item is selected instead.
            If KeyVal(g_RowIndex, g_ColumnIndex) <= MouseClick_DownMove Then
                ComboBoxMouseClick.SelectedIndex = KeyIndexToComboBoxIndex(KeyVal(g_RowIndex, g_ColumnIndex), MouseClickStr, ComboBoxMouseClick)
            Else
                ComboBoxMouseClick.SelectedIndex = 0
            End If
        End If

    End Sub


    Private Sub HScrollBar1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar1.Scroll
        ' Updates only the text. ContinuousKeyDelay itself is taken from the scroll bar later, by
        ' UpdateConfig when saving.
        Dim tmpint As Integer
        Dim tmpsng As Single

        'display delay settings
        tmpint = HScrollBar1.Value
        tmpint = tmpint / 100
        tmpsng = tmpint
        tmpsng = tmpsng / 10

        TextContinuousKeyDelay.Text = tmpsng.ToString("F1")

    End Sub

    ''' <summary>
    ''' Bound to the Apply button and to SelectionChangeCommitted and Click, which fire on user
    ''' action. Every user choice is written straight into KeyControl and KeyVal for the cell at
    ''' g_RowIndex, g_ColumnIndex. When DisplayCurrentKeySetting sets these controls in code, none
    ''' of these events fire, so nothing is written back.
    ''' </summary>
    Private Sub Btn_Apply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Apply.Click, ComboBoxMouseClick.SelectionChangeCommitted, ComboBoxKeys.SelectionChangeCommitted, ComboBoxKeyControl.SelectionChangeCommitted, RadioBtnIsKeys.Click, RadioBtnMouseClicks.Click
        'Apply , 应用于当前所在对话框

        If RadioBtnIsKeys.Checked Then
            ' Combo positions are turned into code-table indices through their text. Choosing
            ' "Enter" stores 10, the first match in KeyValStr.
            ' A combo with no selection, such as the key of "Alt + F", leaves its part of the cell
            ' as it is.
            If ComboBoxKeys.SelectedIndex >= 0 Then KeyVal(g_RowIndex, g_ColumnIndex) = ComboBoxIndexToKeyIndex(ComboBoxKeys.SelectedIndex, KeyValStr, ComboBoxKeys)
            ' Storing a modifier replaces Control_Mouse, which turns a former mouse cell back into
            ' a key cell.
            If ComboBoxKeyControl.SelectedIndex >= 0 Then KeyControl(g_RowIndex, g_ColumnIndex) = ComboBoxIndexToKeyIndex(ComboBoxKeyControl.SelectedIndex, KeyControlStr, ComboBoxKeyControl)
        ElseIf ComboBoxMouseClick.SelectedIndex >= 0 Then
            KeyVal(g_RowIndex, g_ColumnIndex) = ComboBoxIndexToKeyIndex(ComboBoxMouseClick.SelectedIndex, MouseClickStr, ComboBoxMouseClick)
            ' Marking the cell Control_Mouse is what makes its KeyVal read as a MouseClickStr
            ' index.
            KeyControl(g_RowIndex, g_ColumnIndex) = Control_Mouse
        End If

        DisplayKeySettings()
        DataGridView1.ClearSelection()
        ' Re-highlights the edited cell after the redraw. CurrentCell does not change, so
        ' CellEnter does not fire again.
        DataGridView1.Rows(g_RowIndex).Cells(g_ColumnIndex + 1).Selected = True

    End Sub

    Private Sub Btn_LoadDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_LoadDefault.Click
        ' Only Yes restores the defaults. This changes the form's tables only; the device is not
        ' written until the user saves.
        If MessageBox.Show("現在表示中のスイッチ出力設定を初期設定に戻しますか？", "初期設定に戻す", MessageBoxButtons.YesNoCancel) = Windows.Forms.DialogResult.Yes Then
            LoadDefault()
            DataGridView1.ClearSelection()
        End If
    End Sub

    ''' <summary>
    ''' The key combos are enabled only in key mode and the mouse combo only in mouse mode.
    ''' </summary>
    Private Sub RadioBtnIsKeys_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioBtnIsKeys.CheckedChanged
        If RadioBtnIsKeys.Checked Then
            ComboBoxKeyControl.Enabled = True
            ComboBoxKeys.Enabled = True
            ComboBoxMouseClick.Enabled = False
        Else
            ComboBoxKeyControl.Enabled = False
            ComboBoxKeys.Enabled = False
            ComboBoxMouseClick.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Mirror of RadioBtnIsKeys_CheckedChanged, so the enabled states agree whichever button raises
    ''' its event last.
    ''' </summary>
    Private Sub RadioBtnMouseClicks_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioBtnMouseClicks.CheckedChanged

        If RadioBtnMouseClicks.Checked Then
            ComboBoxKeyControl.Enabled = False
            ComboBoxKeys.Enabled = False
            ComboBoxMouseClick.Enabled = True
        Else
            ComboBoxKeyControl.Enabled = True
            ComboBoxKeys.Enabled = True
            ComboBoxMouseClick.Enabled = False
        End If

    End Sub

    Private Sub ヘルプHToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ヘルプHToolStripMenuItem1.Click
        ' Opens the file through the shell's associated program, resolved against the current
        ' working directory.
        Process.Start("readme.pdf")
    End Sub

    Private Sub バージョン情報AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles バージョン情報AToolStripMenuItem.Click
        ' ShowDialog blocks until the dialog closes. Disposing the default instance makes the next
        ' access create a fresh form.
        SwitchConfig.ShowDialog()
        SwitchConfig.Dispose()
    End Sub

    Private Function KeyIndexToComboBoxIndex(ByVal Value As Integer, ByVal StrList() As String, ByVal ComboBox As ComboBox) As Integer
        ' Maps a code to a combo position by its text, so the combo's item order may differ from
        ' the table's. Value must be a valid index into StrList, and a text the combo lacks gives
        ' -1.
        Return ComboBox.Items.IndexOf(StrList(Value))
    End Function


    Private Function ComboBoxIndexToKeyIndex(ByVal Index As Integer, ByVal StrList() As String, ByVal ComboBox As ComboBox) As Integer
        ' Reverse lookup: the text of item Index is searched in StrList from the start. It returns
        ' the first equal entry's position, or 0 when nothing matches. Index must be a valid item
        ' position; if that item reads "Tab", the result is 9.
        Dim i As Integer
        Dim ChangeKeyValStr As String = ComboBox.Items(Index)
        Dim KeyIndex As Integer = 0

        For i = 0 To StrList.Length - 1
            If StrList(i).Equals(ChangeKeyValStr) Then
                KeyIndex = i
                Exit For
            End If

        Next

        Return KeyIndex
    End Function

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub 社内テストToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 社内テストToolStripMenuItem.Click

        ' When the item is checked, shows the test panel in a taller, resizable window; when
        ' unchecked, it restores the fixed 590-pixel layout.
        If 社内テストToolStripMenuItem.Checked Then
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
            Me.Height = 670
            Me.TestToolPanel.Visible = True
        Else
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Fixed3D
            Me.Height = 590
            Me.TestToolPanel.Visible = False
        End If

    End Sub

    Private Sub DefaultTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultTest.Click
        ' Asks first, then applies the preset selected in the test panel. Like LoadDefault, it
        ' changes only the form.
        If MessageBox.Show("テスト：現在表示中のスイッチ出力設定を初期設定値にしますか？", "初期設定に戻す", MessageBoxButtons.YesNoCancel) = Windows.Forms.DialogResult.Yes Then
            LoadDefault2Test()
            DataGridView1.ClearSelection()
        End If
    End Sub

    Private Sub HScrollBar2_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar2.Scroll
        ' Same display rule as HScrollBar1_Scroll, for the second scroll bar; UpdateConfig later
        ' takes M5KeyInputTime from it.
        Dim tmpint As Integer
        Dim tmpsng As Single

        'display delay settings
        tmpint = HScrollBar2.Value
        tmpint = tmpint / 100
        tmpsng = tmpint
        tmpsng = tmpsng / 10

        TextM5KeyInputTime.Text = tmpsng.ToString("F1")
    End Sub

    Private Sub UsbconnectedState_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsbconnectedState.Click

        ' Static locals keep their counts for the life of the form and are never reset. Clicks are
        ' counted by the label's current text. The test menu item appears once the label has had
        ' at least ten clicks while showing the disconnected text and ten otherwise, in any order.
        Static Connect As Integer = 0
        Static DisConnect As Integer = 0

        If UsbconnectedState.Text = "未接続" Then
            Connect += 1
        Else
            DisConnect += 1
        End If

        If Connect > 9 And DisConnect > 9 Then
            社内テストToolStripMenuItem.Visible = True
        End If

    End Sub
End Class
