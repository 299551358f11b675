' Runs the control window's panel for the focuser, four dew heaters and eight relays, and stores
' its settings in the ASCOM profile. Every device command is built the same way: fillbuffer loads
' the shared BufferOut with a code and three bytes, HidDevice.Write sends it, and emptybuffer
' follows. The device is never asked for the focuser position. A step move adds its count to, or
' subtracts it from, the "LastPos" profile key, and txtCurrent mirrors that key. Trackbars show
' their level in a text box while being dragged and send the level on mouse release, while the
' preset buttons set the bar and send at once. savevalues and loadsettings use the same profile
' key names, so a key renamed in one must be renamed in the other.
Imports System.Math
Imports System.Runtime.InteropServices
Imports System.Threading.Thread 'for Sleep()
Imports HidLibrary
Imports System.Threading
Imports System.Threading.EventWaitHandle
Imports ASCOM.Helper
Imports System.Text.StringBuilder

Partial Public Class main_frm
    Inherits System.Windows.Forms.Form

    Private Sub Focus_Out_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Focus_Out.MouseDown
        ' The two codes for this button trade places with chkSwap. dir_pls goes out with a step
        ' count and dir_on starts a continuous move, so a checked box gives 78 and 80 and a
        ' cleared box gives 76 and 82.
        Dim dir_pls, dir_on As Integer
        If chkSwap.Checked = True Then
            dir_pls = 78
            dir_on = 80
        Else
            dir_pls = 76
            dir_on = 82
        End If
        ' Maps the trackbar to the speed byte sent with each move. Value 0 (shown as 100% speed)
        ' gives 35, Value 100 (shown as 0%) gives 35 + 215 = 250, and Value 50 gives 142.5, which
        ' rounds to even as 142 on the way to Integer. A higher displayed speed sends a lower byte.
        Dim spd As Integer = 35 + (TrackBar1.Value * 2.15)
        ' this sets the speed according to the trackbar position

        Dim hi As Integer
        Dim low As Integer
        ' In continuous mode the move command carries the speed and zero count bytes. Movement
        ' runs until Focus_Out_MouseUp sends code 79. This branch leaves LastPos untouched.
        If rdoCont.Checked = True Then
            fillbuffer(dir_on, spd, 0, 0)
            HidDevice.Write(BufferOut)
            emptybuffer()
        ElseIf IsNumeric(txtSteps.Text) = True Then
            ' The conversion relies on IsNumeric above. In step mode, text that is not numeric
            ' skips this block with no message, so nothing is sent and only txtCurrent is
            ' refreshed.
            Dim my_num As Double = txtSteps.Text
            ' Input is kept to whole numbers 1..999, so zero, negatives and fractions are refused
            ' here before anything is sent.
            If my_num < 1 Or my_num > 999 Or my_num <> Int(my_num) Then
                MessageBox.Show("Please enter a value between 1 and 999 in the Steps input field.", "Mount Hub Pro", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' Splits the count into high and low bytes. For example, 700 gives hi = 2 and low =
            ' 700 - 512 = 188. For counts under 256, hi is 0 and low is the count itself. Both
            ' bytes stay in range because the count is at most 999.
            hi = Int(my_num / 256)
            ' For any count of 1 or more, hi is the floor of count/256, so the difference is never
            ' negative and Abs leaves it unchanged.
            low = Abs(my_num - (256 * hi))
            If my_num < 256 Then
                hi = 0
                low = my_num
            End If
            ' The argument order is command code, speed byte, high count byte, low count byte; the
            ' heater handlers use the same order with the level in the second place.
            fillbuffer(dir_pls, spd, hi, low)
            HidDevice.Write(BufferOut)
            emptybuffer()

            ' The new position is worked out from the stored profile value, not from the device.
            ' For example, a stored 1000 and 700 steps give 1700 with chkSwap cleared and 300 with
            ' it checked.
            Dim new_current_position As Integer = GetLastPos()

            If chkSwap.Checked = True Then
                new_current_position = new_current_position - my_num
            Else
                new_current_position = new_current_position + my_num
            End If
            ' The profile is updated as soon as the command is written. The next step move builds
            ' on this stored value, and so does the next savevalues, through txtCurrent.
            UpdateRegPos(new_current_position)
        End If
        ' txtCurrent is refreshed in every branch, including continuous mode and refused input, so
        ' it always shows the stored position after a press.
        txtCurrent.Text = GetLastPos()
    End Sub

    Private Sub Focus_Out_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Focus_Out.MouseUp
        ' Only continuous mode sends a command on release. A step move sends its whole count on
        ' press and sends nothing here.
        If rdoCont.Checked = True Then
            fillbuffer(79, 0, 0, 0)
            HidDevice.Write(BufferOut)
            emptybuffer()
        End If
    End Sub

    Private Sub Focus_In_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Focus_In.MouseUp

        ' Like the Focus_Out release, this sends only in continuous mode, here with code 81 and
        ' zero bytes.
        If rdoCont.Checked = True Then
            fillbuffer(81, 0, 0, 0)
            HidDevice.Write(BufferOut)
            emptybuffer()
        End If
    End Sub

    ''' <summary>
    ''' Setting TrackBar1.Value in code does not raise Scroll, so each preset writes txtFSpeed
    ''' itself and keeps the pair inverted as speed = 100 - Value. Presets send nothing. The new
    ''' speed goes out with the next focus button press.
    ''' </summary>
    Private Sub focus0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles focus0.Click
        TrackBar1.Value = 100
        txtFSpeed.Text = 0
    End Sub

    ''' <summary>
    ''' For example, 25% puts the bar at 75, which the move handlers turn into 35 + 161.25 = 196.25,
    ''' sent as speed byte 196.
    ''' </summary>
    Private Sub focus25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles focus25.Click
        TrackBar1.Value = 75
        txtFSpeed.Text = 25
    End Sub

    Private Sub focus50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles focus50.Click
        TrackBar1.Value = 50
        txtFSpeed.Text = 50
    End Sub

    ''' <summary>
    ''' 75% puts the bar at 25, giving 35 + 53.75 = 88.75, which becomes speed byte 89.
    ''' </summary>
    Private Sub focus75_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles focus75.Click
        TrackBar1.Value = 25
        txtFSpeed.Text = 75
    End Sub

    Private Sub focus100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles focus100.Click
        TrackBar1.Value = 0
        txtFSpeed.Text = 100
    End Sub

    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        ' The bar runs the opposite way to the displayed percentage. For example, Value 30 shows
        ' 70.
        txtFSpeed.Text = 100 - TrackBar1.Value
    End Sub

    ''' <summary>
    ''' The heater level is sent on mouse release rather than during Scroll, so a drag sends one
    ''' command with the final value instead of one per tick. Codes 75, 74, 73 and 72 address
    ''' heaters 1 to 4 on TrackBar2 to TrackBar5. A byte holds 0..255, and the presets use 0..100.
    ''' </summary>
    Private Sub TrackBar2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TrackBar2.MouseUp

        ' Sends the value the bar holds at release, so a plain click on the bar also sends a
        ' command.
        fillbuffer(75, TrackBar2.Value, 0, 0)
        HidDevice.Write(BufferOut)
        emptybuffer()
    End Sub

    Private Sub TrackBar2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar2.Scroll
        ' Scroll only mirrors the value. Keyboard changes raise Scroll but no MouseUp, so they
        ' show here but reach the device only on the next mouse release or preset click.
        TextBox7.Text = TrackBar2.Value

    End Sub

    Private Sub TrackBar3_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TrackBar3.MouseUp

        fillbuffer(74, TrackBar3.Value, 0, 0)
        HidDevice.Write(BufferOut)
        emptybuffer()
    End Sub

    Private Sub TrackBar3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar3.Scroll
        TextBox8.Text = TrackBar3.Value

    End Sub

    Private Sub TrackBar4_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TrackBar4.MouseUp

        fillbuffer(73, TrackBar4.Value, 0, 0)
        HidDevice.Write(BufferOut)
        emptybuffer()
    End Sub

    Private Sub TrackBar4_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar4.Scroll
        TextBox9.Text = TrackBar4.Value

    End Sub

    Private Sub TrackBar5_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TrackBar5.MouseUp

        fillbuffer(72, TrackBar5.Value, 0, 0)
        HidDevice.Write(BufferOut)
        emptybuffer()
    End Sub

    Private Sub TrackBar5_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar5.Scroll
        TextBox10.Text = TrackBar5.Value

    End Sub

    ''' <summary>
    ''' Setting Value in code raises neither Scroll nor MouseUp, so each preset copies the value
    ''' into TextBox7 and sends code 75 with the level itself. The other four presets of each heater
    ''' follow this pattern.
    ''' </summary>
    Private Sub heater1_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles heater1_0.Click
        TrackBar2.Value = 0
        TextBox7.Text = TrackBar2.Value
        fillbuffer(75, 0, 0, 0)
        HidDevice.Write(BufferOut)
        emptybuffer()
    End Sub

    Private Sub heater1_25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles heater1_25.Click

        TrackBar2.Value = 25
        TextBox7.Text = TrackBar2.Value
        fillbuffer(75, 25, 0, 0)
        HidDevice.Write(BufferOut)
        emptybuffer()
    End Sub

    Private Sub heater1_50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles heater1_50.Click


        TrackBar2.Value = 50
        TextBox7.Text = TrackBar2.Value
        fillbuffer(75, 50, 0, 0)
        HidDevice.Write(BufferOut)
        emptybuffer()
    End Sub

    Private Sub heater1_75_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles heater1_75.Click


        TrackBar2.Value = 75
        TextBox7.Text = TrackBar2.Value
        fillbuffer(75, 75, 0, 0)
        HidDevice.Write(BufferOut)
        emptybuffer()
    End Sub

    Private Sub heater1_100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles heater1_100.Click

        TrackBar2.Value = 100
        TextBox7.Text = TrackBar2.Value
        fillbuffer(75, 100, 0, 0)
        HidDevice.Write(BufferOut)
        emptybuffer()
    End Sub

    ''' <summary>
    ''' Heater 2 presets use the same pattern with TrackBar3, TextBox8 and code 74.
    ''' </summary>
    Private Sub heater2_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles heater2_0.Click

        TrackBar3.Value = 0
        TextBox8.Text = TrackBar3.Value
        fillbuffer(74, 0, 0, 0)
        HidDevice.Write(BufferOut)
        emptybuffer()
    End Sub

    Private Sub heater2_25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles heater2_25.Click

        TrackBar3.Value = 25
        TextBox8.Text = TrackBar3.Value
        fillbuffer(74, 25, 0, 0)
        HidDevice.Write(BufferOut)
        emptybuffer()
    End Sub

    Private Sub heater2_50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles heater2_50.Click

        TrackBar3.Value = 50
        TextBox8.Text = TrackBar3.Value
        fillbuffer(74, 50, 0, 0)
        HidDevice.Write(BufferOut)
        emptybuffer()
    End Sub

    Private Sub heater2_75_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles heater2_75.Click

        TrackBar3.Value = 75
        TextBox8.Text = TrackBar3.Value
        fillbuffer(74, 75, 0, 0)
        HidDevice.Write(BufferOut)
        emptybuffer()
    End Sub

    Private Sub heater2_100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles heater2_100.Click

        TrackBar3.Value = 100
        TextBox8.Text = TrackBar3.Value
        fillbuffer(74, 100, 0, 0)
        HidDevice.Write(BufferOut)
        emptybuffer()
    End Sub

    ''' <summary>
    ''' Heater 3 presets use TrackBar4, TextBox9 and code 73.
    ''' </summary>
    Private Sub heater3_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles heater3_0.Click

        TrackBar4.Value = 0
        TextBox9.Text = TrackBar4.Value
        fillbuffer(73, 0, 0, 0)
        HidDevice.Write(BufferOut)
        emptybuffer()
    End Sub

    Private Sub heater3_25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles heater3_25.Click

        TrackBar4.Value = 25
        TextBox9.Text = TrackBar4.Value
        fillbuffer(73, 25, 0, 0)
        HidDevice.Write(BufferOut)
        emptybuffer()
    End Sub

    Private Sub heater3_50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles heater3_50.Click

        TrackBar4.Value = 50
        TextBox9.Text = TrackBar4.Value
        fillbuffer(73, 50, 0, 0)
        HidDevice.Write(BufferOut)
        emptybuffer()
    End Sub

    Private Sub heater3_75_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles heater3_75.Click

        TrackBar4.Value = 75
        TextBox9.Text = TrackBar4.Value
        fillbuffer(73, 75, 0, 0)
        HidDevice.Write(BufferOut)
        emptybuffer()
    End Sub

    Private Sub heater3_100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles heater3_100.Click

        TrackBar4.Value = 100
        TextBox9.Text = TrackBar4.Value
        fillbuffer(73, 100, 0, 0)
        HidDevice.Write(BufferOut)
        emptybuffer()
    End Sub

    ''' <summary>
    ''' Heater 4 presets use TrackBar5, TextBox10 and code 72.
    ''' </summary>
    Private Sub heater4_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles heater4_0.Click

        TrackBar5.Value = 0
        TextBox10.Text = TrackBar5.Value
        fillbuffer(72, 0, 0, 0)
        HidDevice.Write(BufferOut)
        emptybuffer()
    End Sub

    Private Sub heater4_25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles heater4_25.Click

        TrackBar5.Value = 25
        TextBox10.Text = TrackBar5.Value
        fillbuffer(72, 25, 0, 0)
        HidDevice.Write(BufferOut)
        emptybuffer()
    End Sub

    Private Sub heater4_50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles heater4_50.Click

        TrackBar5.Value = 50
        TextBox10.Text = TrackBar5.Value
        fillbuffer(72, 50, 0, 0)
        HidDevice.Write(BufferOut)
        emptybuffer()
    End Sub

    Private Sub heater4_75_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles heater4_75.Click

        TrackBar5.Value = 75
        TextBox10.Text = TrackBar5.Value
        fillbuffer(72, 75, 0, 0)
        HidDevice.Write(BufferOut)
        emptybuffer()
    End Sub

    Private Sub heater4_100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles heater4_100.Click

        TrackBar5.Value = 100
        TextBox10.Text = TrackBar5.Value
        fillbuffer(72, 100, 0, 0)
        HidDevice.Write(BufferOut)
        emptybuffer()
    End Sub
    Private Sub FileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileToolStripMenuItem.Click
    End Sub

    ''' <summary>
    ''' Switches the whole window between two looks, based on the menu item's Checked state at the
    ''' time of the click. Any new command control needs a line in both branches, or it keeps the
    ''' other look.
    ''' </summary>
    Private Sub NightVisionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NightVisionToolStripMenuItem.Click

        ' Unchecked gives the day look: pb_dv shows, pb_nv hides, every listed control gets a
        ' transparent background and black text, and the menu text turns white.
        If NightVisionToolStripMenuItem.Checked = False Then
            pb_dv.Visible = True
            pb_nv.Visible = False
            r1on.BackColor = Drawing.Color.Transparent
            r2on.BackColor = Drawing.Color.Transparent
            r3on.BackColor = Drawing.Color.Transparent
            r4on.BackColor = Drawing.Color.Transparent
            r5on.BackColor = Drawing.Color.Transparent
            r6on.BackColor = Drawing.Color.Transparent
            r7on.BackColor = Drawing.Color.Transparent
            r8on.BackColor = Drawing.Color.Transparent
            r1off.BackColor = Drawing.Color.Transparent
            r2off.BackColor = Drawing.Color.Transparent
            r3off.BackColor = Drawing.Color.Transparent
            r4off.BackColor = Drawing.Color.Transparent
            r5off.BackColor = Drawing.Color.Transparent
            r6off.BackColor = Drawing.Color.Transparent
            r7off.BackColor = Drawing.Color.Transparent
            r8off.BackColor = Drawing.Color.Transparent

            Focus_In.BackColor = Drawing.Color.Transparent
            Focus_Out.BackColor = Drawing.Color.Transparent
            focus0.BackColor = Drawing.Color.Transparent
            focus25.BackColor = Drawing.Color.Transparent
            focus50.BackColor = Drawing.Color.Transparent
            focus75.BackColor = Drawing.Color.Transparent
            focus100.BackColor = Drawing.Color.Transparent

            btnConnect.BackColor = Drawing.Color.Transparent
            btnGoto.BackColor = Drawing.Color.Transparent
            btnOff.BackColor = Drawing.Color.Transparent
            btnOn.BackColor = Drawing.Color.Transparent
            btnP1.BackColor = Drawing.Color.Transparent
            btnP2.BackColor = Drawing.Color.Transparent
            btnP3.BackColor = Drawing.Color.Transparent
            btnP4.BackColor = Drawing.Color.Transparent
            btnSave.BackColor = Drawing.Color.Transparent
            btnExit.BackColor = Drawing.Color.Transparent
            btnSet.BackColor = Drawing.Color.Transparent

            heater1_0.BackColor = Drawing.Color.Transparent
            heater1_25.BackColor = Drawing.Color.Transparent
            heater1_50.BackColor = Drawing.Color.Transparent
            heater1_75.BackColor = Drawing.Color.Transparent
            heater1_100.BackColor = Drawing.Color.Transparent
            heater2_0.BackColor = Drawing.Color.Transparent
            heater2_25.BackColor = Drawing.Color.Transparent
            heater2_50.BackColor = Drawing.Color.Transparent
            heater2_75.BackColor = Drawing.Color.Transparent
            heater2_100.BackColor = Drawing.Color.Transparent
            heater3_0.BackColor = Drawing.Color.Transparent
            heater3_25.BackColor = Drawing.Color.Transparent
            heater3_50.BackColor = Drawing.Color.Transparent
            heater3_75.BackColor = Drawing.Color.Transparent
            heater3_100.BackColor = Drawing.Color.Transparent
            heater4_0.BackColor = Drawing.Color.Transparent
            heater4_25.BackColor = Drawing.Color.Transparent
            heater4_50.BackColor = Drawing.Color.Transparent
            heater4_75.BackColor = Drawing.Color.Transparent
            heater4_100.BackColor = Drawing.Color.Transparent

            'All Labels
            r1on.ForeColor = Drawing.Color.Black
            r2on.ForeColor = Drawing.Color.Black
            r3on.ForeColor = Drawing.Color.Black
            r4on.ForeColor = Drawing.Color.Black
            r5on.ForeColor = Drawing.Color.Black
            r6on.ForeColor = Drawing.Color.Black
            r7on.ForeColor = Drawing.Color.Black
            r8on.ForeColor = Drawing.Color.Black
            r1off.ForeColor = Drawing.Color.Black
            r2off.ForeColor = Drawing.Color.Black
            r3off.ForeColor = Drawing.Color.Black
            r4off.ForeColor = Drawing.Color.Black
            r5off.ForeColor = Drawing.Color.Black
            r6off.ForeColor = Drawing.Color.Black
            r7off.ForeColor = Drawing.Color.Black
            r8off.ForeColor = Drawing.Color.Black

            Focus_In.ForeColor = Drawing.Color.Black
            Focus_Out.ForeColor = Drawing.Color.Black
            focus0.ForeColor = Drawing.Color.Black
            focus25.ForeColor = Drawing.Color.Black
            focus50.ForeColor = Drawing.Color.Black
            focus75.ForeColor = Drawing.Color.Black
            focus100.ForeColor = Drawing.Color.Black

            btnConnect.ForeColor = Drawing.Color.Black
            btnGoto.ForeColor = Drawing.Color.Black
            btnOff.ForeColor = Drawing.Color.Black
            btnOn.ForeColor = Drawing.Color.Black
            btnP1.ForeColor = Drawing.Color.Black
            btnP2.ForeColor = Drawing.Color.Black
            btnP3.ForeColor = Drawing.Color.Black
            btnP4.ForeColor = Drawing.Color.Black
            btnSave.ForeColor = Drawing.Color.Black
            btnExit.ForeColor = Drawing.Color.Black
            btnSet.ForeColor = Drawing.Color.Black

            heater1_0.ForeColor = Drawing.Color.Black
            heater1_25.ForeColor = Drawing.Color.Black
            heater1_50.ForeColor = Drawing.Color.Black
            heater1_75.ForeColor = Drawing.Color.Black
            heater1_100.ForeColor = Drawing.Color.Black
            heater2_0.ForeColor = Drawing.Color.Black
            heater2_25.ForeColor = Drawing.Color.Black
            heater2_50.ForeColor = Drawing.Color.Black
            heater2_75.ForeColor = Drawing.Color.Black
            heater2_100.ForeColor = Drawing.Color.Black
            heater3_0.ForeColor = Drawing.Color.Black
            heater3_25.ForeColor = Drawing.Color.Black
            heater3_50.ForeColor = Drawing.Color.Black
            heater3_75.ForeColor = Drawing.Color.Black
            heater3_100.ForeColor = Drawing.Color.Black
            heater4_0.ForeColor = Drawing.Color.Black
            heater4_25.ForeColor = Drawing.Color.Black
            heater4_50.ForeColor = Drawing.Color.Black
            heater4_75.ForeColor = Drawing.Color.Black
            heater4_100.ForeColor = Drawing.Color.Black
            MenuStrip1.ForeColor = Drawing.Color.White

        Else
            ' Checked gives the night look: pb_nv shows and backgrounds and menu text turn dark
            ' red. This branch sets no ForeColor on the other controls, so they keep the text
            ' colour from the last day pass or from the designer.
            pb_dv.Visible = False
            pb_nv.Visible = True
            r1on.BackColor = Color.DarkRed
            r2on.BackColor = Color.DarkRed
            r3on.BackColor = Color.DarkRed
            r4on.BackColor = Color.DarkRed
            r5on.BackColor = Color.DarkRed
            r6on.BackColor = Color.DarkRed
            r7on.BackColor = Color.DarkRed
            r8on.BackColor = Color.DarkRed
            r1off.BackColor = Color.DarkRed
            r2off.BackColor = Color.DarkRed
            r3off.BackColor = Color.DarkRed
            r4off.BackColor = Color.DarkRed
            r5off.BackColor = Color.DarkRed
            r6off.BackColor = Color.DarkRed
            r7off.BackColor = Color.DarkRed
            r8off.BackColor = Color.DarkRed

            Focus_In.BackColor = Color.DarkRed
            Focus_Out.BackColor = Color.DarkRed
            focus0.BackColor = Color.DarkRed
            focus25.BackColor = Color.DarkRed
            focus50.BackColor = Color.DarkRed
            focus75.BackColor = Color.DarkRed
            focus100.BackColor = Color.DarkRed

            btnConnect.BackColor = Color.DarkRed
            btnGoto.BackColor = Color.DarkRed
            btnOff.BackColor = Color.DarkRed
            btnOn.BackColor = Color.DarkRed
            btnP1.BackColor = Color.DarkRed
            btnP2.BackColor = Color.DarkRed
            btnP3.BackColor = Color.DarkRed
            btnP4.BackColor = Color.DarkRed
            btnSave.BackColor = Color.DarkRed
            btnExit.BackColor = Color.DarkRed
            btnSet.BackColor = Color.DarkRed

            heater1_0.BackColor = Color.DarkRed
            heater1_25.BackColor = Color.DarkRed
            heater1_50.BackColor = Color.DarkRed
            heater1_75.BackColor = Color.DarkRed
            heater1_100.BackColor = Color.DarkRed
            heater2_0.BackColor = Color.DarkRed
            heater2_25.BackColor = Color.DarkRed
            heater2_50.BackColor = Color.DarkRed
            heater2_75.BackColor = Color.DarkRed
            heater2_100.BackColor = Color.DarkRed
            heater3_0.BackColor = Color.DarkRed
            heater3_25.BackColor = Color.DarkRed
            heater3_50.BackColor = Color.DarkRed
            heater3_75.BackColor = Color.DarkRed
            heater3_100.BackColor = Color.DarkRed
            heater4_0.BackColor = Color.DarkRed
            heater4_25.BackColor = Color.DarkRed
            heater4_50.BackColor = Color.DarkRed
            heater4_75.BackColor = Color.DarkRed
            heater4_100.BackColor = Color.DarkRed

            MenuStrip1.ForeColor = Color.DarkRed
        End If
    End Sub

    ''' <summary>
    ''' Writes every setting as text under s_csDriverID in the Focuser profile. loadsettings reads
    ''' back the same keys, so both must change together.
    ''' </summary>
    Private Sub savevalues()
        Dim P As ASCOM.Helper.Profile
        P = New ASCOM.Helper.Profile
        P.DeviceTypeV = "Focuser"

        ' Heater levels are taken from the text boxes, not the trackbars. Scroll and the presets
        ' keep the two equal.
        P.WriteValue(s_csDriverID, "H1", TextBox7.Text)
        P.WriteValue(s_csDriverID, "H2", TextBox8.Text)
        P.WriteValue(s_csDriverID, "H3", TextBox9.Text)
        P.WriteValue(s_csDriverID, "H4", TextBox10.Text)

        P.WriteValue(s_csDriverID, "FSpeed", txtFSpeed.Text)

        ' This overwrites the position that the focus handlers keep up to date with whatever
        ' txtCurrent shows at save time. The handlers refresh it after each press, so any hand
        ' edit to the box is saved as the new position.
        P.WriteValue(s_csDriverID, "LastPos", txtCurrent.Text)

        P.WriteValue(s_csDriverID, "FP1", txtP1.Text)
        P.WriteValue(s_csDriverID, "FP2", txtP2.Text)
        P.WriteValue(s_csDriverID, "FP3", txtP3.Text)
        P.WriteValue(s_csDriverID, "FP4", txtP4.Text)


        P.WriteValue(s_csDriverID, "R1Name", R1_Name.Text)
        P.WriteValue(s_csDriverID, "R2Name", R2_Name.Text)
        P.WriteValue(s_csDriverID, "R3Name", R3_Name.Text)
        P.WriteValue(s_csDriverID, "R4Name", R4_Name.Text)
        P.WriteValue(s_csDriverID, "R5Name", R5_Name.Text)
        P.WriteValue(s_csDriverID, "R6Name", R6_Name.Text)
        P.WriteValue(s_csDriverID, "R7Name", R7_Name.Text)
        P.WriteValue(s_csDriverID, "R8Name", R8_Name.Text)


        ' The mode is stored as "Cont" or "Step". loadsettings treats anything other than "Step"
        ' as continuous.
        If rdoCont.Checked = True Then
            P.WriteValue(s_csDriverID, "FMode", "Cont") 'save continuous here
        Else
            P.WriteValue(s_csDriverID, "FMode", "Step")
        End If
        P.WriteValue(s_csDriverID, "FSteps", txtSteps.Text)
        ' Swap is stored as "1" or "0", and only "1" ticks chkSwap again on load.
        If chkSwap.Checked = True Then
            P.WriteValue(s_csDriverID, "Swap", "1") 'Swap Checked
        Else
            P.WriteValue(s_csDriverID, "Swap", "0")
        End If

        P.WriteValue(s_csDriverID, "H1Text", txtH1Name.Text)
        P.WriteValue(s_csDriverID, "H2Text", txtH2Name.Text)
        P.WriteValue(s_csDriverID, "H3Text", txtH3Name.Text)
        P.WriteValue(s_csDriverID, "H4Text", txtH4Name.Text)

        ' The confirmation is shown only after all writes have completed without an exception.
        MessageBox.Show("Values have been saved.", "Mount Hub Pro", MessageBoxButtons.OK)

    End Sub

    ''' <summary>
    ''' Fills the window from the profile keys that main_frm_Load writes as defaults and savevalues stores.
    ''' </summary>
    Private Sub loadsettings()
        Dim P As New ASCOM.Helper.Profile
        P.DeviceTypeV = "Focuser"

        ' The stored text is converted to Integer implicitly when assigned to Value. The text
        ' boxes are then copied from the bars, so they show the converted numbers.
        TrackBar2.Value = P.GetValue(s_csDriverID, "H1")
        TrackBar3.Value = P.GetValue(s_csDriverID, "H2")
        TrackBar4.Value = P.GetValue(s_csDriverID, "H3")
        TrackBar5.Value = P.GetValue(s_csDriverID, "H4")
        TextBox7.Text = TrackBar2.Value
        TextBox8.Text = TrackBar3.Value
        TextBox9.Text = TrackBar4.Value
        TextBox10.Text = TrackBar5.Value
        txtH1Name.Text = P.GetValue(s_csDriverID, "H1Text")
        txtH2Name.Text = P.GetValue(s_csDriverID, "H2Text")
        txtH3Name.Text = P.GetValue(s_csDriverID, "H3Text")
        txtH4Name.Text = P.GetValue(s_csDriverID, "H4Text")

        ' FSpeed is stored as the displayed percentage. The bar is set to its inverse, so a stored
        ' 25 puts TrackBar1 at 75, the same as the 25% preset.
        txtFSpeed.Text = P.GetValue(s_csDriverID, "FSpeed")
        TrackBar1.Value = 100 - txtFSpeed.Text
        txtCurrent.Text = P.GetValue(s_csDriverID, "LastPos")
        txtP1.Text = P.GetValue(s_csDriverID, "FP1")
        txtP2.Text = P.GetValue(s_csDriverID, "FP2")
        txtP3.Text = P.GetValue(s_csDriverID, "FP3")
        txtP4.Text = P.GetValue(s_csDriverID, "FP4")

        R1_Name.Text = P.GetValue(s_csDriverID, "R1Name")
        R2_Name.Text = P.GetValue(s_csDriverID, "R2Name")
        R3_Name.Text = P.GetValue(s_csDriverID, "R3Name")
        R4_Name.Text = P.GetValue(s_csDriverID, "R4Name")
        R5_Name.Text = P.GetValue(s_csDriverID, "R5Name")
        R6_Name.Text = P.GetValue(s_csDriverID, "R6Name")
        R7_Name.Text = P.GetValue(s_csDriverID, "R7Name")
        R8_Name.Text = P.GetValue(s_csDriverID, "R8Name")

        ' Both radio buttons are set explicitly from the one stored mode, so exactly one ends up
        ' checked whatever the key holds.
        rdoStep.Checked = P.GetValue(s_csDriverID, "FMode") = "Step"
        rdoCont.Checked = Not rdoStep.Checked
        txtSteps.Text = P.GetValue(s_csDriverID, "FSteps")
        chkSwap.Checked = P.GetValue(s_csDriverID, "Swap") = "1"
    End Sub

    ''' <summary>
    ''' The focuser position kept in the profile; the device is never asked for it.
    ''' </summary>
    Private Function GetLastPos() As Integer
        ' Each call opens its own Profile and converts the stored "LastPos" text to Integer. A
        ' step move reads it before and after it writes.
        Dim P As New ASCOM.Helper.Profile
        P.DeviceTypeV = "Focuser"
        Return P.GetValue(s_csDriverID, "LastPos")
    End Function

    ''' <summary>
    ''' Stores the position under the same "LastPos" key that GetLastPos reads and savevalues
    ''' overwrites from txtCurrent.
    ''' </summary>
    Private Sub UpdateRegPos(ByVal pos As Integer)
        Dim P As New ASCOM.Helper.Profile
        P.DeviceTypeV = "Focuser"
        P.WriteValue(s_csDriverID, "LastPos", pos)
    End Sub

    ''' <summary>
    ''' The button and the menu item both go through savevalues, so both show the same confirmation.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        savevalues()

    End Sub

    Private Sub SaveValuesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveValuesToolStripMenuItem.Click
        savevalues()

    End Sub

    ''' <summary>
    ''' btnConnect, btnSave, btnExit, TrackBar1 and the text and mode inputs are not in this list or
    ''' in its counterpart, so they stay usable whichever of the two ran last.
    ''' </summary>
    Private Sub EnableFormControls()

        r1on.Enabled = True
        r2on.Enabled = True
        r3on.Enabled = True
        r4on.Enabled = True
        r5on.Enabled = True
        r6on.Enabled = True
        r7on.Enabled = True
        r8on.Enabled = True
        r1off.Enabled = True
        r2off.Enabled = True
        r3off.Enabled = True
        r4off.Enabled = True
        r5off.Enabled = True
        r6off.Enabled = True
        r7off.Enabled = True
        r8off.Enabled = True

        Focus_In.Enabled = True
        Focus_Out.Enabled = True
        btnGoto.Enabled = True
        btnOff.Enabled = True
        btnOn.Enabled = True
        btnP1.Enabled = True
        btnP2.Enabled = True
        btnP3.Enabled = True
        btnP4.Enabled = True

        heater1_0.Enabled = True
        heater1_25.Enabled = True
        heater1_50.Enabled = True
        heater1_75.Enabled = True
        heater1_100.Enabled = True
        heater2_0.Enabled = True
        heater2_25.Enabled = True
        heater2_50.Enabled = True
        heater2_75.Enabled = True
        heater2_100.Enabled = True
        heater3_0.Enabled = True
        heater3_25.Enabled = True
        heater3_50.Enabled = True
        heater3_75.Enabled = True
        heater3_100.Enabled = True
        heater4_0.Enabled = True
        heater4_25.Enabled = True
        heater4_50.Enabled = True
        heater4_75.Enabled = True
        heater4_100.Enabled = True

        TrackBar2.Enabled = True
        TrackBar3.Enabled = True
        TrackBar4.Enabled = True
        TrackBar5.Enabled = True
        btnSet.Enabled = True

        focus0.Enabled = True
        focus25.Enabled = True
        focus50.Enabled = True
        focus75.Enabled = True
        focus100.Enabled = True
    End Sub

    ''' <summary>
    ''' Counterpart of EnableFormControls with the same list of controls. Keep both lists in step so
    ''' that no command control stays enabled after the others are disabled.
    ''' </summary>
    Private Sub DisableFormControls()

        r1on.Enabled = False
        r2on.Enabled = False
        r3on.Enabled = False
        r4on.Enabled = False
        r5on.Enabled = False
        r6on.Enabled = False
        r7on.Enabled = False
        r8on.Enabled = False
        r1off.Enabled = False
        r2off.Enabled = False
        r3off.Enabled = False
        r4off.Enabled = False
        r5off.Enabled = False
        r6off.Enabled = False
        r7off.Enabled = False
        r8off.Enabled = False
        Focus_In.Enabled = False
        Focus_Out.Enabled = False
        btnGoto.Enabled = False
        btnOff.Enabled = False
        btnOn.Enabled = False
        btnP1.Enabled = False
        btnP2.Enabled = False
        btnP3.Enabled = False
        btnP4.Enabled = False
        heater1_0.Enabled = False
        heater1_25.Enabled = False
        heater1_50.Enabled = False
        heater1_75.Enabled = False
        heater1_100.Enabled = False
        heater2_0.Enabled = False
        heater2_25.Enabled = False
        heater2_50.Enabled = False
        heater2_75.Enabled = False
        heater2_100.Enabled = False
        heater3_0.Enabled = False
        heater3_25.Enabled = False
        heater3_50.Enabled = False
        heater3_75.Enabled = False
        heater3_100.Enabled = False
        heater4_0.Enabled = False
        heater4_25.Enabled = False
        heater4_50.Enabled = False
        heater4_75.Enabled = False
        heater4_100.Enabled = False
        TrackBar2.Enabled = False
        TrackBar3.Enabled = False
        TrackBar4.Enabled = False
        TrackBar5.Enabled = False
        btnSet.Enabled = False
        focus0.Enabled = False
        focus25.Enabled = False
        focus50.Enabled = False
        focus75.Enabled = False
        focus100.Enabled = False

    End Sub

    ''' <summary>
    ''' Uses the same close path as btnExit.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' exit program without saving
        Me.Close()

    End Sub

    Private Sub ConnectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectToolStripMenuItem.Click
        ' Reuses the button's handler, which receives the menu item as sender instead of the
        ' button.
        btnConnect_Click(sender, e)
    End Sub

    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click
        ' Opens frmGPS as a modal dialog owned by this window. The panel waits here until that
        ' dialog closes.
        Dim gps As New frmGPS
        gps.ShowDialog(Me)
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        ' The About text is fixed and reads nothing from the device or the profile.
        MessageBox.Show("Mount Hub Pro v1.5" & vbCrLf & "Control panel for the Mount Hub Pro relays, dew heaters and focuser.", "About Mount Hub Pro", MessageBoxButtons.OK)
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Closes the window without calling savevalues, so unsaved settings are lost unless Save
        ' was used first.
        Me.Close()
    End Sub

End Class
