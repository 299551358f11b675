' Stand-in for the HID library and the Mount Hub Pro hub itself (the real library needs Windows DLLs).
' The folder named by HID_DEVICES holds one file per attached device, named VVVV_PPPP (vendor and
' product ID in hex); each report written to a device while it is open is appended to its file as a
' line of hex bytes.

Namespace HidLibrary

    Public Class HidDevices
        Public Shared Function Enumerate(ByVal vendorId As Integer, ByVal productId As Integer) As HidDevice()
            Dim folder As String = Environment.GetEnvironmentVariable("HID_DEVICES")
            If String.IsNullOrEmpty(folder) OrElse Not Directory.Exists(folder) Then Return New HidDevice() {}
            Dim pattern As String = vendorId.ToString("X4") & "_" & productId.ToString("X4")
            Return Directory.GetFiles(folder, pattern).Select(Function(p) New HidDevice(p)).ToArray()
        End Function
    End Class

    Public Class HidDevice
        Private ReadOnly devicePath As String

        Public Sub New(ByVal path As String)
            devicePath = path
        End Sub

        Private isOpen As Boolean

        Public Sub Open()
            isOpen = True
        End Sub

        Public Sub Close()
            isOpen = False
        End Sub

        Public ReadOnly Property IsConnected As Boolean
            Get
                Return File.Exists(devicePath)
            End Get
        End Property

        Public Function Write(ByVal data As Byte()) As Boolean
            If Not isOpen OrElse Not IsConnected Then Return False
            File.AppendAllText(devicePath, String.Join(" ", data.Select(Function(b) b.ToString("X2"))) & vbLf)
            Return True
        End Function
    End Class

End Namespace
