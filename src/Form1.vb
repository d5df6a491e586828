' Runs a desktop window that drives an antenna rotator controller over a serial port and draws its
' heading on a map picture. Form1_Load reads the key = value settings file into the shared fields,
' opens the port and sizes the window. It sets ST_Load only after that, and every handler that
' saves through Touroku_Click waits for it. Controller lines of the form AZ=ddd arrive on the
' DataReceived worker thread and are passed to the UI thread with Invoke, which redraws the lines
' on the map. Clicking the map turns the click point into a heading and sends an M command. Each
' change of settings rewrites the whole file.
Imports System.IO

Public Class Form1
    ''' <summary>
    ''' Settings file kept next to the executable. Form1_Load reads it (or creates it and quits),
    ''' and Touroku_Click overwrites all of it on each save.
    ''' </summary>
    Dim Ful_name As String = Application.StartupPath & "\GALTEVIO.DAT"

    ''' <summary>
    ''' Window position. It is read from the file and applied at the end of Form1_Load. After that
    ''' only But_Location_Click changes it, and every save writes it back unchanged.
    ''' </summary>
    Dim Location_X As Integer = 0
    Dim Location_Y As Integer = 0

    ''' <summary>
    ''' Empty until Form1_Load has read the file and filled the text boxes, then "1". BMP_Select,
    ''' NumericUpDown1_ValueChanged, Touroku_Click and the change handlers test it.
    ''' </summary>
    Dim ST_Load As String = ""
    ''' <summary>
    ''' Settings are kept as the text read from the file. PortDt holds the whole "9600,N,8,1" form,
    ''' but only the part before the first comma reaches the port. PicSize is compared with numbers
    ''' through implicit conversion.
    ''' </summary>
    Dim PortNo As String = ""
    Dim PortDt As String = ""
    Dim Offset As String = ""
    Dim PicNo As String = ""
    Dim PicSize As String = ""
    Dim SwitchOption As String = ""
    Dim TimorSW As String = ""

    Dim No As String = ""
    ''' <summary>
    ''' Last converted heading from the controller, stored as text. ComboBox1 passes it to AZ_Change
    ''' to redraw after the map image changes.
    ''' </summary>
    Dim P_Henkan As String = ""
    Dim angle As Short      ' コントローラへの指示角度
    Dim P_Data As Integer = 0
    ''' <summary>
    ''' Line of the settings file being parsed in Form1_Load.
    ''' </summary>
    Dim InData As String = ""

    Dim BeemTXT As String = ""
    Dim i As Short

    ''' <summary>
    ''' Three-character heading text of the last AZ frame that was drawn. DataReceived compares each
    ''' new frame with it to skip repeats, and Lbl_ref shows it in Label1.
    ''' </summary>
    Dim changeDT As String = ""
    ''' <summary>
    ''' Set to "1" when the tab changes and back to "0" after a frame is drawn. While it is "1", the
    ''' next frame is drawn even if its heading equals changeDT.
    ''' </summary>
    Dim changeTB As String = ""
    ''' <summary>
    ''' Slots 1 to 8 hold the switch labels read from the file and are written back by
    ''' Touroku_Click. Slot 0 is cleared at load and never saved.
    ''' </summary>
    Dim SWbutton(8) As String       'コントローラのＳＷ内容（SW入力時の表示の有無設定）Ver1040
    '#########################################################################
    '起動処理（設定ファイルの読込みとポートオープン）
    '#########################################################################
    Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Startup runs in a fixed order: list the ports, make sure the settings file exists, parse
        ' it into fields and controls, open the port, fill the boxes, set ST_Load, then apply
        ' option, clock, image, size and position. Controls set before ST_Load fire their change
        ' handlers, which return early. Controls set afterwards save the file.
        Dim sr As StreamReader          'データの読込み
        Dim FTNAME As String
        Label12.Text = Ful_name
        ' Fills ComboBox2 with the port names the system reports, before any setting is read.
        Call GetUseComNo()

        TabControl1.SelectedIndex = 0

        ' Clears every slot so that a switch key missing from the file is saved as an empty label.
        For i As Integer = 0 To 8
            SWbutton(i) = ""
        Next i

        ' With no settings file, a default one is written and the program ends with End. Nothing
        ' after this block runs, and the defaults take effect on the next start.
        If File.Exists(Ful_name) Then
        Else
            ' 設定ファイルが存在しない場合　は「GALTEVIO.DAT」を作成
            Dim sw As New StreamWriter(Ful_name)
            ' Default contents: port 3, 9600 baud, no offset, map 1, size 3, rotator option off,
            ' clock on, position 100,100 and switch labels SW1 to SW8. The same port, link and
            ' offset values are used by Touroku_Click when a box is empty.
            sw.WriteLine("COMPORT = 3" & vbCrLf &
                   "BAUDOT ETC = 9600,N,8,1" & vbCrLf &
                   "OFFSET = 0" & vbCrLf &
                   "PICTURE NO = 1" & vbCrLf &
                   "PICTURE SIZE = 3" & vbCrLf &
                   "CONTROL POSITION = 0" & vbCrLf &
                   "TIMOR = 1" & vbCrLf &
                   "Location_X = 100" & vbCrLf &
                   "Location_Y = 100" & vbCrLf &
                   "SW1 = SW1" & vbCrLf &
                   "SW2 = SW2" & vbCrLf &
                   "SW3 = SW3" & vbCrLf &
                   "SW4 = SW4" & vbCrLf &
                   "SW5 = SW5" & vbCrLf &
                   "SW6 = SW6" & vbCrLf &
                   "SW7 = SW7" & vbCrLf &
                   "SW8 = SW8" & vbCrLf)
            sw.Close()
            ' The message tells the user the program will close and that port 3 was assumed. End
            ' then stops the process without running the rest of the load.
            MessageBox.Show("「GALTEVIO.DAT」が有りませんでしたので新たに暫定データを作成しました。" & vbCrLf &
                            "一旦プログラムを終了させます。" & vbCrLf & vbCrLf & _
                            "（コムポート＝３）としています。再起動後、環境設定を修正して使用してください。")
            End
        End If
        '----------------------------------------------------------------------
        ' 設定ファイルの内容による環境設定（TXTファイルの場合）
        '----------------------------------------------------------------------
        sr = New StreamReader(Ful_name, System.Text.Encoding.GetEncoding("Shift-JIS"))
        '       以下は「MS UI Gothic」の幅が広がらないように設定用Font
        FTNAME = "MS UI Gothic"
        ' 全部終わるまでループ
        Do While sr.Peek > 0
            ' 1行読み込む
            InData = sr.ReadLine
            ' Each key is found by InStr anywhere in the line, and its value is the trimmed text
            ' after the first "=". For example, "OFFSET = 15" has "=" at 8, so Mid from 9 gives "
            ' 15" and Trim gives "15". Each test is independent, so key order does not matter, and
            ' a repeated key keeps its last value.
            If InStr(InData, "COMPORT") > 0 Then
                PortNo = Trim(Mid(InData, (InStr(InData, "=") + 1)))
            End If
            ' Matches the "BAUDOT ETC" line. The whole value is kept, such as "9600,N,8,1".
            If InStr(InData, "BAUDOT") > 0 Then
                PortDt = Trim(Mid(InData, (InStr(InData, "=") + 1)))
            End If
            If InStr(InData, "OFFSET") > 0 Then
                Offset = Trim(Mid(InData, (InStr(InData, "=") + 1)))
            End If
            ' "PICTURE NO" is not contained in "PICTURE SIZE", so the two keys do not match each
            ' other's lines.
            If InStr(InData, "PICTURE NO") > 0 Then
                PicNo = Trim(Mid(InData, (InStr(InData, "=") + 1)))

            End If
            If InStr(InData, "PICTURE SIZE") > 0 Then
                PicSize = Trim(Mid(InData, (InStr(InData, "=") + 1)))
                ' The text is converted to the control's numeric Value. This fires
                ' NumericUpDown1_ValueChanged, but ST_Load is still empty here, so the picture is
                ' sized later by the explicit call after BMP_Select.
                NumericUpDown1.Value = PicSize
            End If

            If InStr(InData, "CONTROL POSITION") > 0 Then
                ' Only "1" checks the option here. Checking it fires SW_Option_CheckedChanged,
                ' which runs ControlOPT, but its save returns early because loading is not
                ' finished.
                SwitchOption = Trim(Mid(InData, (InStr(InData, "=") + 1)))
                If SwitchOption = "1" Then      ' 0 = False, 1 = TRUE
                    SW_Option.Checked = True
                End If
            End If
            If InStr(InData, "TIMOR") > 0 Then
                TimorSW = Trim(Mid(InData, (InStr(InData, "=") + 1)))
                ' An empty TIMOR value is treated as "1", so the clock stays on.
                If TimorSW = "" Then      ' 0 = False, 1 = TRUE
                    TimorSW = "1"
                End If
            End If
            If InStr(InData, "Location_X") > 0 Then
                ' CInt turns the text into a pixel position. It is applied only at the end of the
                ' load.
                Location_X = CInt(Trim(Mid(InData, (InStr(InData, "=") + 1))))
            End If
            If InStr(InData, "Location_Y") > 0 Then
                Location_Y = CInt(Trim(Mid(InData, (InStr(InData, "=") + 1))))
            End If
            '************************************************************
            'ローテーターオプション内容欄（コントローラのＳＷ内容）Ver1040
            '************************************************************
            If InStr(InData, "SW1") > 0 Then
                ' Each switch label goes to three places: SWbutton for saving, and the SWA and SWB
                ' buttons shown on two panels. A label longer than four characters switches both
                ' buttons to 10-point bold MS UI Gothic. For example, "ANT-A" has five characters,
                ' so it is drawn bold.
                SWbutton(1) = Trim(Mid(InData, (InStr(InData, "=") + 1)))
                SWA1.Text = Trim(Mid(InData, (InStr(InData, "=") + 1)))
                SWB1.Text = Trim(Mid(InData, (InStr(InData, "=") + 1)))
                If (Len(SWA1.Text) > 4) Then
                    SWA1.Font = New Font(FTNAME, 10, FontStyle.Bold)
                    SWB1.Font = New Font(FTNAME, 10, FontStyle.Bold)
                End If
            End If
            If InStr(InData, "SW2") > 0 Then
                SWbutton(2) = Trim(Mid(InData, (InStr(InData, "=") + 1)))
                SWA2.Text = Trim(Mid(InData, (InStr(InData, "=") + 1)))
                SWB2.Text = Trim(Mid(InData, (InStr(InData, "=") + 1)))
                If (Len(SWA2.Text) > 4) Then
                    SWA2.Font = New Font(FTNAME, 10, FontStyle.Bold)
                    SWB2.Font = New Font(FTNAME, 10, FontStyle.Bold)
                End If
            End If
            If InStr(InData, "SW3") > 0 Then
                SWbutton(3) = Trim(Mid(InData, (InStr(InData, "=") + 1)))
                SWA3.Text = Trim(Mid(InData, (InStr(InData, "=") + 1)))
                SWB3.Text = Trim(Mid(InData, (InStr(InData, "=") + 1)))
                If (Len(SWA3.Text) > 4) Then
                    SWA3.Font = New Font(FTNAME, 10, FontStyle.Bold)
                    SWB3.Font = New Font(FTNAME, 10, FontStyle.Bold)
                End If
            End If
            If InStr(InData, "SW4") > 0 Then
                SWbutton(4) = Trim(Mid(InData, (InStr(InData, "=") + 1)))
                SWA4.Text = Trim(Mid(InData, (InStr(InData, "=") + 1)))
                SWB4.Text = Trim(Mid(InData, (InStr(InData, "=") + 1)))
                If (Len(SWA4.Text) > 4) Then
                    SWA4.Font = New Font(FTNAME, 10, FontStyle.Bold)
                    SWB4.Font = New Font(FTNAME, 10, FontStyle.Bold)
                End If
            End If
            If InStr(InData, "SW5") > 0 Then
                SWbutton(5) = Trim(Mid(InData, (InStr(InData, "=") + 1)))
                SWA5.Text = Trim(Mid(InData, (InStr(InData, "=") + 1)))
                SWB5.Text = Trim(Mid(InData, (InStr(InData, "=") + 1)))
                If (Len(SWA5.Text) > 4) Then
                    SWA5.Font = New Font(FTNAME, 10, FontStyle.Bold)
                    SWB5.Font = New Font(FTNAME, 10, FontStyle.Bold)
                End If
            End If
            If InStr(InData, "SW6") > 0 Then
                SWbutton(6) = Trim(Mid(InData, (InStr(InData, "=") + 1)))
                SWA6.Text = Trim(Mid(InData, (InStr(InData, "=") + 1)))
                SWB6.Text = Trim(Mid(InData, (InStr(InData, "=") + 1)))
                If (Len(SWA6.Text) > 4) Then
                    SWA6.Font = New Font(FTNAME, 10, FontStyle.Bold)
                    SWB6.Font = New Font(FTNAME, 10, FontStyle.Bold)
                End If
            End If
            If InStr(InData, "SW7") > 0 Then
                SWbutton(7) = Trim(Mid(InData, (InStr(InData, "=") + 1)))
                SWA7.Text = Trim(Mid(InData, (InStr(InData, "=") + 1)))
                SWB7.Text = Trim(Mid(InData, (InStr(InData, "=") + 1)))
                ' Switch 7 uses a longer limit: only labels of six or more characters get the bold
                ' font.
                If (Len(SWA7.Text) > 5) Then
                    SWA7.Font = New Font(FTNAME, 10, FontStyle.Bold)
                    SWB7.Font = New Font(FTNAME, 10, FontStyle.Bold)
                End If
            End If
            If InStr(InData, "SW8") > 0 Then
                SWbutton(8) = Trim(Mid(InData, (InStr(InData, "=") + 1)))
                SWA8.Text = Trim(Mid(InData, (InStr(InData, "=") + 1)))
                SWB8.Text = Trim(Mid(InData, (InStr(InData, "=") + 1)))
                If (Len(SWA8.Text) > 4) Then
                    SWA8.Font = New Font(FTNAME, 10, FontStyle.Bold)
                    SWB8.Font = New Font(FTNAME, 10, FontStyle.Bold)
                End If
            End If
        Loop

        sr.Close()       'ファイル閉じる
        ' A saved clock setting of "0" stops Timer1 and hides the three time labels with their
        ' captions before the window is shown.
        If TimorSW = "0" Then
            Timer1.Stop()
            JST_TXT.Visible = False
            JST.Visible = False
            GMT_TXT.Visible = False
            GMT.Visible = False
            USA_TXT.Visible = False
            USA.Visible = False
        End If
        '--------------------------------------------------------------------------------------

        Try
            ' The port is normally closed at this point. If it is already open, the rest of the
            ' load is skipped, including ST_Load, so nothing is saved afterwards.
            If (SerialPort1.IsOpen() = True) Then
                MessageBox.Show("エラー(ポートはオープン済みです。)")
                Exit Sub
            Else
                ' For example, PortNo "3" gives "COM3".
                SerialPort1.PortName = "COM" & PortNo
                ' The baud rate is the text before the first comma: "9600,N,8,1" has its comma at
                ' 5, so Mid(…, 1, 4) gives "9600". Parity, data bits and stop bits in the text are
                ' not applied. Text without a comma makes the length -1, Mid throws, and the Catch
                ' below handles it.
                SerialPort1.BaudRate = Mid(PortDt, 1, InStr(PortDt, ",") - 1)
                SerialPort1.Open()
                But_OnOff.Text = "接続中"
            End If
        Catch ex As Exception
            ' A failed open is reported and the button caption shows disconnected, but the load
            ' continues, so the map and settings still work offline.
            MessageBox.Show(ex.Message, "コムポートオープンエラー", _
             MessageBoxButtons.OK, MessageBoxIcon.Error)
            But_OnOff.Text = "切断中"
        End Try

        '============================================================================================
        '　標準画面設定
        '============================================================================================
        Label1.Text = "000"
        ' Label5 holds the commanded heading and Label1 the reported one. "000" in Label1 tells
        ' ControlOPT that no reading has arrived yet.
        Label5.Text = "000"
        Label3.Text = "ﾎﾟｰﾄ = " & SerialPort1.IsOpen
        ' TextBox1's change handler only updates the status. The handlers for TextBox2 and
        ' TextBox3 return early because ST_Load is still empty.
        TextBox1.Text = PortNo
        ' COMポートオープン失敗時　もすすめる
        TextBox2.Text = PortDt
        TextBox3.Text = Offset
        ' ST_Load is set only after the whole file is read and the three boxes above are filled.
        ' Until then the change handlers that save settings return early, so a half-read file is
        ' never written back, and filling one box does not save the boxes still to be filled.
        ST_Load = "1"
        '--------------------------------------------------------------------------------------
        'ＲＴＣ欄のローテーター向き設定をする
        '--------------------------------------------------------------------------------------
        If SwitchOption = "1" Then      ' 0 = False, 1 = TRUE
            ' ST_Load is set now, so if this changes the check state, SW_Option_CheckedChanged
            ' lays out again and saves. If the state was already set during parsing, no event
            ' fires.
            SW_Option.Checked = True
        Else
            SW_Option.Checked = False
        End If
        '----------------------------------------------------------------------
        ' TIMOR    ０のときOFF = False
        '----------------------------------------------------------------------
        If TimorSW = "0" Then           ' 0 = False, 1 = TRUE
            ' Setting Checked fires TimeOnOff_Changed only when the state changes. That handler
            ' now starts or stops Timer1, shows or hides the clock labels, and saves.
            TimeOnOff.Checked = False
        Else
            TimeOnOff.Checked = True
        End If
        '----------------------------------------------------------------------
        ' 地図（画像）をセットする　　Filename = world#.bmp の # の部分で設定する
        '----------------------------------------------------------------------
        Call BMP_Select(PicNo)      ' 地図表示
        ' The image is loaded first and then the size step: the size step fixes PictureBox1's
        ' dimensions and button widths, runs ControlOPT to fit the form, and saves.
        Call NumericUpDown1_ValueChanged()
        '----------------------------------------------------------------------
        ' ＢＧＡＲＴＣの処理が終わった後希望する位置に移動する
        '----------------------------------------------------------------------
        Me.Location = New System.Drawing.Point(Location_X, Location_Y)
        ' Runs the layout once more after the form has moved, so the window fits the picture even
        ' if neither call above changed anything.
        Call ControlOPT()       ' ローテーターオプションの表示設定        
    End Sub
    '#########################################################################
    '　終了処理
    '#########################################################################
    Private Sub FORM1_CLOSING(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.FormClosing
    End Sub
    '#########################################################################
    '　タブ選択時の画面の大きさ設定
    '#########################################################################
    Private Sub TabControl1_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TabControl1.Selected
        ' Tab 0 takes its size from the picture through the size handler, which also saves. Tabs 1
        ' and 2 use a fixed 360 by 610 form with a 335 by 522 tab control.
        Select Case TabControl1.SelectedIndex
            Case 0
                Call NumericUpDown1_ValueChanged()
            Case 1
                Me.Width = 360
                Me.Height = 610
                TabControl1.Width = 335
                TabControl1.Height = 522
            Case 2
                Me.Width = 360
                Me.Height = 610
                TabControl1.Width = 335
                TabControl1.Height = 522
        End Select
    End Sub

    '-----------------------------------------------------------------
    ' ＲＴＣ欄のローテーター向きが変更される毎にローテーター向きを再設定して画面に反映
    '
    Private Sub SW_Option_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SW_Option.CheckedChanged
        ' Errors in layout or saving are skipped so a click on the check box cannot stop the
        ' program. The layout runs before the save so the file records the option just set.
        On Error Resume Next
        Call ControlOPT()           ' ローテーターオプションの表示設定
        Call Touroku_Click()
    End Sub
    '-----------------------------------------------------------------
    ' ＲＴＣ欄の「ローテーター向き」を変更
    '
    Private Sub ControlOPT()
        '---------------------------------
        'Form1の高さを絵に合わせて変更（１－１．Form1の高さ設定)
        '---------------------------------
        On Error Resume Next
        ' With tab 1 showing, the fixed size set by TabControl1_Selected is kept. Tab 2 is not
        ' excluded here.
        If TabControl1.SelectedIndex = 1 Then
            Exit Sub
        End If
        '---------------------------------
        ' ローテーターオプション処理と画面の大きさ設定
        '---------------------------------
        If SW_Option.Checked = True Then
            ' ローテーター向き表示
            GroupBox4.Visible = True
            ' PicSize is text compared with a number, so sizes 5 to 7 take this branch. For size 5
            ' (530 px) the form is 783 high, the tab control 691, and GroupBox4 50. For size 3
            ' (320 px), the else branch gives 601, 512 and 90.
            If PicSize > 4 Then
                Me.Height = PictureBox1.Height + 253
                TabControl1.Height = PictureBox1.Height + 161
                GroupBox4.Height = 50
            Else
                Me.Height = PictureBox1.Height + 281
                TabControl1.Height = PictureBox1.Height + 192
                GroupBox4.Height = 90
            End If
        Else
            ' Without the option group, size 3 gives a form 510 high and a tab control 426 high.
            Me.Height = PictureBox1.Height + 190
            GroupBox4.Visible = False
            TabControl1.Height = PictureBox1.Height + 106
        End If
        ' The width follows the picture: 320 px gives a tab control 339 wide and a form 365 wide.
        TabControl1.Width = PictureBox1.Width + 19
        Me.Width = PictureBox1.Width + 45

        '---------------------------------
        ' コントローラ　真北位置 Ver1040
        '---------------------------------
        If Not Label1.Text = "000" Then             '未処理で初期値の場合
            ' Lines drawn with CreateGraphics are not kept. Refresh repaints the image and wipes
            ' them, then MAP2 draws the commanded line again. This happens only once a heading has
            ' arrived.
            PictureBox1.Refresh()
            Call MAP2()     ' ローテーター現在位置を表示
        End If
    End Sub


    '########################################################################################
    '　通信テスト
    '########################################################################################
    Private Sub Button8_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' Sends the text typed in TextBox4 followed by CR LF and then the port's own NewLine,
        ' which WriteLine appends. A closed port only updates the status.
        On Error Resume Next
        If SerialPort1.IsOpen = False Then
            Label3.Text = "ﾎﾟｰﾄ = " & SerialPort1.IsOpen
            But_OnOff.Text = "切断中"
            Exit Sub
        Else
            SerialPort1.WriteLine(TextBox4.Text & vbCrLf)
        End If
    End Sub
    '########################################################################################
    '　コントローラからのデータ表示
    '########################################################################################
    Private Sub SerialPort1_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived
        ' DataReceivedイベントハンドラの例
        On Error Resume Next

        ' Joins incoming text in P_Data and scans it one frame at a time. A frame is "AZ=" plus
        ' three characters that pass IsAllDigit, with more than five characters buffered in total.
        ' Each drawn frame updates changeDT and P_Henkan and redraws on the UI thread, and any
        ' other leading character is dropped one at a time.
        Dim work As Double = 0.0
        ' Being local, this buffer starts empty on each event. Text of five characters or fewer
        ' that remains when the loop ends is not carried to the next event.
        Dim P_Data As String
        If Not SerialPort1.IsOpen Then
            Label3.Text = "ﾎﾟｰﾄ = " & SerialPort1.IsOpen
            Exit Sub
        End If
        ' The rest of a chunk is kept in P_Data and handled before the loop ends, so several readings
        ' that arrive together are all processed. ReadExisting is called only when bytes wait.
        Do While SerialPort1.BytesToRead > 0 Or Len(P_Data) > 5          'データが有る場合
            If SerialPort1.BytesToRead > 0 Then P_Data = P_Data & SerialPort1.ReadExisting          ' 受信したデータの読取り
            ' A port closed or failed meanwhile fails every read, and On Error Resume Next would
            ' carry on into the loop for ever.
            If Err.Number <> 0 Then Exit Sub

            ' DataReceived runs on a worker thread, not the UI thread, which is why Lbl_ref,
            ' Gr_Refresh and AZ_Change are reached through Me.Invoke.
            If Mid(P_Data, 1, 1) = "A" Then      ' コントローラからの受信データ（以外の場合破棄）Ver1033
                ' For example, "AZ=090" followed by CR LF is a frame with heading text "090". Text
                ' starting with "A" that is not a frame yet is kept while it is five characters or
                ' shorter and more bytes are waiting, so the rest of a split frame can join it.
                If Mid(P_Data, 1, 3) = "AZ=" And _
                        IsAllDigit(Mid(P_Data, 4, 3)) And Len(P_Data) > 5 Then
                    '　コントローラへの方向指示角度を更新　Ver1060
                    If Not (changeTB = "1") Then            ' 異常復帰直後でない時
                        ' An unchanged heading is skipped, so the map is redrawn only when the
                        ' reading changes; the readings after it are still handled.
                        If changeDT = Trim(Mid(P_Data, 4, 3)) Then
                            ' Removes the six characters of the repeated frame. The CR or LF after
                            ' it is dropped one character at a time by the non-"A" branch on later
                            ' passes.
                            P_Data = Mid(P_Data, 7)
                            Continue Do    '同じ値なら画面更新しないで処理する Ver1060
                        End If
                    End If
                    ' Worked through for 0 to 359, the value comes out unchanged. 90 becomes 270
                    ' and then 90, and 270 becomes 90, then -90, then 270 after the wrap. A value
                    ' of 360 or more is wrapped only once.
                    work = Val(Mid(P_Data, 4, 3))            ' コントローラの角度の読取
                    If work < 180 Then      '　角度の変換　Ver1060　★★
                        work = work + 180
                    Else
                        work = work - 180
                    End If
                    work = work - 180       '　角度の逆方向変換
                    If work < 0 Then        'アンテナのずれ処理
                        work = work + 360
                    End If

                    ' Stored as text for AZ_Change to reuse when the map image is changed.
                    P_Henkan = work
                    ' P_Data starts with "A", so the leading Trim changes nothing, and this is the
                    ' same three characters that were tested above.
                    changeDT = Mid(Trim(P_Data), 4, 3)     ' 角度内容の比較用に角度内容保存Ver1060
                    ' Keeps anything after the frame, so several frames received together are
                    ' handled in the same call.
                    P_Data = Mid(P_Data, 7)     '残りデータをセット
                    ' Invoke waits for each call, so the three steps run in this order: Label1
                    ' shows the raw text, Refresh wipes old lines, then AZ_Change draws. If
                    ' Refresh ran after drawing, it would erase the new line.
                    Me.Invoke(New System.Windows.Forms.MethodInvoker(AddressOf Me.Lbl_ref))
                    Me.Invoke(New System.Windows.Forms.MethodInvoker(AddressOf Me.Gr_Refresh))
                    Me.Invoke(New Action(Of Object)(AddressOf Me.AZ_Change), work)             ' 地図表示
                    changeTB = "0"
                ElseIf Len(P_Data) > 5 Then         '　１データ消去する
                    ' Drops one character to look for the next "A" when the text after an "A" is
                    ' not a valid frame.
                    P_Data = Mid(P_Data, 2)
                End If
            Else
                P_Data = Mid(P_Data, 2)
            End If
        Loop
    End Sub
    '=========================================================================================================
    '　Picture 再表示 
    '=========================================================================================================
    Private Sub Gr_Refresh()
        ' Refresh repaints at once, which removes every line drawn earlier with CreateGraphics.
        PictureBox1.Refresh()

    End Sub
    '=========================================================================================================
    '　ラベル１の内容表示 Ver1060
    '=========================================================================================================
    Private Sub Lbl_ref()
        On Error Resume Next
        ' Shows the raw three-character text, for example "090". AZ_Change then replaces it with
        ' the converted number, for example "90".
        Label1.Text = changeDT

    End Sub
    '@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@
    '　ローテーター表示
    '　１：コントローラより取得
    '　２：ピクチャーボックスをクリックして発生
    '　３：取得した向き方向を表示する
    '#########################################################################
    Private Sub AZ_Change(ByVal P_Henkan)
        '#########################################################################
        On Error Resume Next
        ' Draws the full overlay on the current image: the green commanded line from MAP2, the
        ' orange offset line from MAP3 when TextBox3 is above 0, a pink dot at the centre, and a
        ' blue line for the given heading. The heading arrives as an untyped value.
        Dim X As Single
        Dim Y As Double
        Dim x1, y1 As Single        ' 終点表示座標
        Dim sx, sy As Single        ' 地図中心座標
        Dim Course As Single        ' ローテータ方向
        Dim seg As Graphics = PictureBox1.CreateGraphics()

        Dim pin As System.Drawing.Pen = _
            New System.Drawing.Pen(Color.Blue, 4) ' 地図へのラインの色と幅

        ' Centre of the picture's client area. The picture is kept square, so sx and sy are equal.
        sx = PictureBox1.ClientRectangle.Width / 2
        sy = PictureBox1.ClientRectangle.Height / 2
        Call MAP2()                                             ' ローテーター現在位置を表示
        If (CInt(TextBox3.Text) > 0) Then                       ' アンテナ位置のずれ表示
            Call MAP3()
        End If
        seg.FillEllipse(Brushes.Pink, sx - 7, sy - 7, 14, 14)   ' 中心を塗る

        Course = P_Henkan                                  'ローテータ方向
        ' The blue line is three quarters of the half-width. Headings run clockwise from north: x1
        ' = sx + L·sin(C) and y1 = sx − L·cos(C). With a 320 px picture, L is 120, so C = 90 ends
        ' at (280, 160) and C = 0 ends at (160, 40).
        X = sx * 0.75                       ' ローテータ方向引き直し
        Y = X * Math.Cos(Math.PI / 180 * (90 - Course))     ' ローテータ方向引き直し
        x1 = Y + sx                                             ' 終点座標修正
        Y = -1 * X * Math.Sin(Math.PI / 180 * (90 - Course))    ' ローテータ方向引き直し
        ' The vertical end point uses sx as its centre, which is correct only because the picture
        ' is square.
        y1 = Y + sx                                             ' 終点座標修正
        ' 450 − C differs from 90 − C by exactly 360 degrees, so this branch gives the same end
        ' point as the lines above it.
        If Course > 90 Then      '　NNE-N-NNW の時
            Y = X * Math.Cos(Math.PI / 180 * (450 - Course))    ' ローテータ方向引き直し
            x1 = Y + sx                                         ' 終点座標修正
            Y = -1 * X * Math.Sin(Math.PI / 180 * (450 - Course)) ' ローテータ方向引き直し
            y1 = Y + sx                                         ' 終点座標修正
        End If
        ' The line is drawn straight onto the control and disappears at the next repaint. The
        ' Graphics and Pen are released straight after.
        seg.DrawLine(pin, sx, sy, x1, y1)
        seg.Dispose()
        pin.Dispose()
        '　ラベル１の内容表示
        Label1.Text = P_Henkan
    End Sub
    '#########################################################################
    '　ローテーター方向表示
    '   MAP2 = ローテーター方向の表示
    '#########################################################################
    Private Sub MAP2()
        ' Draws the commanded heading held in Label5 as a light-green line, 0.85 of the half-width
        ' long, using the same angle formula as AZ_Change. With Label5 at "000", it points
        ' straight up.
        On Error Resume Next
        Dim Course As Single            'ローテータ方向
        Dim X As Single
        Dim Y As Double
        Dim sx, sy As Single        ' 地図中心座標
        Dim x1, y1 As Single        ' 終点表示座標
        Dim seg As Graphics = PictureBox1.CreateGraphics()
        Dim pin As System.Drawing.Pen = _
            New System.Drawing.Pen(Color.LightGreen, 3) ' 地図へのラインの色と幅

        sx = PictureBox1.ClientRectangle.Width / 2      '　中心座標
        sy = PictureBox1.ClientRectangle.Height / 2     '　中心座標
        ' Label5 is set by a map click, the L, R and Stop buttons, or the startup value "000".
        Course = CSng(Label5.Text)      ' コントローラの向き方向
        X = sx * 0.85                       ' 表示バーの長さ
        Y = X * Math.Cos(Math.PI / 180 * (90 - Course))
        x1 = Y + sx                         ' 終点経度
        Y = -1 * X * Math.Sin(Math.PI / 180 * (90 - Course))
        y1 = Y + sx                         ' 終点緯度
        If Course > 90 Then      '　NNE-N-NNW の時
            Y = X * Math.Cos(Math.PI / 180 * (450 - Course))
            x1 = Y + sx                         ' 終点経度
            Y = -1 * X * Math.Sin(Math.PI / 180 * (450 - Course))
            y1 = Y + sx                         ' 終点緯度
        End If
        seg.DrawLine(pin, sx, sy, x1, y1)
        seg.Dispose()
        pin.Dispose()
    End Sub
    '#########################################################################
    'アンテナのずれ を表示する
    '#########################################################################
    Private Sub MAP3()
        ' Draws an orange line at the commanded heading minus the offset in TextBox3, so the user
        ' can see where the antenna itself points.
        On Error Resume Next
        Dim Course As Single            'ローテータ方向
        Dim X As Single
        Dim Y As Double
        Dim sx, sy As Single        ' 地図中心座標
        Dim x1, y1 As Single        ' 終点表示座標
        Dim seg As Graphics = PictureBox1.CreateGraphics()
        Dim pin As System.Drawing.Pen = _
            New System.Drawing.Pen(Color.Orange, 2) ' 地図へのラインの色と幅
        ' For example, Label5 "100" with offset 15 gives 85. Label5 "10" with offset 15 gives -5,
        ' which the trigonometry draws just west of north without wrapping.
        Course = CSng(Val(Label5.Text) - Val(TextBox3.Text))        ' コントローラへの指示方位
        sx = PictureBox1.ClientRectangle.Width / 2
        sy = PictureBox1.ClientRectangle.Height / 2
        X = sx * 0.85                       ' 表示バーの長さ
        Y = X * Math.Cos(Math.PI / 180 * (90 - Course))
        x1 = Y + sx                         ' 終点経度
        Y = -1 * X * Math.Sin(Math.PI / 180 * (90 - Course))
        y1 = Y + sx                         ' 終点緯度
        If Course > 90 Then      '　NNE-N-NNW の時
            Y = X * Math.Cos(Math.PI / 180 * (450 - Course))
            x1 = Y + sx                         ' 終点経度
            Y = -1 * X * Math.Sin(Math.PI / 180 * (450 - Course))
            y1 = Y + sx                         ' 終点緯度
        End If
        seg.DrawLine(pin, sx, sy, x1, y1)
        seg.Dispose()
        pin.Dispose()
    End Sub

    '#########################################################################
    '　地図表示（クリック　して指示）をクリック時の処理（方向指示処理）
    '#########################################################################
    Private Sub PictureBox1_Click() Handles PictureBox1.Click
        ' Turns the click position into a heading, adds the offset, puts the result in Label5,
        ' redraws the commanded lines, and sends it as an M command when the port is open. The
        ' position comes from the cursor and the picture box's window rectangle, both in screen
        ' coordinates.
        On Error Resume Next
        Dim St As String           '　地図のxyの位置（ローテーター指示用）
        Dim hWnd As Integer         '　ウインドの一意的ID
        Dim WinRect As RECT         '　ウインドウ位置情報取得領域
        Dim mausep As POINTAPI      '　マウスポインター位置
        Dim b, GH, x1, y1, angle As Int16          '　地図中心計算用
        Dim AZ, gs, ST1 As Double        '　マウスポインター位置から算出したローテーター向き角度
        hWnd = PictureBox1.Handle.ToInt32     ' ピクチャーボックスのハンドルを取得
        GetCursorPos(mausep)        'マウスの地上座標取得
        'hWndで指定したウィンドウの枠の座標を WinRect に取得します。
        If GetWindowRect(hWnd, WinRect) = 0 Then Exit Sub   '　ウインドの位置情報取り出し
        ' St holds the horizontal and vertical offset from the box's top-left corner, with two
        ' spaces between them.
        St = CStr(mausep.Dx - WinRect.Left_Renamed) & "  " & CStr(mausep.Dy - WinRect.Top)

        ' Half the window rectangle's width and height. The Int16 target rounds them, so a width
        ' of 321 gives 160.
        b = ((WinRect.Right_Renamed - WinRect.Left_Renamed) / 2)    ' 地図の中心座標　横
        GH = ((WinRect.Bottom - WinRect.Top) / 2)                   ' 地図の中心座標　縦
        ' The text after the first space is the vertical offset, so x1 receives the vertical value
        ' and y1 the horizontal one. For example, a 320 by 320 box clicked 10 px right and 50 px
        ' down gives St "10  50", x1 = 50, y1 = 10, gs = 110 and ST1 = 150.
        x1 = Val(Mid(St, InStr(St, " ") + 1))                       ' 向きを算出する座標のx
        y1 = Val(Mid(St, 1, InStr(St, " ") - 1))                    ' 向きを算出する座標のy
        gs = b - x1
        ST1 = GH - y1
        ' Atn2's result is scaled by 360/2π into degrees and then shifted by 90.
        AZ = (Atn2(ST1, gs)) * 360 / (2 * Math.PI) - 90
        '----------------------------------------------------------------------------------
        ' AZ は90°原点の角度
        '----------------------------------------------------------------------------------
        angle = CShort(AZ) + Val(TextBox3.Text)
        ' Only negative results are wrapped. For example, -30 becomes 330, and 360 or more is sent
        ' as it is.
        If (angle < 0) Then
            angle = angle + 360
        End If
        ' MAP2 and MAP3 read Label5 back, so it must be set before they run.
        Label5.Text = CStr(angle)
        Call MAP2()             ' ローテーター現在位置を表示
        If CDbl(TextBox3.Text) > 0 Then     ' アンテナ位置のずれ表示
            Call MAP3()
        End If
        ' ---------------------------------------------------------------------
        ' 　ルーチン終了後コントロールチェック後、送信処理
        ' --------------------------------------------------------------------
        If SerialPort1.IsOpen = True Then
            Label3.Text = "ﾎﾟｰﾄ = " & SerialPort1.IsOpen
            ' Pads the heading to three digits: 5 sends "M005", 45 sends "M045", 270 sends "M270".
            ' Text of any other length sends nothing.
            If Len(Label5.Text) = 1 Then
                SerialPort1.WriteLine("M00" & Label5.Text & vbCrLf)
            End If
            If Len(Label5.Text) = 2 Then
                SerialPort1.WriteLine("M0" & Label5.Text & vbCrLf)
            End If
            If Len(Label5.Text) = 3 Then
                SerialPort1.WriteLine("M" & Label5.Text & vbCrLf)
            End If
        Else
            Label3.Text = "ﾎﾟｰﾄ = " & SerialPort1.IsOpen
            But_OnOff.Text = "切断中"
        End If
    End Sub
    '#########################################################################
    'イメージセレクト
    '#########################################################################
    Private Sub ComboBox1_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' The sixth character of the item text is the map number, for example "world3.bmp" gives
        ' "3". After switching, the last reported heading is redrawn and the choice is saved.
        On Error Resume Next
        PicNo = Mid(ComboBox1.Text, 6, 1)
        Call BMP_Select(PicNo)
        Call AZ_Change(P_Henkan)
        Call Touroku_Click()
    End Sub

    '#########################################################################
    'イメージセレクト
    '#########################################################################
    Private Sub BMP_Select(ByVal PicNo As String)
        ' Loads world1.bmp to world5.bmp for numbers "1" to "5". Both Dir and Image.FromFile look
        ' in the current directory, not beside the settings file. A missing file only shows a
        ' message and keeps the current image. Other numbers leave the image unchanged, but the
        ' layout and save still run.
        On Error Resume Next
        Dim ftStr As String
        ' The old image is taken before it is replaced, so it can be disposed afterwards.
        ' Image.FromFile keeps its file open until then.
        Dim oldImage As Image = PictureBox1.Image
        ' During load this returns before anything is loaded. The call made after ST_Load is set
        ' does the real work.
        If ST_Load = "" Then
            'バッーチ処理　　データがない場合はＳＴＲに初期データなし
            Exit Sub
        End If
        PicNo = Trim(PicNo)
        ' Setting ComboBox1.Text keeps the combo box in step when the number came from the
        ' settings file.
        Select Case PicNo           ' 地図番号により画像を選択
            Case "1"
                ftStr = Dir("world1.bmp")
                If ftStr = "" Then
                    MessageBox.Show("「world1.bmp」画像ファイルが有りませんので変更できませんでした。")
                Else
                    PictureBox1.Image = Image.FromFile("world1.bmp")
                    ComboBox1.Text = "world1.bmp"           ' 図面WORLD1
                End If
            Case "2"
                ftStr = Dir("world2.bmp")
                If ftStr = "" Then
                    MessageBox.Show("「world2.bmp」画像ファイルが有りませんので変更できませんでした。")
                Else
                    PictureBox1.Image = Image.FromFile("world2.bmp")
                    ComboBox1.Text = "world2.bmp"           ' 図面WORLD2
                End If
            Case "3"
                ftStr = Dir("world3.bmp")
                If ftStr = "" Then
                    MessageBox.Show("「world3.bmp」画像ファイルが有りませんので変更できませんでした。")
                Else
                    PictureBox1.Image = Image.FromFile("world3.bmp")
                    ComboBox1.Text = "world3.bmp"           ' 図面WORLD3
                End If
            Case "4"
                ftStr = Dir("world4.bmp")
                If ftStr = "" Then
                    MessageBox.Show("「world4.bmp」画像ファイルが有りませんので変更できませんでした。")
                Else
                    PictureBox1.Image = Image.FromFile("world4.bmp")
                    ComboBox1.Text = "world4.bmp"           ' 図面WORLD4
                End If
            Case "5"
                ftStr = Dir("world5.bmp")
                If ftStr = "" Then
                    MessageBox.Show("「world5.bmp」画像ファイルが有りませんので変更できませんでした。")
                Else
                    PictureBox1.Image = Image.FromFile("world5.bmp")
                    ComboBox1.Text = "world5.bmp"           ' 図面WORLD5
                End If
        End Select
        ' The image replaced above is released, and with it its file.
        If Not PictureBox1.Image Is oldImage Then oldImage.Dispose()
        ' Fits the form to the picture and redraws the commanded line, then saves PicNo.
        Call ControlOPT()       ' ローテーターオプションの表示設定
        Call Touroku_Click()
    End Sub
    '#########################################################################
    '　大きさのアップダウン設定（例　1，　2,・・）
    '#########################################################################
    Private Sub NumericUpDown1_ValueChanged() Handles NumericUpDown1.ValueChanged
        ' Maps sizes 1 to 7 to a square picture and a width for the eight SWB buttons: 1→260/57,
        ' 2→280/62, 3→320/73, 4→400/87, 5→530/57, 6→750/87, 7→880/97. A value outside 1 to 7
        ' leaves the picture and PicSize unchanged and sets the buttons to 57. Form1_Load and
        ' TabControl1_Selected also call this directly.
        Dim Wid_Hit As Integer = 57     ' 
        If ST_Load = "" Then
            'バッーチ処理　　データがない場合は初期データなし
            Exit Sub
        End If
        '　大きさ（画素数）の選択
        If NumericUpDown1.Value = 1 Then
            PictureBox1.Width = 260
            PictureBox1.Height = 260
            ' PicSize is the text saved to the file and tested by ControlOPT to choose the layout.
            PicSize = "1"
        ElseIf NumericUpDown1.Value = 2 Then
            PictureBox1.Width = 280
            PictureBox1.Height = 280
            PicSize = "2"
            Wid_Hit = Wid_Hit + 5
        ElseIf NumericUpDown1.Value = 3 Then
            PictureBox1.Width = 320
            PictureBox1.Height = 320
            PicSize = "3"
            Wid_Hit = Wid_Hit + 16
        ElseIf NumericUpDown1.Value = 4 Then
            PictureBox1.Width = 400
            PictureBox1.Height = 400
            PicSize = "4"
            Wid_Hit = Wid_Hit + 30
        ElseIf NumericUpDown1.Value = 5 Then
            PictureBox1.Width = 530
            PictureBox1.Height = 530
            PicSize = "5"
        ElseIf NumericUpDown1.Value = 6 Then
            PictureBox1.Width = 750
            PictureBox1.Height = 750
            PicSize = "6"
            Wid_Hit = Wid_Hit + 30
        ElseIf NumericUpDown1.Value = 7 Then
            PictureBox1.Width = 880
            PictureBox1.Height = 880
            PicSize = "7"
            Wid_Hit = Wid_Hit + 40
        End If
        ' ---------------------------------------------------------------------
        ' ＲＴＣ欄のスイッチボタンの幅
        ' ---------------------------------------------------------------------
        SWB1.Width = Wid_Hit
        SWB2.Width = Wid_Hit
        SWB3.Width = Wid_Hit
        SWB4.Width = Wid_Hit
        SWB5.Width = Wid_Hit
        SWB6.Width = Wid_Hit
        SWB7.Width = Wid_Hit
        SWB8.Width = Wid_Hit

        ' Layout runs after the picture is resized, because ControlOPT derives the form and tab
        ' sizes from PictureBox1.
        Call ControlOPT()       ' ローテーターオプションの表示設定
        ' ---------------------------------------------------------------------
        ' 　設定の登録
        ' --------------------------------------------------------------------
        Call Touroku_Click()
    End Sub
    '#########################################################################
    '　ローテーターコントローラ有りの場合　指示ボタンの設定
    '１．Ｌボタンの処理　押した場合左回転を開始
    '#########################################################################
    Private Sub But_L_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_L.Click
        ' Sets the commanded heading to a fixed value without redrawing, and sends "L". A closed
        ' port only updates the status labels.
        On Error Resume Next
        '１．Ｌボタンの処理　押した場合左回転を開始
        Label5.Text = "184"         'ローテーター方向増加指示（Largeは数を大きくする）

        If SerialPort1.IsOpen = True Then
            SerialPort1.WriteLine("L" & vbCrLf)
        Else
            Label3.Text = "ﾎﾟｰﾄ = " & SerialPort1.IsOpen
            '　オープンでない場合の表示
            But_OnOff.Text = "切断中"
        End If
    End Sub
    '　２．Stopボタンの処理
    '#########################################################################
    Private Sub But_STP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_STP.Click
        On Error Resume Next

        If SerialPort1.IsOpen = True Then       'Ver 2014/03/31
            Label3.Text = "ﾎﾟｰﾄ = " & SerialPort1.IsOpen
            ' Sends "A" when the port is open.
            SerialPort1.WriteLine("A" & vbCrLf)
        Else
            Label3.Text = "ﾎﾟｰﾄ = " & SerialPort1.IsOpen
            '　オープンでない場合の表示
            But_OnOff.Text = "切断中"
        End If
        ' Runs whether or not the port is open, so the commanded heading matches the last reported
        ' one and the next redraw shows them together.
        Label5.Text = Label1.Text
    End Sub
    '#########################################################################
    '　３．Rボタン　右向きの回転をする
    '#########################################################################
    Private Sub But_R_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_R.Click
        On Error Resume Next
        '----------------------------------------
        '３．Ｒボタンの処理
        '----------------------------------------
        Label5.Text = "179"
        If SerialPort1.IsOpen = True Then
            SerialPort1.WriteLine("R" & vbCrLf)
        Else
            '　オープンでない場合の表示
            Label3.Text = "ﾎﾟｰﾄ = " & SerialPort1.IsOpen
            But_OnOff.Text = "切断中"
        End If
    End Sub
    '########################################################################################
    '　オンオフ処理　コムポートのオンオフ
    '########################################################################################
    Private Sub But_OnOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_OnOff.Click
        ' Chooses by the button caption, not by the port state. Only "接続中" leads to closing, and
        ' any other caption, including both "切断中" and "接断中", leads to opening. The port opens with
        ' the name and baud rate set at load. A port number chosen later is saved, but it takes
        ' effect only at the next start.
        On Error Resume Next
        If But_OnOff.Text = "接続中" Then
            If Not SerialPort1.IsOpen = True Then
                Label3.Text = "既に切断中　ﾎﾟｰﾄ = " & SerialPort1.IsOpen
                But_OnOff.Text = "切断中"
                Exit Sub
            Else
                SerialPort1.Close()
                But_OnOff.Text = "切断中"
            End If
        Else
            If SerialPort1.IsOpen = True Then
                Label3.Text = "既に接続中　ﾎﾟｰﾄ = " & SerialPort1.IsOpen
                But_OnOff.Text = "接続中"
                Exit Sub
            End If

            ' If Open fails, On Error Resume Next goes on. The IsOpen check below then puts the
            ' caption back and reports the failure.
            SerialPort1.Open()      '　ポートを開く
            But_OnOff.Text = "接続中"
            If Not SerialPort1.IsOpen Then
                SerialPort1.Close()
                But_OnOff.Text = "接断中"
                Label3.Text = "接続出来ませんでした。　ﾎﾟｰﾄ = " & SerialPort1.IsOpen
                Exit Sub
            End If
        End If
        Label3.Text = "ﾎﾟｰﾄ = " & SerialPort1.IsOpen
    End Sub

    '@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@
    '　コントローラのオプションスイッチ欄　１－８ボタンの色と送信
    '
    '　　内容表示（有り）=ON背景ピンク
    '@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@
    Private Sub SWA1_Click() Handles SWA1.Click, SWB1.Click    ' 　　内容表示（無し）=OFF背景
        ' SWA1 and SWB1 share this handler and always carry the same color. Pink means on and
        ' sends "Y11"; the grey RGB(224,224,224) means off and sends "Y10". The colors change
        ' before the write, so with a closed port the colors still toggle, and the failed write is
        ' skipped.
        On Error Resume Next
        If SWA1.BackColor = Color.Pink Then
            SWA1.BackColor = ColorTranslator.FromOle(RGB(224, 224, 224))
            SWB1.BackColor = ColorTranslator.FromOle(RGB(224, 224, 224))
            SerialPort1.WriteLine("Y10" & vbCrLf)
        Else
            SWA1.BackColor = Color.Pink         '背景ピンク
            SWB1.BackColor = Color.Pink         
            SerialPort1.WriteLine("Y11" & vbCrLf)
        End If
    End Sub

    ''' <summary>
    ''' Switches 2 to 8 repeat the switch 1 handler with their own pair of buttons, sending "Y" plus
    ''' the switch number plus 1 or 0.
    ''' </summary>
    Private Sub SWA2_Click() Handles SWA2.Click, SWB2.Click
        On Error Resume Next
        If SWA2.BackColor = Color.Pink Then
            SWA2.BackColor = ColorTranslator.FromOle(RGB(224, 224, 224))
            SWB2.BackColor = ColorTranslator.FromOle(RGB(224, 224, 224))
            SerialPort1.WriteLine("Y20" & vbCrLf)
        Else
            SWA2.BackColor = Color.Pink         '背景ピンク
            SWB2.BackColor = Color.Pink
            SerialPort1.WriteLine("Y21" & vbCrLf)
        End If
    End Sub

    Private Sub SWA3_Click() Handles SWA3.Click, SWB3.Click
        On Error Resume Next
        If SWA3.BackColor = Color.Pink Then
            SWA3.BackColor = ColorTranslator.FromOle(RGB(224, 224, 224))
            SWB3.BackColor = ColorTranslator.FromOle(RGB(224, 224, 224))
            SerialPort1.WriteLine("Y30" & vbCrLf)
        Else
            SWA3.BackColor = Color.Pink         '背景ピンク
            SWB3.BackColor = Color.Pink
            SerialPort1.WriteLine("Y31" & vbCrLf)
        End If
    End Sub

    Private Sub SWA4_Click() Handles SWA4.Click, SWB4.Click
        On Error Resume Next
        If SWA4.BackColor = Color.Pink Then
            SWA4.BackColor = ColorTranslator.FromOle(RGB(224, 224, 224))
            SWB4.BackColor = ColorTranslator.FromOle(RGB(224, 224, 224))
            SerialPort1.WriteLine("Y40" & vbCrLf)
        Else
            SWA4.BackColor = Color.Pink         '背景ピンク
            SWB4.BackColor = Color.Pink
            SerialPort1.WriteLine("Y41" & vbCrLf)
        End If
    End Sub

    Private Sub SWA5_Click() Handles SWA5.Click, SWB5.Click
        On Error Resume Next
        If SWA5.BackColor = Color.Pink Then
            SWA5.BackColor = ColorTranslator.FromOle(RGB(224, 224, 224))
            SWB5.BackColor = ColorTranslator.FromOle(RGB(224, 224, 224))
            SerialPort1.WriteLine("Y50" & vbCrLf)
        Else
            SWA5.BackColor = Color.Pink         '背景ピンク
            SWB5.BackColor = Color.Pink
            SerialPort1.WriteLine("Y51" & vbCrLf)
        End If
    End Sub

    Private Sub SWA6_Click() Handles SWA6.Click, SWB6.Click
        On Error Resume Next
        If SWA6.BackColor = Color.Pink Then
            SWA6.BackColor = ColorTranslator.FromOle(RGB(224, 224, 224))
            SWB6.BackColor = ColorTranslator.FromOle(RGB(224, 224, 224))
            SerialPort1.WriteLine("Y60" & vbCrLf)
        Else
            SWA6.BackColor = Color.Pink         '背景ピンク
            SWB6.BackColor = Color.Pink
            SerialPort1.WriteLine("Y61" & vbCrLf)
        End If
    End Sub

    Private Sub SWA7_Click() Handles SWA7.Click, SWB7.Click
        On Error Resume Next
        If SWA7.BackColor = Color.Pink Then
            SWA7.BackColor = ColorTranslator.FromOle(RGB(224, 224, 224))
            SWB7.BackColor = ColorTranslator.FromOle(RGB(224, 224, 224))
            SerialPort1.WriteLine("Y70" & vbCrLf)
        Else
            SWA7.BackColor = Color.Pink         '背景ピンク
            SWB7.BackColor = Color.Pink
            SerialPort1.WriteLine("Y71" & vbCrLf)
        End If
    End Sub

    Private Sub SWA8_Click() Handles SWA8.Click, SWB8.Click
        On Error Resume Next
        If SWA8.BackColor = Color.Pink Then
            SWA8.BackColor = ColorTranslator.FromOle(RGB(224, 224, 224))
            SWB8.BackColor = ColorTranslator.FromOle(RGB(224, 224, 224))
            SerialPort1.WriteLine("Y80" & vbCrLf)
        Else
            SWA8.BackColor = Color.Pink         '背景ピンク
            SWB8.BackColor = Color.Pink
            SerialPort1.WriteLine("Y81" & vbCrLf)
        End If
    End Sub
    '#########################################################################
    ' ＢＧＡＲＴＣの設定内容の登録
    ' 1. ＳＷ設定は無条件に登録
    ' 2. TimorSW = 時計表示  0 = OFF  1 = ON
    '#########################################################################
    Private Sub Touroku_Click()
        ' Rewrites the whole settings file from the shared fields and the three text boxes, in the
        ' same key order and Shift-JIS encoding that Form1_Load reads. An empty port, link or
        ' offset box is first filled with the same value used in the default file. Filling
        ' TextBox2 or TextBox3 raises its TextChanged handler, which calls this method again.
        On Error Resume Next
        If ST_Load = "" Then
            Exit Sub            '　起動処理が終わっていない場合は登録せず終了
        End If
        ' With the port closed, the caption becomes "接断中", so a later click on But_OnOff will try
        ' to open it.
        If SerialPort1.IsOpen() = False Then
            SerialPort1.Close()
            But_OnOff.Text = "接断中"
            Label3.Text = "ﾎﾟｰﾄ = " & SerialPort1.IsOpen
        End If
        '　ＢＧＡＲＴＣの設定値を設定ファイルに登録する
        Dim sw As New StreamWriter(Ful_name, False, System.Text.Encoding.GetEncoding("Shift-JIS"))   '上書き
        If TextBox1.Text = "" Then      'ポートNo
            TextBox1.Text = "3"
        End If
        ' PortNo is updated from the box here, so a choice made in ComboBox2 reaches the file on
        ' the next save.
        PortNo = Trim(TextBox1.Text)
        If TextBox2.Text = "" Then      '通信初期設定
            TextBox2.Text = "9600,N,8,1"
        End If
        PortDt = TextBox2.Text
        If TextBox3.Text = "" Then      '　ずれ角度
            TextBox3.Text = "0"
        End If
        Offset = TextBox3.Text
        ' The option is read from the check box, because SwitchOption is otherwise set only at
        ' load.
        If SW_Option.Checked = False Then       'ローテーターオプション表示有無
            SwitchOption = "0"
        Else
            SwitchOption = "1"
        End If
        '----------------------------------------------------------------------
        ' 設定値の記録（上書きなので全部書き込み）
        '----------------------------------------------------------------------
        sw.WriteLine("COMPORT = " & PortNo & vbCrLf & _
               "BAUDOT ETC = " & PortDt & vbCrLf & _
               "OFFSET = " & Offset & vbCrLf & _
               "PICTURE NO = " & PicNo & vbCrLf & _
               "PICTURE SIZE = " & PicSize & vbCrLf & _
               "CONTROL POSITION = " & SwitchOption & vbCrLf & _
               "TIMOR = " & TimorSW & vbCrLf & _
               "Location_X = " & Location_X & vbCrLf & _
               "Location_Y = " & Location_Y & vbCrLf & _
               "SW1 = " & SWbutton(1) & vbCrLf & _
               "SW2 = " & SWbutton(2) & vbCrLf & _
               "SW3 = " & SWbutton(3) & vbCrLf & _
               "SW4 = " & SWbutton(4) & vbCrLf & _
               "SW5 = " & SWbutton(5) & vbCrLf & _
               "SW6 = " & SWbutton(6) & vbCrLf & _
               "SW7 = " & SWbutton(7) & vbCrLf & _
               "SW8 = " & SWbutton(8) & vbCrLf)

        sw.Close()       'ファイル閉じる
        ' A file that could not be opened leaves sw empty, and On Error Resume Next skips the writes.
        If sw Is Nothing Then
            Label3.Text = "登録出来ませんでした。　ﾎﾟｰﾄ = " & SerialPort1.IsOpen
            Exit Sub
        End If
        ' The status line shows the saved position, which helps confirm But_Location_Click.
        Label3.Text = "登録終了　 ﾎﾟｰﾄ=" & SerialPort1.IsOpen & " X=" & Location_X & " Y=" & Location_Y
    End Sub
    '#########################################################################
    ' 使用可能なコムポート番号の取得
    '#########################################################################
    Private Sub GetUseComNo()
        ' Adds each port name the system reports, such as "COM3", to ComboBox2. The list is filled
        ' once, at startup.
        On Error Resume Next
        Dim ary() As String                 ' 使用可能のコムポートの一覧
        ary = IO.Ports.SerialPort.GetPortNames
        ' 有効のポート情報を表示
        For Each port As String In ary
            ComboBox2.Items.Add(port)
        Next
    End Sub
    '#########################################################################
    '　コム番号選択
    '#########################################################################
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        On Error Resume Next
        ' Takes the text from the fourth character on: "COM3" gives "3" and "COM10" gives "10".
        ' The open port is not changed, and nothing is saved until the next Touroku_Click.
        TextBox1.Text = Mid(ComboBox2.Text, 4)          ' 　コムポート番号変更
        PortNo = TextBox1.Text
    End Sub
    '#########################################################################
    ' テキストボックス変更のトリガー
    '#########################################################################
    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged
        On Error Resume Next
        If ST_Load = "" Then
            Exit Sub            '　起動処理が終わっていない場合は登録せず終了
        End If
        ' This is a text comparison, so any entry that sorts before "0" is replaced. For example,
        ' "-5" and "" both become "0", while "12" and "abc" are kept. Setting the text runs this
        ' handler again, which saves, and then the save below runs as well.
        If TextBox3.Text < "0" Then
            TextBox3.Text = "0"
        End If
        Call Touroku_Click()
    End Sub
    '#########################################################################
    ' 時計表示のオンオフ処理
    '#########################################################################
    Private Sub TimeOnOff_Changed() Handles TimeOnOff.CheckedChanged
        ' Keeps TimorSW, Timer1 and the six clock labels in step with the check box, then saves
        ' the new TIMOR value.
        If ST_Load = "" Then
            Exit Sub            '　起動処理が終わっていない場合は登録せず終了
        End If
        If TimeOnOff.Checked = False Then
            TimorSW = "0"
        Else
            TimorSW = "1"
        End If
        If TimorSW = "0" Then
            Timer1.Stop()
            JST_TXT.Visible = False
            JST.Visible = False
            GMT_TXT.Visible = False
            GMT.Visible = False
            USA_TXT.Visible = False
            USA.Visible = False
        Else
            Timer1.Start()
            JST_TXT.Visible = True
            JST.Visible = True
            GMT_TXT.Visible = True
            GMT.Visible = True
            USA_TXT.Visible = True
            USA.Visible = True
        End If
        Call Touroku_Click()
    End Sub

    '#########################################################################
    'GALTEVIO 初期起動で環境設定時以外の処理
    '#########################################################################
    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        ' Saves the link settings text once loading is done. The baud rate is not reapplied to the
        ' open port.
        If Not ST_Load = "" Then
            Call Touroku_Click()        ' 登録処理
        End If
    End Sub
    '----------------------------------------------------------------------------------
    '　Form1 の終了時の処理
    '-----------------------------------------------------------------------------------
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Saves on closing. The window position written is the stored one, not where the window is
        ' now, unless But_Location was used.
        If Not ST_Load = "" Then
            Call Touroku_Click()        ' 登録処理
        End If
    End Sub
    '#########################################################################
    '　１－２．テキスト番号１の変更の場合
    '#########################################################################
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        ' Updates only the button caption and status line. It neither saves nor changes the port
        ' name.
        On Error Resume Next
        If SerialPort1.IsOpen = False Then
            But_OnOff.Text = "接断中"
        Else
            But_OnOff.Text = "接続中"
        End If
        Label3.Text = "ﾎﾟｰﾄ = " & SerialPort1.IsOpen
    End Sub
    '----------------------------------------------------------------------------------
    '　マニアルの表示
    '-----------------------------------------------------------------------------------
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        On Error Resume Next
        ' Each of these link handlers starts a process whose file name is a web address. Any
        ' failure is skipped by On Error Resume Next.
        Dim p As New System.Diagnostics.Process()
        p.StartInfo.FileName = "http://rotator-docs.example\manual\GALTEVIO_Manual.pdf"
        p.Start()
    End Sub
    '----------------------------------------------------------------------------------
    '　バージョンアップホームページクリックで表示
    '-----------------------------------------------------------------------------------
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        On Error Resume Next
        Dim p As New System.Diagnostics.Process()
        p.StartInfo.FileName = "http://downloads.example/prg/win_exe/"
        p.Start()

    End Sub
    '----------------------------------------------------------------------------------
    '　ソフトウェア開発基地クリックで表示
    '-----------------------------------------------------------------------------------
    Private Sub MITATIA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MITATIA.Click
        On Error Resume Next
        Dim p As New System.Diagnostics.Process()
        p.StartInfo.FileName = "http://homepage.example/home2/"
        p.Start()
    End Sub
    '----------------------------------------------------------------------------------
    '　各自で作成したいコントローラーのＨＰクリックの場合
    '-----------------------------------------------------------------------------------
    Private Sub JA4BUA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JA4BUA.Click
        On Error Resume Next
        Dim p As New System.Diagnostics.Process()
        p.StartInfo.FileName = "http://rotor-kit.example/ham/rotor/"
        p.Start()
    End Sub

    '　完成品コントローラのホームページのクリック
    '-----------------------------------------------------------------------------------
    Private Sub JF1UVJ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JF1UVJ.Click
        On Error Resume Next
        Dim p As New System.Diagnostics.Process()
        p.StartInfo.FileName = "http://controller-shop.example/index.html"
        p.Start()
    End Sub
    '########################################################################################
    '　時刻表示の設定
    '########################################################################################
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        'ラベル表示（日本）時間
        JST.Text = Mid(FormatDateTime(Now, DateFormat.ShortDate), 9, 2) & " " & FormatDateTime(Now, DateFormat.LongTime)
        'ラベル表示（グリニッジ)時間
        Dim greenwitchTime As String = DateAdd(DateInterval.Hour, -9, Now)
        ' Local time minus 9 hours, turned into text by the current culture. With a yyyy/MM/dd
        ' HH:mm:ss layout, characters 9 to 16 are the day, a space, then hours and minutes. The
        ' result matches UTC only when the machine's zone is nine hours ahead of UTC.
        GMT.Text = Mid(greenwitchTime, 9, 8)
        'ラベル表示（アメリカ)時間
        Dim americaTime As String = DateAdd(DateInterval.Hour, -14, Now)
        ' A fixed 14 hours behind local time with the same character window. No daylight-saving
        ' change is made.
        USA.Text = Mid(americaTime, 9, 8)
    End Sub

    '########################################################################################
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Makes the next AZ frame draw even if its heading equals the last one, since lines drawn
        ' directly on the picture are not kept across a repaint.
        changeTB = "1"
    End Sub

    ''' <summary>
    ''' Stores where the window is now and saves it, so the next start opens the window there.
    ''' </summary>
    Private Sub But_Location_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_Location.Click
        Location_X = Me.Location.X
        Location_Y = Me.Location.Y
        Call Touroku_Click()        ' 登録処理
    End Sub
End Class
