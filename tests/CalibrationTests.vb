' The stand-in's registers: ZS is 800000h plus the zero input in counts of 2^24 over the range's
' span (20 V at ±10V); FS is 200000h times 10 V over (FS input - zero).
Public Class CalibrationTests
    <Fact>
    Sub SelfZs_ShowsTheRegisterReadBack()
        ' AIN1 reads 1.0 V at the default ±10V range: 1/20 of 2^24 is 838860.8, which rounds to
        ' CCCCDh, and adding 800000h gives 8CCCCD.
        Using ui As New Ui("0" & vbLf & "1.0")
            ui.Pick("cmbChSelf", 1)
            ui.Click("btnAdcZsr")
            Assert.True(ui.Until(Function() ui.F("lblAdcZsr").Text <> ""))
            Assert.Equal("8CCCCD", ui.F("lblAdcZsr").Text)
        End Using
    End Sub

    <Fact>
    Sub ChannelZs_ShowsZs_AndClearsFs()
        ' Only the third line is set, so AIN2 gets -2.5 V and the empty lines read as 0 V; -2.5/20
        ' of 2^24 is -200000h, so ZS is 600000h.
        Using ui As New Ui(vbLf & vbLf & "-2.5")
            ui.Pick("cmbChSystem", 2)
            ui.Click("btnChZs")
            Assert.True(ui.Until(Function() ui.F("lblZsr2").Text <> ""))
            Assert.Equal("600000", ui.F("lblZsr2").Text)
            Assert.Equal("", ui.F("lblFsr2").Text)
        End Using
    End Sub

    <Fact>
    Sub ChannelFs_AfterZs_ShowsFs()
        Using ui As New Ui("0.5")
            ui.Click("btnChZs")
            Assert.True(ui.Idle())
            File.WriteAllText("volts.txt", "5.5")
            ui.Click("btnChFs")
            Assert.True(ui.Until(Function() ui.F("lblFsr0").Text <> ""))
            ' The FS input is 5 V above the 0.5 V zero, so the gain is 10/5 = 2 and the register
            ' reads 2 × 200000h = 400000h.
            Assert.Equal("400000", ui.F("lblFsr0").Text)
        End Using
    End Sub

    <Fact>
    Sub FsWithoutZs_IsRefused_AndZsOverAFinishedFs_AsksFirst()
        Using ui As New Ui("1.0")
            ui.Click("btnChFs")
            Assert.Equal({"ゼロ・スケール" & vbCrLf & "キャリブレーションが未実施です。"}, ui.Boxes)
            ' Pcmd still being Nothing shows the refused FS click built no P frame.
            Assert.Null(ui.F("Pcmd"))
            ui.Click("btnChZs")
            Assert.True(ui.Idle())
            File.WriteAllText("volts.txt", "6.0")
            ui.Click("btnChFs")
            Assert.True(ui.Idle())
            File.WriteAllText("volts.txt", "2.0")
            ui.Click("btnChZs", DialogResult.No)
            Assert.StartsWith("すでにキャリブレーションが終了しています。", ui.Boxes(1))
            Assert.True(ui.Idle())
            ' Answering No to the redo warning leaves both results as they were.
            Assert.Equal("8CCCCD", ui.F("lblZsr0").Text)
            Assert.Equal("400000", ui.F("lblFsr0").Text)
            ui.Click("btnChZs", DialogResult.Yes)
            ' After Yes the zero becomes the new 2.0 V: 2/20 of 2^24 rounds to 19999Ah, so ZS is
            ' 99999A, and the old FS no longer shows.
            Assert.True(ui.Until(Function() ui.F("lblZsr0").Text = "99999A"))
            Assert.Equal("", ui.F("lblFsr0").Text)
        End Using
    End Sub
End Class

Public Class SettingTests
    <Fact>
    Sub ChangingARange_SendsPWithTheNewSettings()
        Using ui As New Ui("5")
            ui.Pick("cmbRange0", 4)
            Assert.True(ui.Idle())
            ' The frame carries chop, the three-character filter entry and the range index: "1",
            ' then " 17" for index 15 (15 + 2), then "4".
            Assert.Equal(Chr(2) & "P0:1 174" & Chr(3), ui.F("Pcmd"))
            ' 5 V of 0 to +10V is half of 2^24 counts.
            ui.Click("btnFreeScan")
            Assert.True(ui.Until(Function() ui.F("lblAdc0").Text <> ""))
            Assert.Equal("8000", ui.F("lblAdc0").Text)
        End Using
    End Sub

    <Fact>
    Sub ChangingAChannelWithAZsResult_Asks_NoKeepsIt_YesVoidsItAndSendsP()
        Using ui As New Ui("1.0")
            ui.Click("btnChZs")
            Assert.True(ui.Idle())
            ui.Answers.Enqueue(DialogResult.No)
            ui.Pick("cmbFw0", 3)
            Assert.Equal("AIN0　の" & vbCrLf & "キャリブレーション結果を無効にしてもよろしいですか？", ui.Boxes.Single())
            ' With No the combo returns to index 15, the ZS result stays, and cmdMode stays 0.
            Assert.Equal(15, ui.F("cmbFw0").SelectedIndex)
            Assert.Equal("8CCCCD", ui.F("lblZsr0").Text)
            Assert.Equal(0, ui.F("cmdMode"))
            ui.Answers.Enqueue(DialogResult.Yes)
            ui.Pick("cmbFw0", 3)
            Assert.Equal("", ui.F("lblZsr0").Text)
            Assert.True(ui.Idle())
            ' Index 3 gives the filter entry "  5" (3 + 2 padded to three), so the frame reads
            ' "1", "  5", "9".
            Assert.Equal(Chr(2) & "P0:1  59" & Chr(3), ui.F("Pcmd"))
        End Using
    End Sub
End Class
