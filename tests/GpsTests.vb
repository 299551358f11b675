''' <summary>
''' Reads from the GPS receiver stand-in that tests/run starts on the port named by GPS_PORT.
''' </summary>
Public Class GpsTests
    Implements IDisposable

    Private ReadOnly Dialog As New frmGPS

    <Fact>
    Public Sub UpdateListsSentencesAndLatitudeUntilClickedAgain()
        Dialog.Show()
        Assert.Contains(Environment.GetEnvironmentVariable("GPS_PORT"), Dialog.cbPort.Items.Cast(Of String)())
        Dialog.cbPort.Text = Environment.GetEnvironmentVariable("GPS_PORT")

        Dialog.btn_Start.PerformClick()
        WindowTest.WaitFor(Function() Dialog.txt_Lat.Text <> "" AndAlso Dialog.ListBox1.Items.Count >= 3, 15)
        Assert.Equal("4916.45", Dialog.txt_Lat.Text)
        Dim lines = Dialog.ListBox1.Items.Cast(Of String)().ToArray()
        Assert.All(lines, Sub(l) Assert.StartsWith("$GP", l))
        Assert.InRange(lines.Length, 3, 27)

        Dialog.btn_Start.PerformClick()
        WindowTest.WaitFor(Function() Not Dialog.sPort.IsOpen, 5)
        Assert.False(Dialog.sPort.IsOpen)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dialog.Close()
    End Sub

End Class
