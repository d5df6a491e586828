Imports System.Collections.Generic
Imports System.Reflection

''' <summary>
''' One test's Form1 as the program shows it: a settings file beside the exe, the controller stand-in
''' on the settings' port, and the launcher's event thread raising DataReceived.
''' </summary>
Public Class Rig
    Implements IDisposable

    Public Shared ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory
    Public Shared ReadOnly SettingsFile As String = Path.Combine(Folder, "GALTEVIO.DAT")
    Public Const DefaultSettings As String =
        "COMPORT = 3" & vbCrLf & "BAUDOT ETC = 9600,N,8,1" & vbCrLf & "OFFSET = 0" & vbCrLf &
        "PICTURE NO = 1" & vbCrLf & "PICTURE SIZE = 3" & vbCrLf & "CONTROL POSITION = 0" & vbCrLf &
        "TIMOR = 1" & vbCrLf & "Location_X = 100" & vbCrLf & "Location_Y = 100" & vbCrLf &
        "SW1 = SW1" & vbCrLf & "SW2 = SW2" & vbCrLf & "SW3 = SW3" & vbCrLf & "SW4 = SW4" & vbCrLf &
        "SW5 = SW5" & vbCrLf & "SW6 = SW6" & vbCrLf & "SW7 = SW7" & vbCrLf & "SW8 = SW8" & vbCrLf

    Public ReadOnly Form As Form1
    ''' <summary>The lines the controller stand-in has received.</summary>
    Public ReadOnly Received As New List(Of String)
    Private ReadOnly controller As Process
    Private ReadOnly portLink As String

    Shared Sub New()
        Launcher.StartEventThread()
    End Sub

    Public Sub New(Optional ByVal settings As String = DefaultSettings)
        Environment.CurrentDirectory = Folder
        File.WriteAllText(SettingsFile, settings)
        portLink = Path.Combine(Folder, "COM" & Setting(settings, "COMPORT"))
        controller = Process.Start(New ProcessStartInfo(Path.Combine(Folder, "rotator"), portLink) With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True})
        AddHandler controller.OutputDataReceived,
            Sub(sender, e)
                If e.Data IsNot Nothing Then SyncLock Received : Received.Add(e.Data) : End SyncLock
            End Sub
        controller.BeginOutputReadLine()
        Assert.True(Pump(Function() File.Exists(portLink)), "the controller stand-in is not on " & portLink)
        Form = New Form1()
        ' The program keeps its settings beside its exe; the test host's exe lies elsewhere.
        GetType(Form1).GetField("Ful_name", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(Form, SettingsFile)
        Form.Show()
        Pump(Function() False, 200)
    End Sub

    Public Shared Function Setting(ByVal text As String, ByVal key As String) As String
        For Each line As String In text.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            If line.StartsWith(key & " =") Then Return line.Substring(key.Length + 2).Trim()
        Next
        Return Nothing
    End Function

    Public Function Saved(ByVal key As String) As String
        Return Setting(File.ReadAllText(SettingsFile), key)
    End Function

    ''' <summary>Sends text to the port as the controller would.</summary>
    Public Sub Send(ByVal text As String)
        controller.StandardInput.Write(text)
        controller.StandardInput.Flush()
    End Sub

    Public Function HasReceived(ByVal line As String) As Boolean
        Return Pump(Function()
                        SyncLock Received
                            Return Received.Contains(line)
                        End SyncLock
                    End Function)
    End Function

    ''' <summary>Pumps the form's messages until the condition holds or the time is up.</summary>
    Public Shared Function Pump(ByVal condition As Func(Of Boolean), Optional ByVal milliseconds As Integer = 8000) As Boolean
        Dim until As Date = Now.AddMilliseconds(milliseconds)
        Do Until condition()
            If Now > until Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return True
    End Function

    ''' <summary>Raises a control's Click as a mouse click does, hidden or not.</summary>
    Public Shared Sub RaiseClick(ByVal control As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(control, New Object() {EventArgs.Empty})
        Application.DoEvents()
    End Sub

    ''' <summary>The colour shown on the screen at a point of a control.</summary>
    Public Shared Function ScreenColor(ByVal control As Control, ByVal x As Integer, ByVal y As Integer) As Color
        Using shot As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(shot)
            g.CopyFromScreen(control.PointToScreen(New Point(x, y)), Point.Empty, New Size(1, 1))
            Return shot.GetPixel(0, 0)
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Form.IsDisposed Then Form.Close()
        Form.Dispose()
        controller.Kill()
        controller.WaitForExit()
        File.Delete(portLink)
    End Sub
End Class
