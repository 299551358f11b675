' Drives a USB HID device from a Windows form: on load it makes sure the ASCOM focuser profile
' exists and holds defaults, then btnConnect opens the first matching device and sends it the
' TrackBar2–5 levels. Every command in this file goes out the same way: fillbuffer puts a command
' byte and three argument bytes into the shared BufferOut, HidDevice.Write sends it, and
' emptybuffer clears it. Timer1 runs only between a successful connect and a disconnect, and it
' drops the connection when the device stops reporting connected. The r1–r8 buttons each send one
' fixed command. Focus moves also rewrite the stored position through GetLastPos and UpdateRegPos,
' and txtCurrent shows that stored value.
Imports HIDLibrary
Imports System.Threading
Partial Public Class main_frm
    Inherits System.Windows.Forms.Form

    Private Sub main_frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MenuStrip1.ForeColor = Color.White
        pb_dv.Visible = True
        pb_nv.Visible = False

        ' Runs before any device is open; btnConnect_Click calls EnableFormControls only after a
        ' device reports connected, and calls DisableFormControls again on disconnect.
        DisableFormControls()

        ' All persisted settings in this file are read and written through this ASCOM profile
        ' under s_csDriverID.
        Dim RegProf As New ASCOM.Helper.Profile
        Dim LastPos As Integer

        RegProf.DeviceTypeV = "Focuser"                                                              ' If registry keys have not yet been created go do it
        If RegProf.IsRegistered(s_csDriverID) = False Then RegProf.Register(s_csDriverID, s_csDriverDescription)

        ' See if the registry has been configured before to set the default last position for the focuser

        Try
            ' The read fails when LastPos is absent or does not convert to Integer, and only that
            ' failure path writes the defaults below.
            LastPos = RegProf.GetValue(s_csDriverID, "LastPos")
        Catch Ex As Exception  ' If conversion or reading failed then set the initial values for the registry
            If RegProf.IsRegistered(s_csDriverID) Then
                RegProf.CreateSubKey(s_csDriverID, "H1")
                RegProf.WriteValue(s_csDriverID, "H1", "0")
                RegProf.CreateSubKey(s_csDriverID, "H2")
                RegProf.WriteValue(s_csDriverID, "H2", "0")
                RegProf.CreateSubKey(s_csDriverID, "H3")
                RegProf.WriteValue(s_csDriverID, "H3", "0")
                RegProf.CreateSubKey(s_csDriverID, "H4")
                RegProf.WriteValue(s_csDriverID, "H4", "0")
                RegProf.CreateSubKey(s_csDriverID, "FSpeed")
                RegProf.WriteValue(s_csDriverID, "FSpeed", "50")
                RegProf.CreateSubKey(s_csDriverID, "LastPos")
                RegProf.WriteValue(s_csDriverID, "LastPos", "3000")
                RegProf.CreateSubKey(s_csDriverID, "FP1")
                RegProf.WriteValue(s_csDriverID, "FP1", "3000")
                RegProf.CreateSubKey(s_csDriverID, "FP2")
                RegProf.WriteValue(s_csDriverID, "FP2", "3000")
                RegProf.CreateSubKey(s_csDriverID, "FP3")
                RegProf.WriteValue(s_csDriverID, "FP3", "3000")
                RegProf.CreateSubKey(s_csDriverID, "FP4")
                RegProf.WriteValue(s_csDriverID, "FP4", "3000")
                RegProf.CreateSubKey(s_csDriverID, "R1Name")
                RegProf.WriteValue(s_csDriverID, "R1Name", "")
                RegProf.CreateSubKey(s_csDriverID, "R2Name")
                RegProf.WriteValue(s_csDriverID, "R2Name", "")
                RegProf.CreateSubKey(s_csDriverID, "R3Name")
                RegProf.WriteValue(s_csDriverID, "R3Name", "")
                RegProf.CreateSubKey(s_csDriverID, "R4Name")
                RegProf.WriteValue(s_csDriverID, "R4Name", "")
                RegProf.CreateSubKey(s_csDriverID, "R5Name")
                RegProf.WriteValue(s_csDriverID, "R5Name", "")
                RegProf.CreateSubKey(s_csDriverID, "R6Name")
                RegProf.WriteValue(s_csDriverID, "R6Name", "")
                RegProf.CreateSubKey(s_csDriverID, "R7Name")
                RegProf.WriteValue(s_csDriverID, "R7Name", "")
                RegProf.CreateSubKey(s_csDriverID, "R8Name")
                RegProf.WriteValue(s_csDriverID, "R8Name", "")
                RegProf.CreateSubKey(s_csDriverID, "FMode")
                RegProf.WriteValue(s_csDriverID, "FMode", "Cont")
                RegProf.CreateSubKey(s_csDriverID, "FSteps")
                RegProf.WriteValue(s_csDriverID, "FSteps", "5")
                RegProf.CreateSubKey(s_csDriverID, "Swap")
                RegProf.WriteValue(s_csDriverID, "Swap", "False")
                RegProf.CreateSubKey(s_csDriverID, "H1Text")
                RegProf.WriteValue(s_csDriverID, "H1Text", "Heater 1")
                RegProf.CreateSubKey(s_csDriverID, "H2Text")
                RegProf.WriteValue(s_csDriverID, "H2Text", "Heater 2")
                RegProf.CreateSubKey(s_csDriverID, "H3Text")
                RegProf.WriteValue(s_csDriverID, "H3Text", "Heater 3")
                RegProf.CreateSubKey(s_csDriverID, "H4Text")
                RegProf.WriteValue(s_csDriverID, "H4Text", "Heater 4")
            End If
        End Try

        ' Comes after the defaults are written, so a first run reads the values just created.
        loadsettings()

    End Sub

    Private Sub main_frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The button caption is the only connection flag this form checks, so the device is closed
        ' only if the caption still reads Connected.
        If btnConnect.Text = "Connected" Then HidDevice.Close()
    End Sub

    Sub OnPlugged(ByVal pHandle As Integer)
    End Sub

    Sub OnUnplugged(ByVal pHandle As Integer)
    End Sub

    ''' <summary>
    ''' Byte 0 is the HID report ID, sent as 0, and bytes 1 to 4 are the command and its three
    ''' arguments. Callers pass Integer values, so each must be 0–255 to fit these Byte parameters.
    ''' The result is always True and no caller uses it.
    ''' </summary>
    Private Function fillbuffer(ByVal b1 As Byte, ByVal b2 As Byte, ByVal b3 As Byte, ByVal b4 As Byte) As Boolean

        BufferOut(0) = &H0
        BufferOut(1) = b1
        BufferOut(2) = b2
        BufferOut(3) = b3
        BufferOut(4) = b4

        fillbuffer = True

    End Function

    ''' <summary>
    ''' Clears the same five bytes fillbuffer sets, and every write in this file is followed by it.
    ''' Any BufferOut entries beyond index 4 are never touched here.
    ''' </summary>
    Private Sub emptybuffer()

        BufferOut(0) = &H0
        BufferOut(1) = &H0
        BufferOut(2) = &H0
        BufferOut(3) = &H0
        BufferOut(4) = &H0

    End Sub

    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click

        If btnConnect.Text = "Connected" Then
            btnConnect.Text = "Connect"
            ' Stops the timer before closing, so Timer1_Tick never queries a closed device.
            Timer1.Enabled = False
            DisableFormControls()
            HidDevice.Close()
        Else

            HidDeviceList = HidDevices.Enumerate(VendorID, ProductID)
            If HidDeviceList.Length = 0 Then
                MessageBox.Show("No Mount Hub Pro Detected.", "Mount Hub Pro v1.5", MessageBoxButtons.OK)
                Exit Sub
            Else

                ' When several matching devices are enumerated, only the first is opened.
                HidDevice = HidDeviceList(0)
                HidDevice.Open()

                ' Keeps pumping window messages while waiting for the device, for at most five
                ' seconds; a device that never reports connected is not used.
                Dim waitUntil As Date = Now.AddSeconds(5)
                Do
                    Application.DoEvents()
                Loop While HidDevice.IsConnected = False And Now < waitUntil
                If HidDevice.IsConnected = False Then
                    HidDevice.Close()
                    MessageBox.Show("No Mount Hub Pro Detected.", "Mount Hub Pro v1.5", MessageBoxButtons.OK)
                    Exit Sub
                End If

                btnConnect.Text = "Connected"
                EnableFormControls()

                ' The device gets its initial levels in this order: command &H48 carries
                ' TrackBar5, &H49 TrackBar4, &H4A TrackBar3 and &H4B TrackBar2.
                fillbuffer(&H48, TrackBar5.Value, 0, 0)
                HidDevice.Write(BufferOut)
                emptybuffer()
                fillbuffer(&H49, TrackBar4.Value, 0, 0)
                HidDevice.Write(BufferOut)
                emptybuffer()
                fillbuffer(&H4A, TrackBar3.Value, 0, 0)
                HidDevice.Write(BufferOut)
                emptybuffer()
                fillbuffer(&H4B, TrackBar2.Value, 0, 0)
                HidDevice.Write(BufferOut)
                emptybuffer()

                ' Shows the stored position; connecting does not read a position back from the
                ' device.
                txtCurrent.Text = GetLastPos()

                Timer1.Enabled = True 'Only start timer once connected

            End If

        End If

    End Sub

    ''' <summary>
    ''' Runs only while connected. When the hub is gone, ends the connection as a second click of
    ''' btnConnect does.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Timer1 only runs while the caption reads Connected, so the call below always takes the
        ' disconnect branch.
        IsConnected = HidDevice.IsConnected
        If IsConnected = False Then btnConnect_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The r buttons follow one numbering: for button n the off command is &amp;H65 minus 2n and
    ''' the on command is one higher. For example, n = 3 gives &amp;H5F for off and &amp;H60 for on.
    ''' </summary>
    Private Sub r1off_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles r1off.Click

        fillbuffer(&H63, &H0, &H0, &H0)
        HidDevice.Write(BufferOut)
        emptybuffer()
        ' The LED shows the command just sent, not a state read back from the device.
        R1LED.FillColor = Color.Red
    End Sub

    Private Sub r1on_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles r1on.Click
        fillbuffer(&H64, &H0, &H0, &H0)
        HidDevice.Write(BufferOut)
        emptybuffer()
        R1LED.FillColor = Color.DarkGreen
    End Sub

    Private Sub r2off_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles r2off.Click
        fillbuffer(&H61, &H0, &H0, &H0)
        HidDevice.Write(BufferOut)
        emptybuffer()
        R2LED.FillColor = Color.Red
    End Sub

    Private Sub r2on_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles r2on.Click
        fillbuffer(&H62, &H0, &H0, &H0)
        HidDevice.Write(BufferOut)
        emptybuffer()
        R2LED.FillColor = Color.DarkGreen
    End Sub

    Private Sub r3off_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles r3off.Click
        fillbuffer(&H5F, &H0, &H0, &H0)
        HidDevice.Write(BufferOut)
        emptybuffer()
        R3LED.FillColor = Color.Red
    End Sub

    Private Sub r3on_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles r3on.Click
        fillbuffer(&H60, &H0, &H0, &H0)

        HidDevice.Write(BufferOut)
        emptybuffer()
        R3LED.FillColor = Color.DarkGreen
    End Sub

    Private Sub r4off_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles r4off.Click
        fillbuffer(&H5D, &H0, &H0, &H0)
        HidDevice.Write(BufferOut)
        emptybuffer()
        R4LED.FillColor = Color.Red
    End Sub

    Private Sub r4on_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles r4on.Click
        fillbuffer(&H5E, &H0, &H0, &H0)
        HidDevice.Write(BufferOut)
        emptybuffer()
        R4LED.FillColor = Color.DarkGreen
    End Sub

    Private Sub r5off_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles r5off.Click
        fillbuffer(&H5B, &H0, &H0, &H0)
        HidDevice.Write(BufferOut)
        emptybuffer()
        R5LED.FillColor = Color.Red
    End Sub

    Private Sub r5on_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles r5on.Click
        fillbuffer(&H5C, &H0, &H0, &H0)
        HidDevice.Write(BufferOut)
        emptybuffer()
        R5LED.FillColor = Color.DarkGreen
    End Sub

    Private Sub r6off_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles r6off.Click
        fillbuffer(&H59, &H0, &H0, &H0)
        HidDevice.Write(BufferOut)
        emptybuffer()
        R6LED.FillColor = Color.Red
    End Sub

    Private Sub r6on_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles r6on.Click
        fillbuffer(&H5A, &H0, &H0, &H0)
        HidDevice.Write(BufferOut)
        emptybuffer()
        R6LED.FillColor = Color.DarkGreen
    End Sub

    Private Sub r7off_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles r7off.Click
        fillbuffer(&H57, &H0, &H0, &H0)
        HidDevice.Write(BufferOut)
        emptybuffer()
        R7LED.FillColor = Color.Red
    End Sub

    Private Sub r7on_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles r7on.Click
        fillbuffer(&H58, &H0, &H0, &H0)
        HidDevice.Write(BufferOut)
        emptybuffer()
        R7LED.FillColor = Color.DarkGreen
    End Sub

    Private Sub r8off_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles r8off.Click
        fillbuffer(&H55, &H0, &H0, &H0)
        HidDevice.Write(BufferOut)
        emptybuffer()
        R8LED.FillColor = Color.Red
    End Sub

    Private Sub r8on_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles r8on.Click
        fillbuffer(&H56, &H0, &H0, &H0)
        HidDevice.Write(BufferOut)
        emptybuffer()
        R8LED.FillColor = Color.DarkGreen

    End Sub

    ''' <summary>
    ''' Sends eight separate reports in order r1 to r8, and each call updates its own LED.
    ''' </summary>
    Private Sub btnOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOn.Click
        r1on_Click(sender, e)
        r2on_Click(sender, e)
        r3on_Click(sender, e)
        r4on_Click(sender, e)
        r5on_Click(sender, e)
        r6on_Click(sender, e)
        r7on_Click(sender, e)
        r8on_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Mirrors btnOn_Click with the eight off commands, again r1 first.
    ''' </summary>
    Private Sub btnOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOff.Click
        r1off_Click(sender, e)
        r2off_Click(sender, e)
        r3off_Click(sender, e)
        r4off_Click(sender, e)
        r5off_Click(sender, e)
        r6off_Click(sender, e)
        r7off_Click(sender, e)
        r8off_Click(sender, e)
    End Sub

    Private Sub Focus_In_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Focus_In.MouseDown

        Dim fs, fr As Integer

        ' chkSwap chooses the command pair: checked uses &H4C for stepped and &H52 for continuous
        ' moves, unchecked uses &H4E and &H50. It also chooses whether a stepped move adds to or
        ' subtracts from the stored position.
        If chkSwap.Checked Then
            fs = &H4C
            fr = &H52
        Else
            fs = &H4E
            fr = &H50
        End If

        ' The result rounds to Integer. For example, TrackBar1 at 50 gives 35 + 107.5 = 142.5,
        ' which rounds to even as 142. It must stay at or below 255 for fillbuffer, which holds
        ' for TrackBar1 values up to 102.
        Dim spd As Integer = 35 + (TrackBar1.Value * 2.15)

        ' A continuous move sends only the command and speed, so the stored position is left
        ' unchanged.
        If rdoCont.Checked = True Then
            fillbuffer(fr, spd, 0, 0)
            HidDevice.Write(BufferOut)
            emptybuffer()
        Else

            If IsNumeric(txtSteps.Text) Then
                Dim i As Double = Me.txtSteps.Text

                ' The device receives the count as two bytes; the UI limits it to whole numbers 1
                ' to 999.
                If i < 1 Or i > 999 Or i <> Int(i) Then
                    MessageBox.Show("Please enter a value between 1 and 999 in the Steps input field.", "Mount Hub Pro", MessageBoxButtons.OK)
                Else
                    ' Splits the count into high and low bytes. For 700, msb = Int(700 / 256) = 2
                    ' and lsb = 700 − 512 = 188.
                    Dim msb As Integer = Int(i / 256)
                    Dim lsb As Integer = Math.Abs(i - (256 * msb))
                    If i < 256 Then
                        msb = 0
                        lsb = i
                    End If

                    fillbuffer(fs, spd, msb, lsb)

                    HidDevice.Write(BufferOut)
                    emptybuffer()

                    ' The stored position is updated from the requested count alone, with nothing
                    ' confirmed by the device.
                    Dim pos As Integer = GetLastPos()

                    If chkSwap.Checked Then
                        pos = pos + i
                    Else
                        pos = pos - i
                    End If

                    UpdateRegPos(pos)
                End If

            End If

        End If

        ' Refreshes the display in both modes, including when the steps input was rejected.
        txtCurrent.Text = GetLastPos()
    End Sub

    ''' <summary>
    ''' Moves the focuser from the stored position to the target in one stepped move: &amp;H4C raises
    ''' the stored position and &amp;H4E lowers it, the count goes high byte then low byte, at the speed
    ''' the focus buttons use. Text that isn't a number sends nothing.
    ''' </summary>
    Private Sub gotoposition(ByVal target As String)
        If IsNumeric(target) = False Then Exit Sub

        ' Numeric text converts to Integer with rounding, so "10.5" becomes 10.
        Dim newpos As Integer = target
        Dim pos As Integer = GetLastPos()
        Dim fs As Integer = &H4C
        ' Direction here depends only on the sign of the difference; chkSwap is not consulted.
        ' Equal positions still send a move with a zero count.
        If newpos < pos Then fs = &H4E
        Dim i As Integer = Math.Abs(newpos - pos)
        Dim spd As Integer = 35 + (TrackBar1.Value * 2.15)

        ' For a stored 3000 and a target of 2500, this sends &H4E with count bytes 1 and 244,
        ' since 500 = 1×256 + 244. Both bytes fit only while the difference is at most 65535.
        fillbuffer(fs, spd, Int(i / 256), i Mod 256)
        HidDevice.Write(BufferOut)
        emptybuffer()

        ' Stores the target itself rather than pos plus or minus i, so the stored value matches
        ' what was requested.
        UpdateRegPos(newpos)
        txtCurrent.Text = GetLastPos()
    End Sub

    Private Sub btnGoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGoto.Click
        gotoposition(txtNewPos.Text)
    End Sub

    Private Sub btnP1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnP1.Click
        gotoposition(txtP1.Text)
    End Sub

    Private Sub btnP2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnP2.Click
        gotoposition(txtP2.Text)
    End Sub

    Private Sub btnP3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnP3.Click
        gotoposition(txtP3.Text)
    End Sub

    Private Sub btnP4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnP4.Click
        gotoposition(txtP4.Text)
    End Sub

    ''' <summary>
    ''' Makes txtNewPos the stored position without moving the focuser.
    ''' </summary>
    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        If IsNumeric(txtNewPos.Text) Then
            ' The text is converted implicitly by UpdateRegPos's parameter; IsNumeric above keeps
            ' non-numeric text out.
            UpdateRegPos(txtNewPos.Text)
            txtCurrent.Text = GetLastPos()
        End If
    End Sub

End Class
