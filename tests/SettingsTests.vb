''' <summary>
''' Checks how Form1 reads, applies and writes its settings file, GALTEVIO.DAT, in the test folder.
''' The first test runs the program as its own process with no file present. The others go through
''' Rig, which writes the file before the form loads and points the form at it; each change is then
''' read back from the file with Rig.Saved. Sizes are checked in pixels for each map size, for
''' example 320 px at size 3.
''' </summary>
Public Class SettingsTests
    <Fact>
    Public Sub FirstStartWritesDefaultSettingsAndEnds()
        ' With no file present, the start is a first start.
        File.Delete(Rig.SettingsFile)
        Using program As Process = Process.Start(New ProcessStartInfo("mono", "GALTEVIO.exe") With {
                .WorkingDirectory = Rig.Folder, .UseShellExecute = False})
            ' The message box that tells of the new file is answered with Return.
            Dim until As Date = Now.AddSeconds(30)
            ' Polls every 500 ms for up to 30 s. Once the file exists, the message box is up, so
            ' xdotool sends Return to every visible window it matches.
            Do Until program.WaitForExit(500) OrElse Now > until
                If File.Exists(Rig.SettingsFile) Then
                    Process.Start("xdotool", "search --onlyvisible --name .* key --window %@ Return").WaitForExit()
                End If
            Loop
            ' HasExited is read before the kill, so the assertion reports whether the program
            ' ended by itself.
            Dim ended As Boolean = program.HasExited
            If Not ended Then program.Kill()
            Assert.True(ended, "the program did not end after the message box")
        End Using
        ' The written file must be the defaults followed by one Environment.NewLine.
        Assert.Equal(Rig.DefaultSettings & Environment.NewLine, File.ReadAllText(Rig.SettingsFile))
    End Sub

    <Fact>
    Public Sub StartAppliesSettingsAndOpensThePort()
        ' Every setting except SW2 to SW8 moves off its default, so each assertion can pass only
        ' if the value came from the file.
        Dim settings As String = Rig.DefaultSettings.Replace("COMPORT = 3", "COMPORT = 4") _
            .Replace("9600", "4800").Replace("OFFSET = 0", "OFFSET = 5").Replace("PICTURE NO = 1", "PICTURE NO = 2") _
            .Replace("PICTURE SIZE = 3", "PICTURE SIZE = 2").Replace("CONTROL POSITION = 0", "CONTROL POSITION = 1") _
            .Replace("TIMOR = 1", "TIMOR = 0").Replace("Location_X = 100", "Location_X = 150") _
            .Replace("Location_Y = 100", "Location_Y = 120").Replace("SW1 = SW1", "SW1 = ANTENNA")
        Using rig As New Rig(settings)
            Dim f As Form1 = rig.Form
            Assert.Equal(280, f.PictureBox1.Width)
            Assert.Equal(62, f.SWB1.Width)
            Assert.True(f.GroupBox4.Visible)
            ' With the options area shown, the height is the map plus 281: 280 + 281 = 561.
            Assert.Equal(280 + 281, f.Height)
            Assert.False(f.TimeOnOff.Checked)
            ' TIMOR = 0 unchecks TimeOnOff and hides all three clock labels.
            Assert.False(f.JST.Visible Or f.GMT.Visible Or f.USA.Visible)
            ' PICTURE NO n selects worldn.bmp, so 2 gives world2.bmp.
            Assert.Equal("world2.bmp", f.ComboBox1.Text, ignoreCase:=True)
            Assert.Equal(New Point(150, 120), f.Location)
            ' The SW1 name goes on both buttons of pair 1 with a 10 pt font, while SW2 keeps its
            ' default name and a different font size.
            Assert.Equal({"ANTENNA", "ANTENNA", "SW2"}, {f.SWA1.Text, f.SWB1.Text, f.SWA2.Text})
            Assert.Equal({10.0F, 10.0F}, {f.SWA1.Font.Size, f.SWB1.Font.Size})
            Assert.NotEqual(10.0F, f.SWA2.Font.Size)
            Assert.Equal({"4", "4800,N,8,1", "5"}, {f.TextBox1.Text, f.TextBox2.Text, f.TextBox3.Text})
            Assert.True(f.SerialPort1.IsOpen)
            ' The port number comes from COMPORT, and the baud rate from the first field of BAUDOT
            ' ETC.
            Assert.Equal({"COM4", "4800"}, {f.SerialPort1.PortName, CStr(f.SerialPort1.BaudRate)})
            Assert.Equal("接続中", f.But_OnOff.Text)
        End Using
    End Sub

    <Fact>
    Public Sub BoxChangesWriteSettings()
        Using rig As New Rig()
            Dim f As Form1 = rig.Form
            ' Each box change is written to the file at once, with no separate save step.
            f.TextBox3.Text = "7"
            Assert.Equal("7", rig.Saved("OFFSET"))
            ' Text that sorts before "0" becomes 0.
            f.TextBox3.Text = "-5"
            ' Both the box and the file are reset.
            Assert.Equal("0", f.TextBox3.Text)
            Assert.Equal("0", rig.Saved("OFFSET"))
            f.TextBox2.Text = "19200,N,8,1"
            Assert.Equal("19200,N,8,1", rig.Saved("BAUDOT ETC"))
            ' Checking SW_Option writes CONTROL POSITION = 1 and shows GroupBox4.
            f.SW_Option.Checked = True
            Assert.Equal("1", rig.Saved("CONTROL POSITION"))
            Assert.True(f.GroupBox4.Visible)
            f.TimeOnOff.Checked = False
            Assert.Equal("0", rig.Saved("TIMOR"))
            Assert.False(f.JST.Visible Or f.GMT.Visible Or f.USA.Visible)
            f.TimeOnOff.Checked = True
            Assert.Equal("1", rig.Saved("TIMOR"))
            Assert.True(f.JST.Visible And f.GMT.Visible And f.USA.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub MapSizeAndChoiceWriteSettings()
        ' Both tables are indexed by map size, so entry 0 is unused; for example, size 5 gives a
        ' 530 px map with 57 px switches, the same switch width as size 1.
        Dim maps As Integer() = {0, 260, 280, 320, 400, 530, 750, 880}
        Dim switches As Integer() = {0, 57, 62, 73, 87, 57, 87, 97}
        Using rig As New Rig()
            Dim f As Form1 = rig.Form
            For size As Integer = 1 To 7
                ' Each new value resizes the map and the switches and saves PICTURE SIZE.
                f.NumericUpDown1.Value = size
                Assert.Equal(New Size(maps(size), maps(size)), f.PictureBox1.Size)
                Assert.Equal(switches(size), f.SWB8.Width)
                Assert.Equal(CStr(size), rig.Saved("PICTURE SIZE"))
            Next
            Dim before As Image = f.PictureBox1.Image
            ' Index 2 is the third map, so it saves PICTURE NO = 3; NotSame shows a new image was
            ' loaded.
            f.ComboBox1.SelectedIndex = 2
            Assert.Equal("world3.bmp", f.ComboBox1.Text, ignoreCase:=True)
            Assert.NotSame(before, f.PictureBox1.Image)
            Assert.Equal("3", rig.Saved("PICTURE NO"))
        End Using
    End Sub

    <Fact>
    Public Sub PortPickWindowPositionAndClosingWriteSettings()
        Using rig As New Rig()
            Dim f As Form1 = rig.Form
            ' Picking COM5 puts only its number in TextBox1.
            f.ComboBox2.Items.Add("COM5")
            f.ComboBox2.SelectedItem = "COM5"
            Assert.Equal("5", f.TextBox1.Text)
            f.Location = New Point(210, 160)
            ' The location button saves the port and the window position; the port typed
            ' afterwards is saved only when the form closes.
            Rig.RaiseClick(f.But_Location)
            Assert.Equal({"5", "210", "160"}, {rig.Saved("COMPORT"), rig.Saved("Location_X"), rig.Saved("Location_Y")})
            f.TextBox1.Text = "6"
            f.Close()
            Assert.Equal("6", rig.Saved("COMPORT"))
        End Using
    End Sub

    <Fact>
    Public Sub TabsSizeTheWindow()
        Using rig As New Rig()
            Dim f As Form1 = rig.Form
            For Each tab As Integer In {1, 2}
                f.TabControl1.SelectedIndex = tab
                Rig.Pump(Function() False, 100)
                ' Tabs 1 and 2 both give a fixed 360 x 610 window.
                Assert.Equal(New Size(360, 610), f.Size)
            Next
            f.TabControl1.SelectedIndex = 0
            Rig.Pump(Function() False, 100)
            ' Tab 0 sizes the window from the map: at size 3, 320 + 45 by 320 + 190 gives 365 x
            ' 510.
            Assert.Equal(New Size(320 + 45, 320 + 190), f.Size)
        End Using
    End Sub
End Class
