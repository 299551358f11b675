''' <summary>
''' Drives the main window after StartConnected through its relay buttons, heater sliders and focus
''' controls, and checks each five-byte hex record that Sent() returns along with the LEDs, text
''' boxes and stored LastPos that should follow. The second byte picks the command, and the tests
''' pin how the relay number, heater number, reverse checkbox and step mode choose it. Focus
''' positions start from the default 3000, so every expected position is 3000 plus or minus the
''' steps sent.
''' </summary>
Public Class HubCommandTests
    Inherits WindowTest

    ''' <summary>
    ''' Finds a control by name anywhere in the window's nested containers; Single throws when the
    ''' name matches no control or more than one, so a renamed button fails the test here.
    ''' </summary>
    Private Function Button(ByVal name As String) As Button
        Return Window.Controls.Find(name, True).Single()
    End Function

    ''' <summary>
    ''' Relay LEDs follow the name pattern R&lt;n&gt;LED, for example R3LED for relay 3.
    ''' </summary>
    Private Function Led(ByVal relay As Integer) As WindowsExtendedControls.ShapeEx
        Return Window.Controls.Find("R" & relay & "LED", True).Single()
    End Function

    <Fact>
    Public Sub EachRelaySwitchesOnAndOffWithItsLed()
        StartConnected()
        For relay As Integer = 1 To 8
            ' Each relay's on code is two below the previous relay's, and its off code is one
            ' below its own on code: relay 1 is 64/63, and relay 3 is 0x64 - 4 = 60 with off 5F.
            Dim onCode As Integer = &H64 - 2 * (relay - 1)
            Button("r" & relay & "on").PerformClick()
            Assert.Equal(String.Format("00 {0:X2} 00 00 00", onCode), Sent().Last())
            Assert.Equal(Color.DarkGreen, Led(relay).FillColor)
            Button("r" & relay & "off").PerformClick()
            Assert.Equal(String.Format("00 {0:X2} 00 00 00", onCode - 1), Sent().Last())
            Assert.Equal(Color.Red, Led(relay).FillColor)
        Next
    End Sub

    <Fact>
    Public Sub AllOnAndAllOffSwitchEveryRelay()
        StartConnected()
        Window.btnOn.PerformClick()
        Assert.Equal({"00 64", "00 62", "00 60", "00 5E", "00 5C", "00 5A", "00 58", "00 56"}, Sent().Select(Function(r) r.Substring(0, 5)))
        Assert.All(Enumerable.Range(1, 8), Sub(relay) Assert.Equal(Color.DarkGreen, Led(relay).FillColor))

        ' Emptying HubFile drops the on records, so Sent() returns only what btnOff sends, each
        ' being the matching on code minus one.
        File.WriteAllText(HubFile, "")
        Window.btnOff.PerformClick()
        Assert.Equal({"00 63", "00 61", "00 5F", "00 5D", "00 5B", "00 59", "00 57", "00 55"}, Sent().Select(Function(r) r.Substring(0, 5)))
        Assert.All(Enumerable.Range(1, 8), Sub(relay) Assert.Equal(Color.Red, Led(relay).FillColor))
    End Sub

    <Fact>
    Public Sub HeaterSlidersSendOnReleaseAndPresetsSendTheirLevel()
        StartConnected()
        Dim sliders() As TrackBar = {Window.TrackBar2, Window.TrackBar3, Window.TrackBar4, Window.TrackBar5}
        Dim levels() As TextBox = {Window.TextBox7, Window.TextBox8, Window.TextBox9, Window.TextBox10}
        For heater As Integer = 1 To 4
            ' Heater n uses code 0x4C - n, so heater 1 is 4B and heater 4 is 48; the third byte
            ' carries the level in hex, so 60 gives 3C.
            Dim code As String = (&H4C - heater).ToString("X2")
            sliders(heater - 1).Value = 60
            ' Scrolling only updates the level text; the record goes out when the mouse is
            ' released, so the Sent check depends on raising OnMouseUp.
            Raise(sliders(heater - 1), "OnScroll", EventArgs.Empty)
            Assert.Equal("60", levels(heater - 1).Text)
            Raise(sliders(heater - 1), "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
            Assert.Equal("00 " & code & " 3C 00 00", Sent().Last())

            ' Each preset button sends its level and also moves the slider and the text to it.
            For Each level As Integer In {0, 25, 50, 75, 100}
                Button("heater" & heater & "_" & level).PerformClick()
                Assert.Equal(String.Format("00 {0} {1:X2} 00 00", code, level), Sent().Last())
                Assert.Equal(level, sliders(heater - 1).Value)
                Assert.Equal(level.ToString(), levels(heater - 1).Text)
            Next
        Next
    End Sub

    <Fact>
    Public Sub ContinuousFocusRunsWhilePressedAtTheChosenSpeed()
        StartConnected()
        ' Each continuous press yields a start record (50 inward, 52 outward, third byte 8E at the
        ' default speed) and then a stop record (51 or 4F), and LastPos does not change.
        Press(Window.Focus_In)
        Press(Window.Focus_Out)
        Assert.Equal({"00 50 8E 00 00", "00 51 00 00 00", "00 52 8E 00 00", "00 4F 00 00 00"}, Sent())

        Window.focus25.PerformClick()
        ' The 25 preset puts the slider at 75, and the speed text is 100 minus the slider, so
        ' slider 30 shows 70; the next outward start then carries 64 in its third byte.
        Assert.Equal(75, Window.TrackBar1.Value)
        Window.TrackBar1.Value = 30
        Raise(Window.TrackBar1, "OnScroll", EventArgs.Empty)
        Assert.Equal("70", Window.txtFSpeed.Text)
        Press(Window.Focus_Out)
        Assert.Equal("00 52 64 00 00", Sent()(4))
        Assert.Equal("3000", Stored("LastPos"))
    End Sub

    <Fact>
    Public Sub SteppedFocusSendsTheCountHighThenLowAndMovesTheStoredPosition()
        StartConnected()
        ' Stepped moves put the count in the last two bytes, high then low, so 700 is 02 BC; going
        ' out and back in by 700 returns LastPos to 3000, and 255 out raises it to 3255.
        Window.rdoStep.Checked = True
        Window.txtSteps.Text = "700"
        Press(Window.Focus_Out)
        Press(Window.Focus_In)
        Assert.Equal({"00 4C 8E 02 BC", "00 4E 8E 02 BC"}, Sent())
        Assert.Equal("3000", Stored("LastPos"))

        Window.txtSteps.Text = "255"
        Press(Window.Focus_Out)
        Assert.Equal("00 4C 8E 00 FF", Sent().Last())
        Assert.Equal("3255", Stored("LastPos"))
        Assert.Equal("3255", Window.txtCurrent.Text)
    End Sub

    <Fact>
    Public Sub ReverseSwapsTheDirectionsAndThePositionFollowsTheCommand()
        StartConnected()
        ' With chkSwap checked, the inward button sends the outward codes and the outward button
        ' the inward ones.
        Window.chkSwap.Checked = True
        Press(Window.Focus_In)
        Press(Window.Focus_Out)
        Assert.Equal({"00 52 8E 00 00", "00 51 00 00 00", "00 50 8E 00 00", "00 4F 00 00 00"}, Sent())

        Window.rdoStep.Checked = True
        Window.txtSteps.Text = "5"
        ' The position follows the code sent, not the button: 4C adds the steps (3000 to 3005) and
        ' 4E subtracts them, so two outward presses take 3005 to 2995.
        Press(Window.Focus_In)
        Assert.Equal("00 4C 8E 00 05", Sent().Last())
        Assert.Equal("3005", Window.txtCurrent.Text)
        Press(Window.Focus_Out)
        Press(Window.Focus_Out)
        Assert.Equal("00 4E 8E 00 05", Sent().Last())
        Assert.Equal("2995", Window.txtCurrent.Text)
    End Sub

    <Fact>
    Public Sub StepCountsOutside1To999AskAgainAndSendNothing()
        StartConnected()
        Window.rdoStep.Checked = True
        ' Zero, 1000, a fraction and 40000 each show the prompt, while non-numeric text shows
        ' nothing; in all five cases no record is sent and LastPos stays 3000.
        Window.txtSteps.Text = "0"
        Assert.Equal("Please enter a value between 1 and 999 in the Steps input field.", MessageFrom(Sub() Press(Window.Focus_In)))
        Window.txtSteps.Text = "1000"
        Assert.Equal("Please enter a value between 1 and 999 in the Steps input field.", MessageFrom(Sub() Press(Window.Focus_Out)))
        Window.txtSteps.Text = "2.5"
        Assert.Equal("Please enter a value between 1 and 999 in the Steps input field.", MessageFrom(Sub() Press(Window.Focus_In)))
        Window.txtSteps.Text = "40000"
        Assert.Equal("Please enter a value between 1 and 999 in the Steps input field.", MessageFrom(Sub() Press(Window.Focus_Out)))
        Window.txtSteps.Text = "many"
        Assert.Null(MessageFrom(Sub() Press(Window.Focus_Out)))
        Assert.Empty(Sent())
        Assert.Equal("3000", Stored("LastPos"))
    End Sub

    <Fact>
    Public Sub GotoMovesByTheDifferenceInItsDirectionAndSetOnlyStores()
        StartConnected()
        Window.txtNewPos.Text = "3700"
        ' Goto sends the distance from the current position as a step move: 3700 minus 3000 is
        ' 700, sent as 4C 02 BC.
        Window.btnGoto.PerformClick()
        Assert.Equal("00 4C 8E 02 BC", Sent().Last())
        Assert.Equal("3700", Window.txtCurrent.Text)

        ' With swap on, moving down from 3700 to 3690 sends 4E with 10 (00 0A), and LastPos takes
        ' the target.
        Window.chkSwap.Checked = True
        Window.txtP2.Text = "3690"
        Window.btnP2.PerformClick()
        Assert.Equal("00 4E 8E 00 0A", Sent().Last())
        Assert.Equal("3690", Stored("LastPos"))

        ' A non-numeric preset sends nothing, and Set only stores and shows the new position
        ' without sending, so only the two moves above are recorded.
        Window.txtP4.Text = "far"
        Window.btnP4.PerformClick()
        Window.txtNewPos.Text = "1200"
        Window.btnSet.PerformClick()
        Assert.Equal(2, Sent().Length)
        Assert.Equal("1200", Stored("LastPos"))
        Assert.Equal("1200", Window.txtCurrent.Text)
    End Sub

End Class
