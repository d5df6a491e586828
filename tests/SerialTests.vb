''' <summary>
''' Runs Form1's serial path end to end through Rig: text written by the controller process arrives
''' on SerialPort1, and commands the form writes come back as lines in rig.Received. Every test
''' builds its own Rig with the default settings, so the form starts with the port open on COM3 and
''' a 320 px map centred at (160, 160). Results that depend on the event thread are awaited with
''' Rig.Pump or HasReceived, which keep dispatching the form's messages while they wait.
''' </summary>
Public Class SerialTests
    <Fact>
    Public Sub ReportedHeadingIsShownAndOtherChunksAreDropped()
        Using rig As New Rig()
            Dim f As Form1 = rig.Form
            ' DataReceived runs on the port's own thread; the heading must reach Label1 on the form's.
            Dim offThread As Boolean = False
            ' The flag is ORed, so one off-thread set stays recorded even if later sets happen on
            ' the form's thread.
            AddHandler f.Label1.TextChanged, Sub() offThread = offThread Or f.Label1.InvokeRequired
            rig.Send("AZ=090" & vbCrLf)
            ' The reported "090" must show as "90", without the leading zero.
            Assert.True(Rig.Pump(Function() f.Label1.Text = "90"), "Label1 shows " & f.Label1.Text)
            Assert.False(offThread, "Label1 was set off the form's thread")
            Rig.Pump(Function() False, 100)
            ' The short pump lets the map redraw; the point 60 px right of centre lies on a 90
            ' degree bearing and must be blue.
            Assert.Equal(Color.Blue.ToArgb(), Rig.ScreenColor(f.PictureBox1, 160 + 60, 160).ToArgb())
            ' One chunk has the wrong prefix and one has a non-digit in the number; each must be
            ' read off the port yet leave the heading at 90.
            For Each chunk As String In {"XZ=123", "AZ=12X"}
                rig.Send(chunk & vbCrLf)
                Rig.Pump(Function() False, 300)
                Assert.Equal(0, f.SerialPort1.BytesToRead)
                Assert.Equal("90", f.Label1.Text)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub TurnAndStopButtonsDriveTheController()
        Using rig As New Rig()
            Dim f As Form1 = rig.Form
            ' With offset 0, L sets the target shown in Label5 to 184 and sends "L"; the test then
            ' waits for the reported heading to pass 300.
            Rig.RaiseClick(f.But_L)
            Assert.Equal("184", f.Label5.Text)
            Assert.True(rig.HasReceived("L"))
            Assert.True(Rig.Pump(Function() Val(f.Label1.Text) > 300), "Label1 shows " & f.Label1.Text)
            Rig.RaiseClick(f.But_STP)
            Assert.True(rig.HasReceived("A"))
            ' After stop sends "A", the target is set to the last reported heading.
            Assert.Equal(f.Label1.Text, f.Label5.Text)
            Rig.RaiseClick(f.But_R)
            ' R sets the target to 179.
            Assert.Equal("179", f.Label5.Text)
            Assert.True(rig.HasReceived("R"))
            Assert.True(Rig.Pump(Function() Val(f.Label1.Text) < 300), "Label1 shows " & f.Label1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ConnectButtonClosesAndOpensThePort()
        Using rig As New Rig()
            Dim f As Form1 = rig.Form
            ' The port closes while a reading is in hand (the handler waits in Me.Invoke until the
            ' form pumps again): the handler must then end, not spin on the closed port.
            rig.Send("AZ=090" & vbCrLf)
            ' Unlike Rig.Pump, Sleep dispatches no messages, so the reading is still waiting when
            ' the click closes the port.
            Threading.Thread.Sleep(300)
            Rig.RaiseClick(f.But_OnOff)
            Assert.Equal({"切断中", "ﾎﾟｰﾄ = False"}, {f.But_OnOff.Text, f.Label3.Text})
            Assert.False(f.SerialPort1.IsOpen)
            Rig.Pump(Function() False, 300)
            ' Over one second of pumping, the process's CPU time must grow by less than 500 ms; a
            ' loop on the closed port would use about a whole core.
            Dim cpu As TimeSpan = Process.GetCurrentProcess().TotalProcessorTime
            Rig.Pump(Function() False, 1000)
            Assert.True(Process.GetCurrentProcess().TotalProcessorTime - cpu < TimeSpan.FromMilliseconds(500), "a handler spins on the closed port")
            ' A second click on the same button opens the port again.
            Rig.RaiseClick(f.But_OnOff)
            Assert.Equal({"接続中", "ﾎﾟｰﾄ = True"}, {f.But_OnOff.Text, f.Label3.Text})
            Assert.True(f.SerialPort1.IsOpen)
        End Using
    End Sub

    <Fact>
    Public Sub TypedCommandReachesTheController()
        Using rig As New Rig()
            rig.Form.TextBox4.Text = "Z123"
            Rig.RaiseClick(rig.Form.Button8)
            ' OutputDataReceived strips the line ending, so the exact typed text is matched.
            Assert.True(rig.HasReceived("Z123"))
        End Using
    End Sub

    <Fact>
    Public Sub OptionSwitchesTurnPinkAndSwitchTheController()
        Using rig As New Rig()
            ' Grey is compared by ToArgb, because Color equality also compares names.
            Dim grey As Integer = Color.FromArgb(224, 224, 224).ToArgb()
            For n As Integer = 1 To 8
                ' Searching all children finds the switches inside their group boxes.
                Dim a As Control = rig.Form.Controls.Find("SWA" & n, True)(0)
                Dim b As Control = rig.Form.Controls.Find("SWB" & n, True)(0)
                Rig.RaiseClick(a)
                Assert.Equal({Color.Pink, Color.Pink}, {a.BackColor, b.BackColor})
                ' Each switch sends "Y", its number, then 1 for on or 0 for off; for example,
                ' switch 3 on sends "Y31". Either button of a pair sets both buttons.
                Assert.True(rig.HasReceived("Y" & n & "1"))
                Rig.RaiseClick(b)
                Assert.Equal({grey, grey}, {a.BackColor.ToArgb(), b.BackColor.ToArgb()})
                Assert.True(rig.HasReceived("Y" & n & "0"))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ClosedPortTurnButtonsOnlyShowDisconnected()
        Using rig As New Rig()
            Dim f As Form1 = rig.Form
            ' Closing the port directly leaves the button text unchanged, so the loop resets it
            ' before each click and each button must switch it to disconnected by itself.
            f.SerialPort1.Close()
            For Each button As Button In {f.But_L, f.But_STP, f.But_R}
                f.But_OnOff.Text = "接続中"
                Rig.RaiseClick(button)
                Assert.Equal({"切断中", "ﾎﾟｰﾄ = False"}, {f.But_OnOff.Text, f.Label3.Text})
            Next
            ' After a pause, nothing may have reached the controller.
            Rig.Pump(Function() False, 300)
            SyncLock rig.Received
                Assert.Empty(rig.Received)
            End SyncLock
        End Using
    End Sub
End Class
