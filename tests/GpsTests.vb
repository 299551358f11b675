''' <summary>
''' Reads from the GPS receiver stand-in that tests/run starts on the port named by GPS_PORT.
''' </summary>
Public Class GpsTests
    Implements IDisposable

    Private ReadOnly Dialog As New frmGPS

    <Fact>
    Public Sub UpdateListsSentencesAndPositionUntilClickedAgain()
        Dialog.Show()
        ' From here on, any access to the dialog's controls from another thread throws, so the
        ' readings must reach the dialog on its own thread for this test to pass; Dispose turns
        ' the check off again.
        Control.CheckForIllegalCrossThreadCalls = True
        Assert.Contains(Environment.GetEnvironmentVariable("GPS_PORT"), Dialog.cbPort.Items.Cast(Of String)())
        Dialog.cbPort.Text = Environment.GetEnvironmentVariable("GPS_PORT")

        Dialog.btn_Start.PerformClick()
        ' Polls for up to 15 seconds until a latitude has appeared and at least three sentences
        ' are listed.
        WindowTest.WaitFor(Function() Dialog.txt_Lat.Text <> "" AndAlso Dialog.ListBox1.Items.Count >= 3, 15)
        Assert.Equal("4916.45", Dialog.txt_Lat.Text)
        Assert.Equal("12311.12", Dialog.txt_Long.Text)
        Dim lines = Dialog.ListBox1.Items.Cast(Of String)().ToArray()
        Assert.All(lines, Sub(l) Assert.StartsWith("$GP", l))
        Assert.InRange(lines.Length, 3, 27)

        ' Stopped and started again once the first run has read what the port held and waits for
        ' the next line.
        WindowTest.WaitFor(Function() False, 2)
        ' The first click stops the running update and the second starts a new one; the list is
        ' cleared so that only lines from the second run are counted, and each of those must match
        ' a line already seen in the first run.
        Dialog.btn_Start.PerformClick()
        Dialog.btn_Start.PerformClick()
        Dialog.ListBox1.Items.Clear()
        WindowTest.WaitFor(Function() Dialog.ListBox1.Items.Count >= 3, 10)
        Assert.All(Dialog.ListBox1.Items.Cast(Of String)(), Sub(l) Assert.Contains(l, lines))

        Dialog.btn_Start.PerformClick()
        ' A third click stops updating, and the test polls for up to five seconds for the port to
        ' close before asserting it.
        WindowTest.WaitFor(Function() Not Dialog.sPort.IsOpen, 5)
        Assert.False(Dialog.sPort.IsOpen)
    End Sub

    <Fact>
    Public Sub AMissingPortIsReportedAndUpdatingStops()
        Dialog.Show()
        ' A random name under the temp folder names a port that does not exist.
        Dialog.cbPort.Text = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        ' A timer reads and closes the message box while the click and the wait run, so the test
        ' checks both that the error was reported and that the button text went back to Update.
        Dim message As String = WindowTest.MessageFrom(Sub()
                                                           Dialog.btn_Start.PerformClick()
                                                           WindowTest.WaitFor(Function() Dialog.btn_Start.Text = "Update", 5)
                                                       End Sub)
        Assert.Contains("No such file", message)
        Assert.Equal("Update", Dialog.btn_Start.Text)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The cross-thread check is a shared setting that outlives this test class instance, so it
        ' is switched off here before the dialog is closed.
        Control.CheckForIllegalCrossThreadCalls = False
        Dialog.Close()
    End Sub

End Class
