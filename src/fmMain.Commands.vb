' Runs a serial command-and-reply protocol for calibrating up to two eight-channel ADC boards and
' writes the results out as an assembler source table. Button and combo handlers only check and
' set cmdMode and cmdModesub. Timer1_Tick then passes control to the matching command routine,
' which sends a framed command on sub-step 0. On later ticks that routine polls RsStep and
' RecData, which SerialPort1_DataReceived fills from the incoming bytes. Matching replies update
' AdcCalib for the board chosen by BselNum and the labels, and may chain the next command. Wrong
' or missing replies go to ComResErr.
Imports System.IO
Imports System.IO.Ports
Partial Public Class fmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves comNum as one text line in AppPath &amp; ComNumFile, replacing any earlier content.
    ''' Returns 1 when written and 0 when the folder is missing or the file cannot be created or
    ''' written, without raising.
    ''' </summary>
    Private Function WriteComNum() As Integer
        Dim filename As String = AppPath & ComNumFile

        ' The folder is not created here, so when AppPath is absent nothing is written and 0 comes
        ' back.
        If System.IO.Directory.Exists(AppPath) = False Then
            Return 0
        End If

        'Write
        'ファイルが既存のとき上書きする
        Dim writer As System.IO.StreamWriter
        Try
            'StreamWriter を作成する
            writer = New System.IO.StreamWriter(filename, False)
        Catch ex As Exception
            Return 0
        End Try
        'StreamWriter に書き込む
        Try
            'StreamWriter に書き込む
            writer.Write(comNum.ToString & vbCrLf)
        Catch ex As Exception
            ' The writer is closed before returning, so the file handle is released even when the
            ' write fails.
            writer.Close()
            Return 0
        End Try
        'StreamWriter を閉じる
        writer.Close()

        Return 1

    End Function

    ''' <summary>
    ''' Opens SerialPort1 on the port named by comName. A port already opened here is closed first,
    ''' because PortName cannot be changed while the port is open. The outcome is reported through
    ''' comOpenFlag, comPortError, msgText and the status labels, not by an exception.
    ''' </summary>
    Private Sub SerialOpen()
        If comOpenFlag = 1 Then
            SerialPort1.Close()
        End If
        SerialPort1.PortName = comName
        StatusLabel1.Text = comName
        ' comPortError is cleared before the attempt so an earlier failure does not stick, because
        ' callers read it right after this call.
        comPortError = 0

        Try
            SerialPort1.Open()
        Catch ex As Exception
            comPortError = 1
            ' The exception text is kept in msgText so a caller can show why the port failed, as
            ' cmbComPort_SelectionChangeCommitted does.
            msgText = ex.Message
        End Try

        If comPortError = 0 Then
            comOpenFlag = 1
            StatusLabel2.Text = "接続中"
        Else
            comOpenFlag = 0
            StatusLabel2.Text = "接続できません！！"
        End If

    End Sub

    ''' <summary>
    ''' Sends the string as given, because the command routines have already wrapped it in STX and
    ''' ETX. A failed write only shows a message box, so the caller still moves to its wait step and
    ''' later reports no reply when comResDelay runs out.
    ''' </summary>
    Private Sub SerialOut(ByVal sdata As String)
        '送信処理
        Try
            SerialPort1.Write(sdata)
        Catch ex As Exception
            msgText = ex.Message
            MessageBox.Show(msgText, "エラー", _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '受信イベント処理
    '##### デリゲート呼出し #####
    Private Sub SerialPort1_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived
        Dim ByteArray() As Byte
        Dim rcvStr As String
        Dim SpNum As Integer
        Dim wc As Char

        '受信データーサイズ取得
        Dim bytes As Integer = SerialPort1.BytesToRead
        Dim wrk As Integer

        ' Nothing is read when BytesToRead is 0, which includes polls from Timer1_Tick that find
        ' no new data.
        If bytes = 0 Then
            Exit Sub
        End If
        '受信データー読込
        ReDim ByteArray(bytes - 1)
        ' Reads exactly the bytes counted above and decodes them as Shift JIS. A reply split over
        ' several events is still assembled, because RsStep and RecData keep their values between
        ' calls.
        SerialPort1.Read(ByteArray, 0, bytes)
        rcvStr = sjis.GetString(ByteArray)

        For wrk = 0 To rcvStr.Length - 1
            ' RsStep is shared with the timer-driven command routines: 0 waits for STX, 1 collects
            ' characters until ETX, and 2 means RecData holds one complete reply.
            Select Case RsStep
                Case 0
                    ' IndexOf searches from the start of this chunk. Setting wrk to the STX
                    ' position makes the next loop pass start with the character after STX.
                    ' Example: a chunk of STX, "P0:O", ETX gives SpNum 0, then P, 0, : and O are
                    ' collected, and ETX ends the reply with RecData "P0:O".
                    SpNum = rcvStr.IndexOf(STX)
                    If SpNum >= 0 Then
                        recByteCount = 0
                        RsStep = 1
                        RecData = ""
                        wrk = SpNum
                    End If
                Case 1
                    wc = rcvStr.Chars(wrk)
                    If wc = ETX Then
                        RsStep = 2
                        ' comByteData is replaced with the reply's bytes, overwriting the copy of
                        ' the sent command that the command routine stored there.
                        comByteData = sjis.GetBytes(RecData)
                    Else
                        recByteCount += 1
                        RecData += wc
                    End If
                ' Once a reply is complete, further characters are dropped until a command routine
                ' sets RsStep back to 0.
                Case 2
            End Select
        Next

    End Sub

    Private Sub fmMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' comPortError still being 1 when the form is first shown means the last attempt to open
        ' the port failed, so the user is asked to set a COM port.
        If comPortError = 1 Then
            msgText = "COMポート番号を設定して下さい。"
            MessageBox.Show(msgText, "エラー", _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Every close path, btnEndProg included, asks for confirmation. Answering No sets e.Cancel and
    ''' keeps the form open.
    ''' </summary>
    Private Sub fmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim ret As DialogResult

        msgText = "プログラムを終了します。" & vbCrLf
        msgText &= "よろしいですか？"
        ret = MessageBox.Show(msgText, "警告・確認", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
        If ret = Windows.Forms.DialogResult.Yes Then

            If comOpenFlag = 1 Then
                SerialPort1.Close()
            End If

            ' The port number is saved only when the user changed it and the last open succeeded,
            ' so a port that failed to open is not stored. WriteComNum's return value is not
            ' checked here.
            If comChangeFlag = 1 And comPortError = 0 Then
                WriteComNum()
            End If
        Else
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' Goes through fmMain_FormClosing, so the confirmation, port close and number save all apply
    ''' here too.
    ''' </summary>
    Private Sub btnEndProg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEndProg.Click
        Me.Close()
    End Sub

    Private Sub cmbComPort_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbComPort.SelectionChangeCommitted
        'ComBoBox変更

        Dim wk As String

        wk = cmbComPort.SelectedItem.ToString
        ' Choosing the current port again does nothing. During free scan the change is refused and
        ' the box is set back to comName.
        If wk = comName Then
            Exit Sub
        End If
        If cmdMode = G_ID Then
            MesStopFscan()
            cmbComPort.Text = comName
            Exit Sub
        End If

        ' comName is updated before the open attempt, so it names the chosen port even if opening
        ' fails.
        comName = wk

        '変更時は自動でオープンする
        wk = wk.Replace("COM", "")
        comNum = Integer.Parse(wk)

        SerialOpen()
        If comPortError = 0 Then
            ' comChangeFlag marks the new number to be saved by fmMain_FormClosing.
            comChangeFlag = 1
        Else
            MessageBox.Show(msgText, "エラー", _
                MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If


    End Sub

    ''' <summary>
    ''' Applies the chosen baud rate straight to SerialPort1. During free scan the box is instead
    ''' reset to the port's current rate.
    ''' </summary>
    Private Sub cmbBrate_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbBrate.SelectionChangeCommitted

        Dim wk As String
        Dim BrateNum As Integer

        If cmdMode = G_ID Then
            MesStopFscan()
            cmbBrate.Text = SerialPort1.BaudRate.ToString
            Exit Sub
        End If

        wk = cmbBrate.SelectedItem.ToString
        BrateNum = Integer.Parse(wk)
        SerialPort1.BaudRate = BrateNum

    End Sub

    ' Timer1.Tick イベントハンドラ
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' Each tick runs one step of at most one command. cmdMode names the command, G_ID
        ' being the free scan. A calibration chains P, then C, then R, then back to idle.
        ' Mono never raises DataReceived, so the receive handler is called from here on Mono.
        If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso SerialPort1.IsOpen Then SerialPort1_DataReceived(SerialPort1, Nothing)
        Select Case cmdMode
            ' While idle the tick does nothing, so no bytes are sent until a handler sets cmdMode.
            Case NON_ID '　標準
                Exit Sub
            Case ENQ_ID '　初期表示　ENQ送信応答待ち
                EnqCmdProc()
            Case P_ID '　P CMD送信
                PcmdProc()
            Case C_ID '　C CMD送信
                CcmdProc()
            Case R_ID '　R CMD送信
                RcmdProc()
            Case F_ID '　F CMD送信
                FcmdProc()
            Case G_ID '　フリースキャン
                GcmdProc()
        End Select
    End Sub

    ''' <summary>
    ''' Sends EnqCmd once, then returns to idle on the next tick whether or not a reply arrived. The
    ''' ACK test has no effect, and comResDelay is never counted down here, so this routine never
    ''' calls ComResErr.
    ''' </summary>
    Private Sub EnqCmdProc()

        Select Case cmdModesub
            Case 0
                '　ENQコマンド送信
                RsStep = 0
                comResDelay = 5
                ' 送信
                SerialOut(EnqCmd)
                cmdModesub += 1
            Case 1
                ' 応答待ち
                If RsStep = 2 Then
                    Dim rc As Char = RecData.Chars(0)
                    If rc = ACK Then
                        'ready
                    Else
                        'DLE以外はエラー
                    End If
                Else
                End If
                cmdMode = NON_ID
                cmdModesub = 0

        End Select
    End Sub

    ''' <summary>
    ''' Sends the channel's settings as STX, "P", channel hex digit, ":", chop index, FW item text,
    ''' range index, ETX. FW is sent as the item's text, while chop and range are sent as indexes.
    ''' The reply must equal "P", the channel digit and ":O".
    ''' </summary>
    Private Sub PcmdProc()
        Dim chStr As String = ""

        Select Case cmdModesub
            Case 0
                '　Pコマンド送信
                chStr = GetChStr(calibCh)
                ' Example: board 1, calibCh 2, chop index 1, FW item "10" and range index 0 give
                ' STX & "PA:1100" & ETX, and the routine expects "PA:O".
                Pcmd = STX & "P" & chStr & ":"
                Pcmd &= cmbChop(calibCh).SelectedIndex.ToString
                Pcmd &= cmbFw(calibCh).SelectedItem.ToString
                Pcmd &= cmbRange(calibCh).SelectedIndex.ToString
                Pcmd &= ETX
                Pres = "P" & chStr & ":O"
                comByteData = sjis.GetBytes(Pcmd)
                ' RsStep is reset just before sending, so a reply still held from the previous
                ' command cannot be taken as this one's.
                RsStep = 0
                ' Allows five waiting ticks: each tick without a complete reply lowers the count
                ' 5, 4, 3, 2, 1, 0, and the tick that reaches 0 reports no reply.
                comResDelay = 5
                ' 送信
                SerialOut(Pcmd)
                cmdModesub += 1
            Case 1
                ' 応答待ち
                If RsStep = 2 Then
                    If RecData = Pres Then
                        'OK OR NG ？
                        If calibRsv = 1 Then
                            cmdMode = C_ID
                            calibRsv = 0
                        Else
                            cmdMode = NON_ID
                        End If
                        cmdModesub = 0
                    Else
                        '応答エラー
                        ComResErr()
                    End If
                Else
                    comResDelay -= 1
                    If comResDelay = 0 Then
                        '無応答　エラー
                        ComResErr()
                    End If
                End If
            Case Else
        End Select

    End Sub

    ''' <summary>
    ''' Sends the calibration command chosen by calibSel for calibCh. On the matching reply it
    ''' always hands over to RcmdProc to read the result back, so this step has no exit to idle on
    ''' success.
    ''' </summary>
    Private Sub CcmdProc()
        Dim chStr As String = ""

        Select Case cmdModesub
            Case 0
                '　Cコマンド送信
                chStr = GetChStr(calibCh)
                ' Self zero-scale sends B...Z, system zero-scale C...Z, and system full-scale
                ' C...F. Each is followed by the matching R or S read-back.
                Select Case calibSel
                    Case ZS_SELF_CALIB
                        Ccmd = STX & "B" & chStr & ":Z" & ETX
                        Cres = "B" & chStr & ":O"
                    Case ZS_SYSTEM_CALIB
                        Ccmd = STX & "C" & chStr & ":Z" & ETX
                        Cres = "C" & chStr & ":O"
                    Case FS_SYSTEM_CALIB
                        Ccmd = STX & "C" & chStr & ":F" & ETX
                        Cres = "C" & chStr & ":O"
                End Select
                comByteData = sjis.GetBytes(Ccmd)
                RsStep = 0
                comResDelay = 5
                ' 送信
                SerialOut(Ccmd)
                cmdModesub += 1
            Case 1
                ' 応答待ち
                If RsStep = 2 Then
                    If RecData = Cres Then
                        cmdMode = R_ID
                        cmdModesub = 0
                    Else
                        '応答エラー
                        ComResErr()
                    End If
                Else
                    comResDelay -= 1
                    If comResDelay = 0 Then
                        '無応答　エラー
                        ComResErr()
                    End If
                End If
            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Reads back the calibration result. The reply starts with a 4-character header such as
    ''' "R3:O", kept at 4 by the single hex channel digit, followed by the value in hex.
    ''' </summary>
    Private Sub RcmdProc()
        Dim chStr As String = ""
        Dim reVal As String = ""
        Dim wVal As Integer

        Select Case cmdModesub
            Case 0
                '　Rコマンド送信
                chStr = GetChStr(calibCh)
                Select Case calibSel
                    Case ZS_SELF_CALIB
                        Rcmd = STX & "S" & chStr & ":Z" & ETX
                        Rres = "S" & chStr & ":O"
                    Case ZS_SYSTEM_CALIB
                        Rcmd = STX & "R" & chStr & ":Z" & ETX
                        Rres = "R" & chStr & ":O"
                    Case FS_SYSTEM_CALIB
                        Rcmd = STX & "R" & chStr & ":F" & ETX
                        Rres = "R" & chStr & ":O"
                End Select
                comByteData = sjis.GetBytes(Rcmd)
                RsStep = 0
                comResDelay = 5
                ' 送信
                SerialOut(Rcmd)
                cmdModesub += 1
            Case 1
                ' 応答待ち
                If RsStep = 2 Then
                    reVal = RecData.Substring(0, 4)
                    If reVal = Rres Then
                        'Rres受信時
                        reVal = RecData.Substring(4)
                        ' Example: RecData "R3:O1A2B" gives reVal "1A2B" and wVal 6699. The hex
                        ' text goes to the label and the number to AdcCalib.
                        wVal = System.Convert.ToInt32(reVal, 16)
                        Select Case calibSel
                            Case ZS_SELF_CALIB
                                ' Self zero-scale stores one board-level value and sets no
                                ' per-channel flags.
                                lblAdcZsr.Text = reVal
                                AdcCalib(BselNum).selfZsr = wVal
                            Case ZS_SYSTEM_CALIB
                                ' A new system zero-scale voids the channel's full-scale: fsEnd
                                ' goes to 0 and Fsr back to CH_FS_DFLT, so full-scale has to be
                                ' run again afterwards.
                                AdcCalib(BselNum).zsEnd(calibCh) = 1
                                lblZsrCh(calibCh).Text = reVal
                                AdcCalib(BselNum).Zsr(calibCh) = wVal
                                AdcCalib(BselNum).fsEnd(calibCh) = 0
                                lblFsrCh(calibCh).Text = ""
                                AdcCalib(BselNum).Fsr(calibCh) = CH_FS_DFLT
                            Case FS_SYSTEM_CALIB
                                ' fsEnd at 1 is what CalibEndCheck looks for when deciding whether
                                ' a ticked channel is finished.
                                AdcCalib(BselNum).fsEnd(calibCh) = 1
                                lblFsrCh(calibCh).Text = reVal
                                AdcCalib(BselNum).Fsr(calibCh) = wVal
                        End Select

                        cmdMode = NON_ID
                        cmdModesub = 0
                    Else
                        '応答エラー
                        ComResErr()
                    End If
                Else
                    comResDelay -= 1
                    If comResDelay = 0 Then
                        '無応答　エラー
                        ComResErr()
                    End If
                End If
            Case Else

        End Select

    End Sub


    ''' <summary>
    ''' Starts or stops free scan according to freeMode. At 0 it sends "S" and, on the "F0:O" or
    ''' "F8:O" reply, sets freeMode to 1 and enters G_ID. At 1 it sends "E" and returns to idle.
    ''' Board 0 uses the "F0:" prefix and the other board uses "F8:".
    ''' </summary>
    Private Sub FcmdProc()
        Dim cmdHead As String = ""

        Select Case cmdModesub
            Case 0
                '　Fコマンド送信
                If BselNum = 0 Then
                    cmdHead = "F0:"
                    Fres = "F0:O"
                Else
                    cmdHead = "F8:"
                    Fres = "F8:O"
                End If
                If freeMode = 0 Then
                    Fcmd = STX & cmdHead & "S" & ETX
                Else
                    Fcmd = STX & cmdHead & "E" & ETX
                End If
                comByteData = sjis.GetBytes(Fcmd)
                RsStep = 0
                comResDelay = 5
                ' 送信
                SerialOut(Fcmd)
                cmdModesub += 1
            Case 1
                ' 応答待ち
                If RsStep = 2 Then
                    If RecData = Fres Then
                        ' freeMode and the button caption change only after a matching reply, so a
                        ' failed exchange leaves freeMode as it was.
                        If freeMode = 0 Then
                            freeMode = 1
                            btnFreeScan.Text = "スキャン停止"
                            cmdMode = G_ID
                        Else
                            freeMode = 0
                            btnFreeScan.Text = "スキャン開始"
                            cmdMode = NON_ID
                        End If
                        cmdModesub = 0

                    Else
                        '応答エラー
                        ComResErr()
                    End If
                Else
                    comResDelay -= 1
                    If comResDelay = 0 Then
                        '無応答　エラー
                        ComResErr()
                    End If
                End If
            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Polls all eight channels of the current board during free scan. After each good reply
    ''' cmdModesub goes back to 0 while cmdMode stays G_ID, so the next tick sends another G.
    ''' Polling continues until FcmdProc or ComResErr moves cmdMode away from G_ID.
    ''' </summary>
    Private Sub GcmdProc()
        Dim bChNum As Integer
        Dim rdStr As String
        Dim reVal As String = ""
        Dim wVal As Integer

        Select Case cmdModesub
            Case 0
                '　Gコマンド送信
                RsStep = 0
                comResDelay = 5
                If BselNum = 0 Then
                    Gcmd = STX & "G0:" & ETX
                    Gres = "G0:O"
                Else
                    Gcmd = STX & "G8:" & ETX
                    Gres = "G8:O"
                End If
                comByteData = sjis.GetBytes(Gcmd)
                SerialOut(Gcmd)
                cmdModesub += 1
            Case 1
                ' 応答待ち
                If RsStep = 2 Then
                    reVal = RecData.Substring(0, 4)
                    If reVal = Gres Then
                        'Gres受信時
                        For bChNum = 0 To 7
                            ' After the 4-character header each channel takes 6 characters, with
                            ' its 4 hex digits starting at 6 + 6 * n. Channel 0 sits at 6-9,
                            ' channel 3 at 24-27 and channel 7 at 48-51, so a full reply is at
                            ' least 52 characters.
                            rdStr = RecData.Substring(6 + 6 * bChNum, 4)
                            wVal = System.Convert.ToInt32(rdStr, 16)
                            lblAdcCh(bChNum).Text = rdStr
                            ' convData keeps the decoded value for each channel; for example,
                            ' "0400" becomes 1024.
                            convData(bChNum) = wVal
                        Next
                        cmdModesub = 0
                    Else
                        '応答エラー
                        ComResErr()
                    End If
                Else
                    comResDelay -= 1
                    If comResDelay = 0 Then
                        '無応答　エラー
                        ComResErr()
                    End If
                End If
            Case Else

        End Select

    End Sub


    ''' <summary>
    ''' Maps channel 0-7 to the single hex digit used in commands, adding 8 on board 1. Channel 2
    ''' gives "2" on board 0 and "A" on board 1, so channels run from "0" to "F" and reply headers
    ''' stay 4 characters long.
    ''' </summary>
    Private Function GetChStr(ByVal ch As Integer) As String
        If BselNum = 1 Then
            ch += 8
        End If
        GetChStr = ch.ToString("X")
    End Function

    Private Sub ComResErr()
        ' The timer is stopped while the modal box is open, because a Windows Forms timer keeps
        ' ticking during it and would rerun the failed wait step.
        Timer1.Enabled = False
        msgText = "CAT応答異常!!　　　"
        MessageBox.Show(msgText, "エラー", _
            MessageBoxButtons.OK, MessageBoxIcon.Error)
        ' A failure during free scan goes to F_ID instead of idle, and with freeMode still 1 that
        ' sends the "E" command. Any other failure returns to idle.
        If cmdMode = G_ID Then
            cmdMode = F_ID
        Else
            cmdMode = NON_ID
        End If
        ' A calibration waiting for its P is dropped with the failed command.
        calibRsv = 0
        cmdModesub = 0
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Writes the calibration tables to a .src file the user chooses. This runs only after
    ''' CalibEndCheck finds every ticked channel finished, or the user agrees to write default
    ''' values.
    ''' </summary>
    Private Sub btnDataOut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDataOut.Click
        Dim ret As Integer

        ret = CalibEndCheck()

        If ret <> 0 Then
            Exit Sub
        End If

        Dim dtPath As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)

        ' ファイルダイアログ　初期設定
        SaveFileDialog1.Title = "キャリブレーション結果　ソースファイル出力"
        SaveFileDialog1.FileName = INIT_FNAME
        SaveFileDialog1.Filter = "アセンブラ Source File|*.src"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.RestoreDirectory = True
        ' システム設定
        SaveFileDialog1.CreatePrompt = False                                  'ファイルが存在しない場合に確認ダイアログボックスを表示
        SaveFileDialog1.OverwritePrompt = True                   '既に存在するファイル名を指定したとき、上書き確認ダイアログボックスを表示
        SaveFileDialog1.CheckPathExists = True                                 '存在しないパスが指定されたとき、警告メッセージを表示
        SaveFileDialog1.AddExtension = True                    '入力でファイル拡張子を省略したとき、自動的に拡張子を付加する

        SaveFileDialog1.ValidateNames = True                                  'ファイル名に有効な Win32 ファイル名を入力

        ' キャンセル以外なら処理
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' WriteCalibData returns 0 on any failure, which is reported here. Cancelling the
            ' dialog writes nothing.
            If WriteCalibData(SaveFileDialog1.FileName) = 0 Then
                msgText = "ファイルを出力できませんでした。"
                MessageBox.Show(msgText, "エラー", _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End If
        'フォームコントロールが必要ないときは、Disposeを実行(メモリを開放)
        SaveFileDialog1.Dispose()

    End Sub

    ''' <summary>
    ''' Returns 0 to allow output and 1 to abort. A channel counts as unfinished when its board has
    ''' Ava 1, its chk entry is True and its fsEnd is not 1. The first such channel ends the loop,
    ''' and the user is asked whether to write defaults, where Yes gives 0.
    ''' </summary>
    Private Function CalibEndCheck() As Integer
        Dim ret As Integer
        Dim lpcnt As Integer

        Dim re As DialogResult

        ret = 0
        For lpcnt = 0 To 7
            '0ch -7ch チェック
            If AdcCalib(0).Ava = 1 Then
                If AdcCalib(0).chk(lpcnt) = True Then
                    If AdcCalib(0).fsEnd(lpcnt) <> 1 Then
                        ret = 1
                        Exit For
                    End If
                End If
            End If
            '8ch -15ch チェック
            If AdcCalib(1).Ava = 1 Then
                If AdcCalib(1).chk(lpcnt) = True Then
                    If AdcCalib(1).fsEnd(lpcnt) <> 1 Then
                        ret = 1
                        Exit For
                    End If
                End If
            End If
        Next

        ' ファイル出力可能
        If ret = 1 Then
            msgText = "キャリブレーション未実施チャンネルがあります。"
            msgText &= vbCrLf & "デフォルト値を出力しますか？"
            re = MessageBox.Show(msgText, "警告・確認", _
                MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
            If re = Windows.Forms.DialogResult.Yes Then
                ret = 0
            Else
                ret = 1
            End If
        End If

        Return ret

    End Function


    ''' <summary>
    ''' Writes the file in Shift JIS in two passes that share prt. The first pass is a comment block
    ''' listing each available board's settings, and the second is the assembler section holding the
    ''' ZS and FS longwords. Returns 1 on success and 0 if the file cannot be opened or any step
    ''' throws.
    ''' </summary>
    Private Function WriteCalibData(ByVal CalibName As String) As Integer
        Dim writer As StreamWriter
        Dim wVal As String
        Dim prt(40) As String
        Dim lpcnt, j, cCnt As Integer

        ' Shift JIS を指定
        Try
            'StreamWriter を作成する
            writer = New StreamWriter(CalibName, False, sjis)
        Catch ex As Exception
            Return 0
        End Try
        Try
            '内容の作成
            prt(0) = ";*----------------------------------------------------------------------"
            prt(1) = ";* CAT313 ADC-A  キャリブレーション実施結果 テーブル"
            prt(2) = ";*"
            cCnt = 3
            If AdcCalib(0).Ava = 1 Then
                prt(cCnt) = ";* 設定条件(１枚目)"
                cCnt += 1
                For lpcnt = 0 To 7
                    ' fwList and rangeList turn the stored combo indexes into their display texts,
                    ' while chop is written as its raw index.
                    prt(cCnt + lpcnt) = String.Format(";* AIN{0}:   CHOP={1}、FW={2}、{3}", lpcnt, _
                    AdcCalib(0).chopIdx(lpcnt), fwList(AdcCalib(0).fwIdx(lpcnt)), _
                    rangeList(AdcCalib(0).rangeIdx(lpcnt)))
                Next
                cCnt += 8
            End If

            prt(cCnt) = ";*"
            cCnt += 1

            If AdcCalib(1).Ava = 1 Then
                prt(cCnt) = ";* 設定条件(２枚目)"
                cCnt += 1
                For lpcnt = 0 To 7
                    prt(cCnt + lpcnt) = String.Format(";* AIN{0}:   CHOP={1}、FW={2}、{3}", lpcnt, _
                    AdcCalib(1).chopIdx(lpcnt), fwList(AdcCalib(1).fwIdx(lpcnt)), _
                    rangeList(AdcCalib(1).rangeIdx(lpcnt)))
                Next
                cCnt += 8
            End If

            prt(cCnt) = ";*----------------------------------------------------------------------"
            'ファイル書き込み
            For lpcnt = 0 To cCnt
                writer.WriteLine(prt(lpcnt))
            Next

            prt(0) = vbTab & ".SECTION" & vbTab & "C$AT$ROM$TBL,DATA,LOCATE=H'800"
            ' For board 0, slots 1-3 hold the ORG, EXPORT and label lines, fixed because cCnt is 1
            ' at this point. The ZS/FS pairs follow at 4 + 2n, so cCnt ends at 20.
            cCnt = 1

            If AdcCalib(0).Ava = 1 Then
                ' The leading vbCrLf puts a blank line before each .ORG and before .END.
                prt(1) = vbCrLf & vbTab & ".ORG" & vbTab & "H'800"
                prt(2) = vbTab & ".EXPORT" & vbTab & TABLE_NAME1
                prt(3) = TABLE_NAME1 & ":"
                j = cCnt + 3
                For lpcnt = 0 To 7
                    ' Channel n's pair lands at j + 2n, so channel 3 uses slots 10 and 11 when j
                    ' is 4.
                    cCnt = j + (lpcnt << 1)
                    wVal = "AIN" & lpcnt.ToString
                    ' X8 pads to 8 hex digits, e.g. CH_FS_DFLT is written as H'00200000.
                    prt(cCnt + 0) = vbTab & ".DATA.L" & vbTab & "H'" & String.Format("{0:X8}", AdcCalib(0).Zsr(lpcnt))
                    prt(cCnt + 1) = vbTab & ".DATA.L" & vbTab & "H'" & String.Format("{0:X8}", AdcCalib(0).Fsr(lpcnt))
                    prt(cCnt + 0) &= vbTab & ";*" & wVal & ":ZS"
                    prt(cCnt + 1) &= vbTab & ";*" & wVal & ":FS"
                Next
                cCnt = j + 16
            End If

            If AdcCalib(1).Ava = 1 Then
                ' H'840 is H'800 plus 16 longwords of 4 bytes (64 = H'40), so the second table
                ' follows the first directly. With both boards its lines fill 20-38 and .END lands
                ' at 39. With board 1 alone they fill 1-19 and .END lands at 20.
                prt(cCnt + 0) = vbCrLf & vbTab & ".ORG" & vbTab & "H'840"
                prt(cCnt + 1) = vbTab & ".EXPORT" & vbTab & TABLE_NAME2
                prt(cCnt + 2) = TABLE_NAME2 & ":"
                j = cCnt + 3
                For lpcnt = 0 To 7
                    cCnt = j + (lpcnt << 1)
                    wVal = "AIN" & lpcnt.ToString
                    prt(cCnt + 0) = vbTab & ".DATA.L" & vbTab & "H'" & String.Format("{0:X8}", AdcCalib(1).Zsr(lpcnt))
                    prt(cCnt + 1) = vbTab & ".DATA.L" & vbTab & "H'" & String.Format("{0:X8}", AdcCalib(1).Fsr(lpcnt))
                    prt(cCnt + 0) &= vbTab & ";*" & wVal & ":ZS"
                    prt(cCnt + 1) &= vbTab & ";*" & wVal & ":FS"
                Next
                cCnt = j + 16
            End If

            prt(cCnt) = vbCrLf & vbTab & ".END"
            'ファイル書き込み
            For lpcnt = 0 To cCnt
                writer.WriteLine(prt(lpcnt))
            Next

        Catch ex As Exception
            ' The writer is closed before returning 0, so the file is not left open after a
            ' failure.
            writer.Close()
            Return 0
        End Try

        'StreamWriter を閉じる
        writer.Close()

        Return 1

    End Function

    ''' <summary>
    ''' Clears every channel's calibration through InitPara and then runs the ENQ exchange. The
    ''' request is refused during free scan, ignored while another command is running, and needs a
    ''' Yes answer.
    ''' </summary>
    Private Sub btnCnnCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCnnCheck.Click
        Dim ret As DialogResult

        If cmdMode = G_ID Then
            MesStopFscan()
            Exit Sub
        End If

        If cmdMode <> NON_ID Then
            Exit Sub
        End If

        msgText = "全チャンネルの" & vbCrLf
        msgText &= "キャリブレーション結果をクリアしてデフォルト値に戻します。" & vbCrLf
        msgText &= "よろしいですか？"
        ret = MessageBox.Show(msgText, "警告・確認", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Warning)

        If ret = Windows.Forms.DialogResult.Yes Then
            InitPara()
            cmdMode = ENQ_ID
            cmdModesub = 0
        End If

    End Sub

    ''' <summary>
    ''' Starts self zero-scale on the channel chosen in cmbChSelf, and only from idle. calibRsv at 1
    ''' makes the chain run P, then the B...Z command, then the S...Z read-back.
    ''' </summary>
    Private Sub btnAdcZsr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdcZsr.Click

        If cmdMode = G_ID Then
            MesStopFscan()
            Exit Sub
        End If

        If cmdMode = NON_ID Then
            calibSel = ZS_SELF_CALIB
            calibCh = cmbChSelf.SelectedIndex
            cmdMode = P_ID
            calibRsv = 1
            cmdModesub = 0
        End If


    End Sub

    ''' <summary>
    ''' cCnt serves only as a go/no-go flag here, with 0 running the calibration and 1 skipping it.
    ''' The re-calibration question is asked only when the channel's full-scale is already done.
    ''' </summary>
    Private Sub btnChZs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChZs.Click
        Dim cCnt As Integer = 0
        Dim ret As DialogResult

        If cmdMode = G_ID Then
            MesStopFscan()
            Exit Sub
        End If

        If cmdMode = NON_ID Then
            calibCh = cmbChSystem.SelectedIndex
            If AdcCalib(BselNum).fsEnd(calibCh) = 1 Then
                msgText = "すでにキャリブレーションが終了しています。"
                msgText &= vbCrLf & "再キャリブレーションを行いますか？"
                ret = MessageBox.Show(msgText, "警告・確認", _
                    MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                If ret = Windows.Forms.DialogResult.Yes Then
                    cCnt = 0
                Else
                    cCnt = 1
                End If
            End If
            If cCnt = 0 Then
                calibSel = ZS_SYSTEM_CALIB
                calibCh = cmbChSystem.SelectedIndex
                cmdMode = P_ID
                calibRsv = 1
                cmdModesub = 0
            End If
        End If

    End Sub

    ''' <summary>
    ''' Full-scale needs a finished system zero-scale on the channel; otherwise an error is shown
    ''' and nothing is sent.
    ''' </summary>
    Private Sub btnChFs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChFs.Click

        If cmdMode = G_ID Then
            MesStopFscan()
            Exit Sub
        End If

        If cmdMode = NON_ID Then
            calibCh = cmbChSystem.SelectedIndex
            If AdcCalib(BselNum).zsEnd(calibCh) = 1 Then
                calibSel = FS_SYSTEM_CALIB
                cmdMode = P_ID
                calibRsv = 1
                cmdModesub = 0
            Else
                msgText = "ゼロ・スケール" & vbCrLf & "キャリブレーションが未実施です。"
                MessageBox.Show(msgText, "エラー", _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End If

    End Sub

    Private Sub btnFreeScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFreeScan.Click

        ' Accepted only from idle or during free scan, and FcmdProc then decides between start and
        ' stop from freeMode. Leaving G_ID resets cmdModesub, which drops any G reply still
        ' awaited.
        If cmdMode = NON_ID Or cmdMode = G_ID Then
            cmdMode = F_ID
            cmdModesub = 0
        End If

    End Sub

    Private Sub chkAin0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        chkAin0.CheckedChanged, chkAin1.CheckedChanged, chkAin2.CheckedChanged, chkAin3.CheckedChanged, _
        chkAin4.CheckedChanged, chkAin5.CheckedChanged, chkAin6.CheckedChanged, chkAin7.CheckedChanged

        chgAinCheck()

    End Sub

    Private Sub cmbChop0_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        cmbChop0.SelectionChangeCommitted, cmbChop1.SelectionChangeCommitted, cmbChop2.SelectionChangeCommitted, cmbChop3.SelectionChangeCommitted, _
        cmbChop4.SelectionChangeCommitted, cmbChop5.SelectionChangeCommitted, cmbChop6.SelectionChangeCommitted, cmbChop7.SelectionChangeCommitted

        chgChop()

    End Sub

    Private Sub cmbFw0_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        cmbFw0.SelectionChangeCommitted, cmbFw1.SelectionChangeCommitted, cmbFw2.SelectionChangeCommitted, cmbFw3.SelectionChangeCommitted _
        , cmbFw4.SelectionChangeCommitted, cmbFw5.SelectionChangeCommitted, cmbFw6.SelectionChangeCommitted, cmbFw7.SelectionChangeCommitted

        chgFw()

    End Sub

    Private Sub cmbRange0_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        cmbRange0.SelectionChangeCommitted, cmbRange1.SelectionChangeCommitted, cmbRange2.SelectionChangeCommitted, cmbRange3.SelectionChangeCommitted, _
        cmbRange4.SelectionChangeCommitted, cmbRange5.SelectionChangeCommitted, cmbRange6.SelectionChangeCommitted, cmbRange7.SelectionChangeCommitted

        chgRange()

    End Sub

    ''' <summary>
    ''' The changed box is found by focus rather than by sender, so only the focused box's state is
    ''' stored in chk for the current board. A change made while no box has focus is not recorded.
    ''' </summary>
    Private Sub chgAinCheck()
        Dim lpcnt As Integer

        For lpcnt = 0 To 7
            If chkAdcCh(lpcnt).Focused = True Then
                AdcCalib(BselNum).chk(lpcnt) = chkAdcCh(lpcnt).Checked
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Applies a chop change for the focused channel. During free scan, or when the user declines
    ''' to void an existing calibration, the combo is set back to the stored index. Otherwise the
    ''' new index is stored, and ChangePara clears the results and sends a P command with the new
    ''' settings.
    ''' </summary>
    Private Sub chgChop()
        Dim ret As Integer
        Dim lpcnt As Integer
        For lpcnt = 0 To 7
            If cmbChop(lpcnt).Focused = True Then
                If cmdMode = G_ID Then
                    MesStopFscan()
                    cmbChop(lpcnt).SelectedIndex = AdcCalib(BselNum).chopIdx(lpcnt)
                    Exit Sub
                End If
                ret = CalibCancelCheck(lpcnt)
                If ret <> 0 Then
                    cmbChop(lpcnt).SelectedIndex = AdcCalib(BselNum).chopIdx(lpcnt)
                Else
                    AdcCalib(BselNum).chopIdx(lpcnt) = cmbChop(lpcnt).SelectedIndex
                    ChangePara(lpcnt)
                End If
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Same flow as chgChop, applied to the FW combo and fwIdx.
    ''' </summary>
    Private Sub chgFw()
        Dim ret As Integer
        Dim lpcnt As Integer
        For lpcnt = 0 To 7
            If cmbFw(lpcnt).Focused = True Then
                If cmdMode = G_ID Then
                    MesStopFscan()
                    cmbFw(lpcnt).SelectedIndex = AdcCalib(BselNum).fwIdx(lpcnt)
                    Exit Sub
                End If
                ret = CalibCancelCheck(lpcnt)
                If ret <> 0 Then
                    cmbFw(lpcnt).SelectedIndex = AdcCalib(BselNum).fwIdx(lpcnt)
                Else
                    AdcCalib(BselNum).fwIdx(lpcnt) = cmbFw(lpcnt).SelectedIndex
                    ChangePara(lpcnt)
                End If
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Same flow as chgChop, applied to the range combo and rangeIdx.
    ''' </summary>
    Private Sub chgRange()
        Dim ret, lpcnt As Integer
        For lpcnt = 0 To 7
            If cmbRange(lpcnt).Focused = True Then
                If cmdMode = G_ID Then
                    MesStopFscan()
                    cmbRange(lpcnt).SelectedIndex = AdcCalib(BselNum).rangeIdx(lpcnt)
                    Exit Sub
                End If
                ret = CalibCancelCheck(lpcnt)
                If ret <> 0 Then
                    cmbRange(lpcnt).SelectedIndex = AdcCalib(BselNum).rangeIdx(lpcnt)
                Else
                    AdcCalib(BselNum).rangeIdx(lpcnt) = cmbRange(lpcnt).SelectedIndex
                    ChangePara(lpcnt)
                End If
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Shared message shown whenever an action is refused because cmdMode is G_ID.
    ''' </summary>
    Private Sub MesStopFscan()
        msgText = "フリースキャン実行中は処理できません。" & vbCrLf & vbCrLf
        msgText &= "フリースキャンを停止して下さい。"
        MessageBox.Show(msgText, "エラー", _
            MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    ''' <summary>
    ''' Returns 0 to go ahead and 1 to keep the old setting. The question is asked only when the
    ''' channel's zero-scale is done, so an uncalibrated channel goes ahead without asking.
    ''' </summary>
    Private Function CalibCancelCheck(ByVal ch As Integer) As Integer
        Dim ret As DialogResult

        If AdcCalib(BselNum).zsEnd(ch) = 1 Then
            msgText = "AIN" & ch.ToString & "　の" & vbCrLf
            msgText &= "キャリブレーション結果を無効にしてもよろしいですか？"
            ret = MessageBox.Show(msgText, "警告・確認", _
                MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
            If ret = Windows.Forms.DialogResult.Yes Then
                Return 0
            Else
                Return 1
            End If
        End If
        Return 0
    End Function

    Private Sub ChangePara(ByVal ch As Integer)
        ' Any parameter change voids both zero-scale and full-scale results for the channel: Zsr
        ' and Fsr go back to their defaults, CH_ZS_DFLT and CH_FS_DFLT.
        AdcCalib(BselNum).zsEnd(ch) = 0
        AdcCalib(BselNum).fsEnd(ch) = 0
        AdcCalib(BselNum).Zsr(ch) = CH_ZS_DFLT
        AdcCalib(BselNum).Fsr(ch) = CH_FS_DFLT
        lblZsrCh(ch).Text = ""
        lblFsrCh(ch).Text = ""
        ' calibCh points PcmdProc at this channel. calibRsv is not set here, so when it is 0 the P
        ' reply ends the command and no calibration follows.
        calibCh = ch
        ' Setting cmdMode here replaces whatever command was pending, and cmdModesub 0 makes the
        ' next tick send.
        cmdMode = P_ID
        cmdModesub = 0
    End Sub

End Class
