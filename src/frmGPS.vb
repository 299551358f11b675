Imports System.IO.Ports
Imports System.Threading

Public Class frmGPS

    ' The worker that reads the port; a worker that is no longer this one stops.
    Private reader As Thread

    Private Sub frmGPS_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load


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
            reader = New Thread(AddressOf updategps)
            reader.IsBackground = True
            reader.Start()
        Else
            btn_Start.Text = "Update"
            reader = Nothing
        End If
    End Sub
    Private Sub updategps()
        Me.Invoke(New MethodInvoker(Sub() btn_Start.Text = "&Updating"))

        ' A restarted worker waits here until the one before it has closed the port.
        SyncLock sPort
            Try
                If sPort.IsOpen Then
                    sPort.Close()
                End If
                Me.Invoke(New MethodInvoker(Sub() sPort.PortName = cbPort.Text))
                sPort.BaudRate = 4800
                sPort.Parity = Parity.None
                sPort.StopBits = StopBits.One
                sPort.DataBits = 8
                sPort.ReadTimeout = 1000

                If Not sPort.IsOpen Then
                    sPort.Open()
                End If

                While True
                    Dim strarray() As String
                    Dim val As String = ""
                    Try
                        val = sPort.ReadLine()
                    Catch ex As TimeoutException
                    End Try

                    strarray = Split(val, ",")
                    If Microsoft.VisualBasic.Left(strarray(0), 1) = "$" Then
                        Me.Invoke(New MethodInvoker(Sub()
                                                        ' Keeps at most 27 sentences, dropping the oldest first.
                                                        If ListBox1.Items.Count >= 27 Then
                                                            ListBox1.Items.Remove(ListBox1.Items.Item(0))
                                                        End If
                                                        ListBox1.Items.Add(val)
                                                    End Sub))

                    End If

                    If Microsoft.VisualBasic.Left(strarray(0), 6) = "$GPGLL" Then

                        ' Fields 1 and 3, latitude and longitude, are shown as received, unconverted.
                        Me.Invoke(New MethodInvoker(Sub()
                                                        txt_Lat.Text = strarray(1)
                                                        txt_Long.Text = strarray(3)
                                                    End Sub))
                    End If

                    ' The loop runs until a second click or closing the form replaces this worker.
                    ' ReadLine waits at most a second, so the stop happens within a second even when
                    ' no line arrives.
                    If reader IsNot Thread.CurrentThread Then
                        sPort.Close()
                        Thread.CurrentThread.Abort()
                    End If
                    Application.DoEvents()
                End While
            Catch ex As Exception
                ' A port that is missing, busy or unplugged ends the run; a stopped run ends quietly.
                If reader Is Thread.CurrentThread Then
                    Me.BeginInvoke(New MethodInvoker(Sub()
                                                         btn_Start.Text = "Update"
                                                         MessageBox.Show(Me, ex.Message, "Mount Hub Pro", MessageBoxButtons.OK)
                                                     End Sub))
                End If
            Finally
                sPort.Close()
            End Try
        End SyncLock
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Private Sub frmGPS_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        reader = Nothing
    End Sub

End Class
