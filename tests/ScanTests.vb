''' <summary>
''' Tests the free scan: the toggle button's caption, each board's channel readings, refusal of
''' every other action while a scan runs, and wrong or missing device replies. For those replies a
''' SerialPort on the pty's other end plays the device and reads each STX/ETX frame.
''' </summary>
Public Class ScanTests
    Const Refused As String = "フリースキャン実行中は処理できません。"

    Sub Scan(ByVal ui As Ui, ByVal text As String)
        ui.Click("btnFreeScan")
        ' Waits for both the expected caption and cmdMode other than 4, and fails after Until's
        ' 5000 ms default.
        Assert.True(ui.Until(Function() ui.F("btnFreeScan").Text = text AndAlso ui.F("cmdMode") <> 4))
    End Sub

    ' Codes: 8000h plus the input in counts of 2^16 over 20 V (±10V).
    <Fact>
    Sub FreeScan_ShowsEachBoardsChannels_UntilStopped()
        Using ui As New Ui("5" & vbLf & vbLf & "-2.5" & vbLf & vbLf & vbLf & vbLf & vbLf & vbLf & vbLf & "1.25")
            Scan(ui, "スキャン停止")
            Assert.True(ui.Until(Function() ui.F("lblAdc0").Text <> ""))
            ' For example, 5 V gives 5×65536/20 = 16384 = 4000h, plus 8000h gives C000. Likewise
            ' -2.5 V gives -2000h, which is 6000. The empty line is expected as 8000, that is 0 V.
            Assert.Equal({"C000", "8000", "6000"}, {ui.F("lblAdc0").Text, ui.F("lblAdc1").Text, ui.F("lblAdc2").Text})
            Scan(ui, "スキャン開始")
            Assert.Equal(0, ui.F("cmdMode"))
            ui.F("TabControl1").SelectedIndex = 1
            Scan(ui, "スキャン停止")
            Assert.True(ui.Until(Function() ui.F("lblAdc1").Text <> ""))
            Assert.Equal({"8000", "9000"}, {ui.F("lblAdc0").Text, ui.F("lblAdc1").Text})
            Scan(ui, "スキャン開始")
        End Using
    End Sub

    <Fact>
    Sub DuringAFreeScan_OtherActionsAreRefused_AndChangeNothing()
        Using ui As New Ui()
            Scan(ui, "スキャン停止")
            ui.Pick("cmbComPort", 4)
            ui.Pick("cmbBrate", 0)
            ui.Pick("cmbChop0", 0)
            ui.Pick("cmbFw0", 0)
            ui.Pick("cmbRange0", 0)
            For Each b As String In {"btnCnnCheck", "btnAdcZsr", "btnChZs", "btnChFs"}
                ui.Click(b)
            Next
            ' Nine comes from five picks plus four clicks, one refusal box each.
            Assert.Equal(9, ui.Boxes.Where(Function(m) m.StartsWith(Refused)).Count())
            Assert.Equal("COM3", ui.F("cmbComPort").Text)
            Assert.Equal(115200, ui.F("SerialPort1").BaudRate)
            ' These are the start defaults: イネーブル, " 17" and ±10V.
            Assert.Equal({1, 15, 9}, {ui.F("cmbChop0").SelectedIndex, ui.F("cmbFw0").SelectedIndex, ui.F("cmbRange0").SelectedIndex})
            Assert.Equal(5, ui.F("cmdMode"))
            Assert.Null(ui.F("Pcmd"))
        End Using
    End Sub

    ' The test plays the device on the pty's other end.
    Function Peer() As SerialPort
        ' socat creates COM3.dev only when device begins with "pty".
        Dim p As New SerialPort("COM3.dev")
        p.Open()
        Return p
    End Function

    Function Frame(ByVal ui As Ui, ByVal p As SerialPort) As String
        ' Pumping 50 ms after the first byte lets the rest of the frame arrive before
        ' ReadExisting.
        Assert.True(ui.Until(Function() p.BytesToRead > 0))
        ui.Pump(50)
        Return p.ReadExisting()
    End Function

    <Fact>
    Sub AWrongReplyOrNone_ShowsCatResponseError_AndDuringAScanSendsTheStop()
        Using ui As New Ui(device:="pty,link=COM3.dev,raw,echo=0"), p As SerialPort = Peer()
            ui.Click("btnAdcZsr")
            Assert.Equal(Chr(2) & "P0:1 179" & Chr(3), Frame(ui, p))
            p.Write(Chr(2) & "P0:N" & Chr(3))
            Assert.True(ui.Until(Function() ui.Boxes.Count = 1))
            ' The next channel setting's P runs no calibration left from the failed one.
            ui.Pick("cmbRange0", 8)
            Frame(ui, p)
            p.Write(Chr(2) & "P0:O" & Chr(3))
            ' After the "O" reply, nothing further may be sent within 300 ms.
            Assert.True(ui.Idle())
            ui.Pump(300)
            Assert.Equal(0, p.BytesToRead)
            ' A reply with a Shift-JIS character, its ETX in a later read.
            ui.Click("btnChZs")
            Frame(ui, p)
            p.Write(New Byte() {2, &H82, &HA0}, 0, 3)
            ui.Pump(300)
            p.Write(Chr(3))
            Assert.True(ui.Until(Function() ui.Boxes.Count = 2))
            ' This time no reply is written, so the error box waits for the form's own timeout.
            ui.Click("btnChZs")
            Frame(ui, p)
            Assert.True(ui.Until(Function() ui.Boxes.Count = 3))
            Assert.True(ui.Boxes.All(Function(m) m.StartsWith("CAT応答異常!!")))
            ui.Click("btnFreeScan")
            ' Starting a scan sends F0:S, and after the "O" reply a G0: poll follows. A wrong
            ' reply to the poll makes the form send F0:E, which adds the fourth box.
            Assert.Equal(Chr(2) & "F0:S" & Chr(3), Frame(ui, p))
            p.Write(Chr(2) & "F0:O" & Chr(3))
            Assert.Equal(Chr(2) & "G0:" & Chr(3), Frame(ui, p))
            p.Write(Chr(2) & "G0:N" & Chr(3))
            Assert.Equal(Chr(2) & "F0:E" & Chr(3), Frame(ui, p))
            Assert.Equal(4, ui.Boxes.Count)
        End Using
    End Sub
End Class
