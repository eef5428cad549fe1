Module ModuleHID

    Private g_HostForm As FrmMain

    ''' <summary>
    ''' Connects the form to DriverLib.dll. Each driver event is posted to the form, so it runs on
    ''' the form's own thread after the driver call that raised it has returned.
    ''' </summary>
    Public Function ConnectToHID(ByVal targetForm As FrmMain) As Boolean
        g_HostForm = targetForm
        ConnectToHID = hidConnect(AddressOf OnHIDEvent)
    End Function

    Public Sub DisconnectFromHID()
        hidDisconnect()
        g_HostForm = Nothing
    End Sub

    Private Sub OnHIDEvent(ByVal pEvent As Integer, ByVal pHandle As Integer)
        Dim HostForm As FrmMain = g_HostForm

        If HostForm Is Nothing Then Exit Sub

        Select Case pEvent
            Case NOTIFY_PLUGGED
                HostForm.BeginInvoke(New Action(Of Integer)(AddressOf HostForm.OnPlugged), pHandle)
            Case NOTIFY_UNPLUGGED
                HostForm.BeginInvoke(New Action(Of Integer)(AddressOf HostForm.OnUnplugged), pHandle)
            Case NOTIFY_CHANGED
                HostForm.BeginInvoke(New Action(AddressOf HostForm.OnChanged))
            Case NOTIFY_READ
                HostForm.BeginInvoke(New Action(Of Integer)(AddressOf HostForm.OnRead), pHandle)
        End Select
    End Sub

End Module
