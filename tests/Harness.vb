<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test gets a hub folder and a profile of its own, shows the real main window and drives it
''' through its own controls; modal windows are answered from a timer while they are open.
''' </summary>
Public MustInherit Class WindowTest
    Implements IDisposable

    Protected Const ProfileKey As String = "Software\ASCOM\Focuser Drivers\MHP.Focuser"
    Protected ReadOnly HubFolder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Protected ReadOnly HubFile As String = Path.Combine(HubFolder, "12BF_FF03")
    Protected Window As main_frm

    Public Sub New()
        Directory.CreateDirectory(HubFolder)
        Environment.SetEnvironmentVariable("HID_DEVICES", HubFolder)
        Registry.CurrentUser.DeleteSubKeyTree(ProfileKey, False)
    End Sub

    Protected Sub Start()
        Window = New main_frm
        Window.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>Attaches the hub, starts and connects, then forgets what connecting sent.</summary>
    Protected Sub StartConnected()
        File.WriteAllText(HubFile, "")
        Start()
        Window.btnConnect.PerformClick()
        File.WriteAllText(HubFile, "")
    End Sub

    ''' <summary>The reports the hub received: report ID, command and three argument bytes.</summary>
    Protected Function Sent() As String()
        Return File.ReadAllLines(HubFile).Select(Function(l) l.Substring(0, 14)).ToArray()
    End Function

    Protected Function Stored(ByVal name As String) As String
        Return Registry.CurrentUser.OpenSubKey(ProfileKey).GetValue(name)
    End Function

    Protected Sub Store(ByVal name As String, ByVal value As String)
        Registry.CurrentUser.CreateSubKey(ProfileKey).SetValue(name, value)
    End Sub

    Protected Shared Sub Raise(ByVal c As Control, ByVal method As String, ByVal args As EventArgs)
        c.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {args})
    End Sub

    ''' <summary>Presses and releases a button with the mouse.</summary>
    Protected Shared Sub Press(ByVal c As Control)
        Dim args As New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)
        Raise(c, "OnMouseDown", args)
        Raise(c, "OnMouseUp", args)
    End Sub

    Friend Shared Sub WaitFor(ByVal condition As Func(Of Boolean), ByVal seconds As Integer)
        Dim until As Date = Now.AddSeconds(seconds)
        While Not condition() AndAlso Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>Runs action, which opens a modal window; answer gets that window and closes it.</summary>
    Friend Shared Sub WithModal(ByVal action As Action, ByVal answer As Action(Of Form))
        Dim before As Form() = Application.OpenForms.Cast(Of Form)().ToArray()
        Using t As New Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       If Not before.Contains(f) AndAlso f.Visible Then
                                           t.Stop()
                                           answer(f)
                                           Exit Sub
                                       End If
                                   Next
                               End Sub
            t.Start()
            action()
        End Using
    End Sub

    ''' <summary>The text of the message box that action shows, closed at once; Nothing if none.</summary>
    Friend Shared Function MessageFrom(ByVal action As Action) As String
        Dim text As String = Nothing
        WithModal(action, Sub(f)
                              text = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
                              f.Close()
                          End Sub)
        Return text
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Window IsNot Nothing AndAlso Not Window.IsDisposed Then
            Window.Timer1.Enabled = False
            Window.Close()
        End If
        Directory.Delete(HubFolder, True)
    End Sub

End Class
