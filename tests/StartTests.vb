''' <summary>
''' Checks what the form shows after Show: the port taken from com_num.ini opened, and the lists and
''' per-channel defaults filled. When no port can open, a single box asks for the port number.
''' </summary>
Public Class StartTests
    <Fact>
    Sub Start_OpensThePortOfComNumIni_FillsTheListsAndSetsTheDefaults()
        Using ui As New Ui()
            Assert.Equal("COM3", ui.F("StatusLabel1").Text)
            Assert.Equal("接続中", ui.F("StatusLabel2").Text)
            Assert.Empty(ui.Boxes)
            ' 32 entries, COM1 to COM32.
            Assert.Equal(32, ui.F("cmbComPort").Items.Count)
            Assert.Equal("COM32", ui.F("cmbComPort").Items(31))
            Assert.Equal({"19200", "38400", "57600", "115200"}, Enumerable.Cast(Of String)(ui.F("cmbBrate").Items))
            Assert.Equal("115200", ui.F("cmbBrate").Text)
            Assert.Equal({"AIN0", "AIN1", "AIN2", "AIN3", "AIN4", "AIN5", "AIN6", "AIN7"}, Enumerable.Cast(Of String)(ui.F("cmbChSystem").Items))
            Assert.True(ui.F("rdoSel11").Checked)
            For ch As Integer = 0 To 7
                Assert.True(ui.F("chkAin" & ch).Checked)
                Assert.Equal("イネーブル", ui.F("cmbChop" & ch).Text)
                ' The rate text carries a leading space.
                Assert.Equal(" 17", ui.F("cmbFw" & ch).Text)
                Assert.Equal("±10V", ui.F("cmbRange" & ch).Text)
            Next
        End Using
    End Sub

    ' A port that can't open, and com_num.ini missing or not a number (port 0), open no port.
    <Theory>
    <InlineData("9", "COM9")>
    <InlineData(Nothing, "COM0")>
    <InlineData("COM3", "COM0")>
    Sub Start_WithoutAPortToOpen_AsksForThePortNumber(ByVal ini As String, ByVal port As String)
        ' "9" names COM9, which has no link; no file and "COM3" both read as port 0.
        Using ui As New Ui(ini:=ini)
            ' Exactly one box, so the failed open adds no second message.
            Assert.Equal({"COMポート番号を設定して下さい。"}, ui.Boxes)
            Assert.Equal(port, ui.F("StatusLabel1").Text)
            Assert.Equal("接続できません！！", ui.F("StatusLabel2").Text)
            Assert.False(ui.F("SerialPort1").IsOpen)
        End Using
    End Sub
End Class
