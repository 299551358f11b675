''' <summary>
''' Checks the main window's startup, connection, saving and menu behaviour against the values kept
''' in its store, which the tests read with Stored and write with Store. Tests that need an earlier
''' state start the window, close it, change stored values and start again so that the second Start
''' reads them. Whether HubFile exists decides if connecting finds a hub, and deleting it while
''' connected is expected to disconnect within a few seconds.
''' </summary>
Public Class MainWindowTests
    Inherits WindowTest

    <Fact>
    Public Sub FirstStartRegistersDefaultsAndLoadsThemWithCommandsDisabled()
        ' With nothing stored yet, the start writes defaults such as LastPos 3000 and loads them
        ' into the controls, and the command buttons stay disabled until a hub is connected.
        Start()

        Assert.Equal("3000", Stored("LastPos"))
        Assert.Equal("Heater 1", Stored("H1Text"))
        Assert.Equal("3000", Window.txtCurrent.Text)
        Assert.Equal("3000", Window.txtP4.Text)
        Assert.Equal("50", Window.txtFSpeed.Text)
        Assert.Equal(50, Window.TrackBar1.Value)
        Assert.Equal("Heater 4", Window.txtH4Name.Text)
        Assert.Equal("0", Window.TextBox10.Text)
        Assert.True(Window.rdoCont.Checked)
        Assert.Equal("5", Window.txtSteps.Text)
        Assert.False(Window.chkSwap.Checked)
        Assert.Equal("", Window.R3_Name.Text)
        Assert.False(Window.r1on.Enabled)
        Assert.False(Window.Focus_In.Enabled)
        Assert.False(Window.btnGoto.Enabled)
    End Sub

    <Fact>
    Public Sub DefaultsAreWrittenOnlyWhenLastPosCannotBeRead()
        Start()
        Window.Close()
        ' The first start created the stored values; overwriting two of them and starting again
        ' shows they are read back rather than reset.
        Store("LastPos", "1234")
        Store("FP1", "1500")
        Start()
        Assert.Equal("1234", Window.txtCurrent.Text)
        Assert.Equal("1500", Window.txtP1.Text)
        Window.Close()

        ' An unreadable LastPos makes the start write all the defaults again, so FP1 also returns
        ' to 3000.
        Store("LastPos", "near")
        Start()
        Assert.Equal("3000", Window.txtCurrent.Text)
        Assert.Equal("3000", Window.txtP1.Text)
    End Sub

    <Fact>
    Public Sub ConnectWithoutHubSaysNoneDetected()
        Start()
        ' No HubFile exists here, so connecting reports that no hub was found and the window stays
        ' disconnected.
        Assert.Equal("No Mount Hub Pro Detected.", MessageFrom(Sub() Window.btnConnect.PerformClick()))
        Assert.Equal("Connect", Window.btnConnect.Text)
        Assert.False(Window.r1on.Enabled)
    End Sub

    <Fact>
    Public Sub ConnectSendsHeaterLevelsAndEnablesUntilClickedAgain()
        Start()
        Window.Close()
        Store("LastPos", "2500")
        Store("H1", "10")
        Store("H2", "20")
        Store("H3", "30")
        Store("H4", "40")
        ' Creating HubFile makes a hub present for the next connect.
        File.WriteAllText(HubFile, "")
        Start()
        ' Clearing txtCurrent shows that connecting reloads it from the stored LastPos.
        Window.txtCurrent.Text = ""

        Window.btnConnect.PerformClick()
        Assert.Equal("Connected", Window.btnConnect.Text)
        ' Connecting sends each stored heater level with heater 4 first: code 48 with 40 (hex 28),
        ' down to 4B with 10 (0A).
        Assert.Equal({"00 48 28 00 00", "00 49 1E 00 00", "00 4A 14 00 00", "00 4B 0A 00 00"}, Sent())
        Assert.Equal("2500", Window.txtCurrent.Text)
        Assert.True(Window.r1on.Enabled)
        Assert.True(Window.Timer1.Enabled)

        ' A second click disconnects and stops Timer1, and the menu item connects again.
        Window.btnConnect.PerformClick()
        Assert.Equal("Connect", Window.btnConnect.Text)
        Assert.False(Window.Timer1.Enabled)
        Assert.False(Window.r1on.Enabled)

        Window.ConnectToolStripMenuItem.PerformClick()
        Assert.Equal("Connected", Window.btnConnect.Text)
    End Sub

    <Fact>
    Public Sub HubWatchDisconnectsWhenTheHubIsGone()
        StartConnected()
        ' The hub watch runs on a timer, so the test polls instead of asserting at once.
        WaitFor(Function() Window.IsConnected, 3)
        Assert.True(Window.IsConnected)

        File.Delete(HubFile)
        WaitFor(Function() Window.btnConnect.Text = "Connect", 5)
        Assert.False(Window.IsConnected)
        Assert.Equal("Connect", Window.btnConnect.Text)
        Assert.False(Window.Timer1.Enabled)
        Assert.False(Window.r1on.Enabled)
    End Sub

    <Fact>
    Public Sub SavedValuesAreShownAtTheNextStart()
        Start()
        Window.TextBox8.Text = "40"
        Window.txtH2Name.Text = "Guide scope"
        ' The focus speed is saved as text and shown on the slider as 100 minus it, so 30 reloads
        ' as slider 70.
        Window.txtFSpeed.Text = "30"
        Window.txtCurrent.Text = "3100"
        Window.txtP3.Text = "4200"
        Window.R5_Name.Text = "Camera"
        Window.rdoStep.Checked = True
        Window.txtSteps.Text = "250"
        Window.chkSwap.Checked = True
        Assert.Equal("Values have been saved.", MessageFrom(Sub() Window.btnSave.PerformClick()))
        ' The reverse checkbox is stored as 1 when checked and 0 when not.
        Assert.Equal("1", Stored("Swap"))
        Window.Close()

        Start()
        Assert.Equal(40, Window.TrackBar3.Value)
        Assert.Equal("40", Window.TextBox8.Text)
        Assert.Equal("Guide scope", Window.txtH2Name.Text)
        Assert.Equal(70, Window.TrackBar1.Value)
        Assert.Equal("3100", Window.txtCurrent.Text)
        Assert.Equal("4200", Window.txtP3.Text)
        Assert.Equal("Camera", Window.R5_Name.Text)
        Assert.True(Window.rdoStep.Checked)
        Assert.Equal("250", Window.txtSteps.Text)
        Assert.True(Window.chkSwap.Checked)

        Window.chkSwap.Checked = False
        ' The menu item saves the same way btnSave does; the message it shows is ignored here.
        MessageFrom(Sub() Window.SaveValuesToolStripMenuItem.PerformClick())
        Assert.Equal("0", Stored("Swap"))
    End Sub

    <Fact>
    Public Sub NightVisionSwitchesBetweenNightAndDaySchemes()
        Start()
        ' Each click toggles the scheme, switching between the night and day pictures and the
        ' control colours.
        Window.NightVisionToolStripMenuItem.PerformClick()
        Assert.True(Window.pb_nv.Visible)
        Assert.False(Window.pb_dv.Visible)
        Assert.Equal(Color.DarkRed, Window.r1on.BackColor)
        Assert.Equal(Color.DarkRed, Window.MenuStrip1.ForeColor)

        Window.NightVisionToolStripMenuItem.PerformClick()
        Assert.True(Window.pb_dv.Visible)
        Assert.False(Window.pb_nv.Visible)
        Assert.Equal(Color.Transparent, Window.r1on.BackColor)
        Assert.Equal(Color.White, Window.MenuStrip1.ForeColor)
    End Sub

    <Fact>
    Public Sub AboutNamesTheProgram()
        Start()
        Assert.Contains("Mount Hub Pro", MessageFrom(Sub() Window.AboutToolStripMenuItem.PerformClick()))
    End Sub

    <Fact>
    Public Sub ExitClosesWithoutSaving()
        Start()
        Window.txtP1.Text = "1234"
        ' Closing through btnExit or the Exit menu item disposes the window without saving, so FP1
        ' keeps its default of 3000.
        Window.btnExit.PerformClick()
        Assert.True(Window.IsDisposed)
        Assert.Equal("3000", Stored("FP1"))

        Start()
        Window.ExitToolStripMenuItem.PerformClick()
        Assert.True(Window.IsDisposed)
    End Sub

    <Fact>
    Public Sub OptionsOpensTheGpsDialogAndOkClosesItAndItsPort()
        Start()
        Dim shown As frmGPS = Nothing
        ' WithModal runs the first action and passes the dialog it shows to the second; the port
        ' name comes from the GPS_PORT environment variable, and the test waits until Start has
        ' opened it.
        WithModal(Sub() Window.OptionsToolStripMenuItem.PerformClick(),
                  Sub(f)
                      shown = f
                      shown.cbPort.Text = Environment.GetEnvironmentVariable("GPS_PORT")
                      shown.btn_Start.PerformClick()
                      WaitFor(Function() shown.sPort.IsOpen, 5)
                      shown.btnOK.PerformClick()
                  End Sub)
        Assert.False(shown.Visible)
        ' OK hides the dialog and closes its port, and the test polls for up to five seconds for
        ' the close.
        WaitFor(Function() Not shown.sPort.IsOpen, 5)
        Assert.False(shown.sPort.IsOpen)
    End Sub

End Class
