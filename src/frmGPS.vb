Imports System.IO.Ports
Imports System.Threading

Public Class frmGPS

    Private Sub frmGPS_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load


        ' updategps sets control text from its own thread; this turns off the check that would
        ' otherwise throw there.
        Control.CheckForIllegalCrossThreadCalls = False
        Dim portName As String
        Dim ports As String()

        ports = SerialPort.GetPortNames

        cbPort.Text = "The following serial ports were found:"
        For Each portName In ports
            cbPort.Items.Add(portName)
        Next
        If cbPort.Items.Count > 0 Then
            cbPort.SelectedIndex = 0
        End If


    End Sub
    Private Sub btn_Start_Click(sender As System.Object, e As System.EventArgs) Handles btn_Start.Click
        If btn_Start.Text = "Update" Then
            btn_Start.Text = "Updating"
            Dim Thread2 As New Thread(AddressOf updategps)
            Thread2.Start()
        Else
            btn_Start.Text = "Update"
        End If
    End Sub
    Private Sub updategps()
        btn_Start.Text = "&Updating"

        Dim getdata As Boolean = False
        If sPort.IsOpen Then
            sPort.Close()
        End If
        sPort.PortName = cbPort.Text
        sPort.BaudRate = 4800
        sPort.Parity = Parity.None
        sPort.StopBits = StopBits.One
        sPort.DataBits = 8

        If Not sPort.IsOpen Then
            sPort.Open()
        End If

        While True
            Dim strarray() As String
            Dim val As String = sPort.ReadLine()

            strarray = Split(val, ",")
            If Microsoft.VisualBasic.Left(strarray(0), 1) = "$" Then
                ' Keeps at most 27 sentences, dropping the oldest first.
                If ListBox1.Items.Count >= 27 Then
                    ListBox1.Items.Remove(ListBox1.Items.Item(0))
                End If
                ListBox1.Items.Add(val)

            End If

            If Microsoft.VisualBasic.Left(strarray(0), 6) = "$GPGLL" Then

                ' Field 1 is shown as received, unconverted.
                txt_Lat.Text = strarray(1)
                getdata = True
            End If

            ' The loop runs until a second click sets the text back to exactly "Update". ReadLine
            ' blocks, so the stop only happens after the next line arrives.
            If btn_Start.Text = "Update" Then
                sPort.Close()
                Thread.CurrentThread.Abort()
            End If
            Application.DoEvents()
        End While
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

End Class
