' Stand-in for the host's serial event thread. Mono on Linux never raises SerialPort.DataReceived;
' on Windows the framework's own thread does. This launcher starts GALTEVIO.exe's own entry point
' (My.Application, so Form1 opens as it does on Windows) and, from a background thread, raises
' DataReceived on each open SerialPort of the open forms whenever bytes wait to be read, through
' Mono's internal SerialPort.OnDataReceived.
Public Module Launcher
    <STAThread()>
    Public Sub Main(ByVal args As String())
        StartEventThread()
        GetType(Form1).Assembly.EntryPoint.Invoke(Nothing, New Object() {args})
    End Sub

    Public Sub StartEventThread()
        Dim thread As New Threading.Thread(AddressOf RaiseDataReceived)
        thread.IsBackground = True
        thread.Start()
    End Sub

    Private Sub RaiseDataReceived()
        Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
        Dim onDataReceived As MethodInfo = GetType(SerialPort).GetMethod("OnDataReceived", flags, Nothing, New Type() {GetType(SerialDataReceivedEventArgs)}, Nothing)
        Dim newArgs As ConstructorInfo = GetType(SerialDataReceivedEventArgs).GetConstructor(flags, Nothing, New Type() {GetType(SerialData)}, Nothing)
        Do
            Threading.Thread.Sleep(20)
            Try
                For Each form As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                    For Each field As FieldInfo In form.GetType().GetFields(flags)
                        Dim port As SerialPort = TryCast(field.GetValue(form), SerialPort)
                        If port IsNot Nothing AndAlso port.IsOpen AndAlso port.BytesToRead > 0 Then
                            onDataReceived.Invoke(port, New Object() {newArgs.Invoke(New Object() {SerialData.Chars})})
                        End If
                    Next
                Next
            Catch ex As Exception
                ' A form that closes or a port that shuts while it is read is looked at again next time.
            End Try
        Loop
    End Sub
End Module
