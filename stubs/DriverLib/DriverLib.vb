''' <summary>
''' Stand-in for DriverLib.dll, the USB HID driver library, and for the device behind it. The
''' device (vendor &amp;H26E8, product &amp;H6) keeps its 104-byte settings image in a file, named by
''' the DRIVERLIB_DEVICE environment variable or else device.bin in the program's folder. It is
''' plugged in while that file exists.
''' </summary>
Public Module DriverLib

    Public Const NOTIFY_PLUGGED As Integer = 1
    Public Const NOTIFY_UNPLUGGED As Integer = 2
    Public Const NOTIFY_CHANGED As Integer = 3
    Public Const NOTIFY_READ As Integer = 4

    ''' <summary>
    ''' Takes the place of the window message the real library posts for each event.
    ''' </summary>
    Public Delegate Sub HidNotify(ByVal pEvent As Integer, ByVal pHandle As Integer)

    Private Const VENDOR_ID As Integer = &H26E8
    Private Const PRODUCT_ID As Integer = &H6
    Private Const DEVICE_HANDLE As Integer = 1
    Private Const REPORT_SIZE As UInteger = 65                 ' 1 byte report number + 64 byte report
    Private Const BLOCK_SIZE As Integer = 60

    Private g_Lock As New Object
    Private g_Notify As HidNotify
    Private g_Timer As Threading.Timer
    Private g_DeviceFile As String
    Private g_Plugged As Boolean
    Private g_ReadNotify As Boolean
    Private g_InputReports As New Queue(Of Byte())

    ''' <summary>
    ''' Starts watching for the device. An event for a device already present is raised at once.
    ''' </summary>
    Public Function hidConnect(ByVal pNotify As HidNotify) As Boolean
        g_DeviceFile = Environment.GetEnvironmentVariable("DRIVERLIB_DEVICE")
        If String.IsNullOrEmpty(g_DeviceFile) Then
            g_DeviceFile = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "device.bin")
        End If

        g_Plugged = False
        g_Notify = pNotify
        CheckDevice(Nothing)
        g_Timer = New Threading.Timer(AddressOf CheckDevice, Nothing, 250, 250)
        hidConnect = True
    End Function

    Public Sub hidDisconnect()
        If g_Timer IsNot Nothing Then
            g_Timer.Dispose()
        End If

        SyncLock g_Lock
            g_Notify = Nothing
            g_Plugged = False
        End SyncLock
    End Sub

    ''' <summary>
    ''' Raises changed before plugged, and unplugged before changed, when the file comes or goes.
    ''' A device that is plugged in again starts with read notification off.
    ''' </summary>
    Private Sub CheckDevice(ByVal state As Object)
        Dim Present As Boolean = File.Exists(g_DeviceFile)
        Dim Notify As HidNotify

        SyncLock g_Lock
            If g_Notify Is Nothing Or Present = g_Plugged Then Exit Sub
            g_Plugged = Present
            g_ReadNotify = False
            g_InputReports.Clear()
            Notify = g_Notify
        End SyncLock

        If Present Then
            Notify(NOTIFY_CHANGED, DEVICE_HANDLE)
            Notify(NOTIFY_PLUGGED, DEVICE_HANDLE)
        Else
            Notify(NOTIFY_UNPLUGGED, DEVICE_HANDLE)
            Notify(NOTIFY_CHANGED, DEVICE_HANDLE)
        End If
    End Sub

    ''' <summary>
    ''' Returns 0 when the device is not plugged in.
    ''' </summary>
    Public Function hidGetHandle(ByVal pVendorID As Integer, ByVal pProductID As Integer) As Integer
        If g_Plugged And pVendorID = VENDOR_ID And pProductID = PRODUCT_ID Then
            Return DEVICE_HANDLE
        End If
        Return 0
    End Function

    Public Function hidGetVendorID(ByVal pHandle As Integer) As Integer
        If pHandle = DEVICE_HANDLE Then Return VENDOR_ID
        Return 0
    End Function

    Public Function hidGetProductID(ByVal pHandle As Integer) As Integer
        If pHandle = DEVICE_HANDLE Then Return PRODUCT_ID
        Return 0
    End Function

    Public Function hidGetVendorName(ByVal pHandle As Integer, ByRef pText As String, ByVal pLen As Integer) As Integer
        If pHandle <> DEVICE_HANDLE Then Return 0
        pText = Left("Sample Device", pLen)
        Return Len(pText)
    End Function

    Public Sub hidSetReadNotify(ByVal pHandle As Integer, ByVal pValue As Boolean)
        SyncLock g_Lock
            If pHandle = DEVICE_HANDLE And g_Plugged Then g_ReadNotify = pValue
        End SyncLock
    End Sub

    ''' <summary>
    ''' Copies the oldest input report, 65 bytes, to pData and the bytes after it.
    ''' </summary>
    Public Function hidRead(ByVal pHandle As Integer, ByRef pData As Byte) As Boolean
        Dim Report() As Byte

        SyncLock g_Lock
            If pHandle <> DEVICE_HANDLE Or g_InputReports.Count = 0 Then Return False
            Report = g_InputReports.Dequeue()
        End SyncLock

        Unsafe.CopyBlock(pData, Report(0), REPORT_SIZE)
        Return True
    End Function

    ''' <summary>
    ''' Sends the 65-byte output report that starts at pData to the device. Returns False when the
    ''' device is not plugged in or is unplugged while it writes.
    ''' </summary>
    Public Function hidWriteEx(ByVal pVendorID As Integer, ByVal pProductID As Integer, ByRef pData As Byte) As Boolean
        Dim Report(REPORT_SIZE - 1) As Byte

        If hidGetHandle(pVendorID, pProductID) = 0 Then Return False
        Unsafe.CopyBlock(Report(0), pData, REPORT_SIZE)
        Try
            DeviceReceive(Report)
        Catch ex As IOException
            Return False
        End Try
        Return True
    End Function

    '***************************************************************************
    'The device: a frame is FE len cmd payload checksum, after the report number.
    'A read request (len 0) for block cmd - &H10 is answered with that block of
    'the file; a write frame's payload is stored at block x 60 in the file.
    '***************************************************************************
    Private Sub DeviceReceive(ByVal Report() As Byte)
        Dim FrameLen As Integer = Report(2)
        Dim Offset As Integer = (Report(3) And &HF) * BLOCK_SIZE
        Dim Image() As Byte
        Dim Reply(REPORT_SIZE - 1) As Byte

        If Report(1) <> &HFE Or (Report(3) And &HF0) <> &H10 Then Exit Sub
        If Checksum(Report, FrameLen + 3) <> Report(FrameLen + 4) Then Exit Sub

        Image = File.ReadAllBytes(g_DeviceFile)
        If FrameLen > 0 Then
            Array.Copy(Report, 4, Image, Offset, FrameLen)
            File.WriteAllBytes(g_DeviceFile, Image)
            Exit Sub
        End If

        FrameLen = Math.Min(BLOCK_SIZE, Image.Length - Offset)
        Reply(1) = &HFE
        Reply(2) = FrameLen
        Reply(3) = Report(3)
        Array.Copy(Image, Offset, Reply, 4, FrameLen)
        Reply(FrameLen + 4) = Checksum(Reply, FrameLen + 3)

        SyncLock g_Lock
            If Not g_ReadNotify Then Exit Sub
            g_InputReports.Enqueue(Reply)
        End SyncLock
        g_Notify(NOTIFY_READ, DEVICE_HANDLE)
    End Sub

    ''' <summary>
    ''' The low byte of the sum of bytes 1 to LastIndex.
    ''' </summary>
    Private Function Checksum(ByVal Report() As Byte, ByVal LastIndex As Integer) As Byte
        Dim i As Integer, Sum As Integer = 0

        For i = 1 To LastIndex
            Sum += Report(i)
        Next i
        Return Sum And &HFF
    End Function

End Module
