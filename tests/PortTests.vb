''' <summary>
''' Checks what choosing a COM port or a baud rate in the form does to SerialPort1 and the status
''' bar, and that the end button asks before it closes anything. A port that opens is written to
''' com_num.ini at exit, and a failed one is not. The ini checks come after Using, because Dispose
''' closes the form.
''' </summary>
Public Class PortTests
    <Fact>
    Sub ChoosingThePort_OpensIt_AndItIsWrittenAtExit()
        Using ui As New Ui(ini:="9")
            ' Index 2 of the COM1 to COM32 list is COM3, the socat link, so the ini moves from "9"
            ' to "3".
            ui.Pick("cmbComPort", 2)
            Assert.Equal("COM3", ui.F("StatusLabel1").Text)
            Assert.Equal("接続中", ui.F("StatusLabel2").Text)
            Assert.True(ui.F("SerialPort1").IsOpen)
        End Using
        ' Trim allows for a line ending after the written number.
        Assert.Equal("3", File.ReadAllText(Ui.IniFile).Trim())
    End Sub

    <Fact>
    Sub ChoosingAPortThatFails_ShowsTheError_AndIsNotWrittenAtExit()
        Using ui As New Ui()
            ' Index 8 is COM9, which no link provides, so the open fails.
            ui.Pick("cmbComPort", 8)
            Assert.Equal(1, ui.Boxes.Count)
            Assert.NotEmpty(ui.Boxes(0))
            Assert.Equal("接続できません！！", ui.F("StatusLabel2").Text)
        End Using
        ' With no Trim, the file must still hold exactly the "3" that the constructor wrote.
        Assert.Equal("3", File.ReadAllText(Ui.IniFile))
    End Sub

    <Fact>
    Sub ChoosingTheBaudRate_SetsThePort()
        Using ui As New Ui()
            ' Index 0 is "19200", the first of the four rates.
            ui.Pick("cmbBrate", 0)
            Assert.Equal(19200, ui.F("SerialPort1").BaudRate)
        End Using
    End Sub

    <Fact>
    Sub End_Asks_NoKeepsTheProgram_YesClosesThePort()
        Using ui As New Ui()
            ' One queued answer goes to the confirm box of each click.
            ui.Click("btnEndProg", DialogResult.No)
            Assert.True(ui.Form.Visible)
            Assert.True(ui.F("SerialPort1").IsOpen)
            ui.Click("btnEndProg", DialogResult.Yes)
            ' One box per click, and the second is the one answered Yes.
            Assert.Equal(2, ui.Boxes.Count)
            Assert.StartsWith("プログラムを終了します。", ui.Boxes(1))
            Assert.True(ui.Form.IsDisposed)
            Assert.False(ui.F("SerialPort1").IsOpen)
        End Using
    End Sub
End Class
