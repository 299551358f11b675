' Stand-in for the ASCOM platform's profile: values live in the registry key
' HKEY_CURRENT_USER\Software\ASCOM\<DeviceTypeV> Drivers\<DriverID> (under Mono, files in $HOME/.mono/registry).

Namespace ASCOM.Helper

    Public Class Profile
        Public Property DeviceTypeV As String = "Telescope"

        Private Function DriverKey(ByVal DriverID As String) As String
            ' Keys sit under the current user's part of the registry in this stub, whereas the
            ' ASCOM platform keeps one machine-wide profile, so settings written here are per
            ' user.
            Return "Software\ASCOM\" & DeviceTypeV & " Drivers\" & DriverID
        End Function

        Public Function IsRegistered(ByVal DriverID As String) As Boolean
            Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(DriverKey(DriverID))
                Return key IsNot Nothing
            End Using
        End Function

        Public Sub Register(ByVal DriverID As String, ByVal DescriptiveName As String)
            Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(DriverKey(DriverID))
                key.SetValue("", DescriptiveName)
            End Using
        End Sub

        Public Function GetValue(ByVal DriverID As String, ByVal Name As String) As String
            Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(DriverKey(DriverID))
                If key Is Nothing Then Return ""
                Return CStr(key.GetValue(Name, ""))
            End Using
        End Function

        Public Sub WriteValue(ByVal DriverID As String, ByVal Name As String, ByVal Value As String)
            Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(DriverKey(DriverID))
                key.SetValue(Name, Value)
            End Using
        End Sub

        Public Sub CreateSubKey(ByVal DriverID As String, ByVal SubKey As String)
            Registry.CurrentUser.CreateSubKey(DriverKey(DriverID) & "\" & SubKey).Close()
        End Sub
    End Class

End Namespace
