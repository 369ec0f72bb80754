''' <summary>
''' Checks the assembler source that btnDataOut writes. Output clicks the button with queued dialog
''' answers, waits, and reads the file back as Shift-JIS, returning Nothing when no file was made.
''' Each chosen board's table sits under its own .ORG and exported label, with ZS and FS .DATA.L
''' lines per AIN channel, and Data builds those lines. The cases cover the missing-FS warning, one
''' board only, unchecked channels, a voided result, clear-all and a file held open elsewhere.
''' </summary>
Public Class FileTests
    Shared ReadOnly Out As String = Path.GetFullPath("out.src")
    Shared ReadOnly Sjis As Encoding = Encoding.GetEncoding("shift-jis")
    Shared ReadOnly NL As String = Environment.NewLine

    ''' <summary>
    ''' Out is deleted first, so a return of Nothing means this click wrote no file.
    ''' </summary>
    Function Output(ByVal ui As Ui, ParamArray ByVal answer() As DialogResult) As String
        File.Delete(Out)
        ui.SaveAs = Out
        ui.Click("btnDataOut", answer)
        ui.Pump(300)
        Return If(File.Exists(Out), File.ReadAllText(Out, Sjis), Nothing)
    End Function

    ''' <summary>
    ''' For example, Data("008CCCCD", 0, "ZS") gives a tab, .DATA.L, a tab, H'008CCCCD, a tab and
    ''' ;*AIN0:ZS.
    ''' </summary>
    Shared Function Data(ByVal value As String, ByVal ch As Integer, ByVal scale As String) As String
        Return vbTab & ".DATA.L" & vbTab & "H'" & value & vbTab & ";*AIN" & ch & ":" & scale
    End Function

    <Fact>
    Sub FileOutput_WarnsOfMissingFs_ThenWritesTheTableOfBothBoards()
        Using ui As New Ui("1.0")
            ui.Click("btnChZs")
            Assert.True(ui.Idle())
            Dim src As String = Output(ui, DialogResult.Yes)
            Assert.StartsWith("キャリブレーション未実施チャンネルがあります。", ui.Boxes.Single())
            Assert.Contains(";* AIN0:   CHOP=1、FW= 17、±10V", src)
            ' Board 1 starts at H'800; AIN0 holds the 1.0 V zero as 008CCCCD, and since no FS was
            ' done, its FS is the default 00200000.
            Assert.Contains(vbTab & ".ORG" & vbTab & "H'800" & NL & vbTab & ".EXPORT" & vbTab & "__CAT313_CALIB_1" & NL & "__CAT313_CALIB_1:" & NL & Data("008CCCCD", 0, "ZS") & NL & Data("00200000", 0, "FS"), src)
            ' Board 2 starts at H'840 and, never calibrated, has the default ZS 00800000.
            Assert.Contains(vbTab & ".ORG" & vbTab & "H'840" & NL & vbTab & ".EXPORT" & vbTab & "__CAT313_CALIB_2" & NL & "__CAT313_CALIB_2:" & NL & Data("00800000", 0, "ZS"), src)
            ' The source ends with board 2's AIN7 FS line, then a blank line and .END.
            Assert.EndsWith(Data("00200000", 7, "FS") & NL & vbCrLf & vbTab & ".END" & NL, src)
            ' The file open elsewhere: overwrite asked, then the failure told.
            Using lock As New FileStream(Out, FileMode.Open, FileAccess.Read, FileShare.None)
                ui.Click("btnDataOut", DialogResult.Yes, DialogResult.OK)
                ui.Pump(300)
            End Using
            Assert.Equal("ファイルを出力できませんでした。", ui.Boxes.Last())
        End Using
    End Sub

    <Fact>
    Sub FileOutput_OfTheSecondBoardOnly_InShiftJis_AndNoneWhenDefaultsAreDeclined()
        Using ui As New Ui()
            ' Answering No to the uncalibrated-channel warning writes no file.
            Assert.Null(Output(ui, DialogResult.No))
            ui.F("rdoSel10").Checked = True
            Dim src As String = Output(ui, DialogResult.Yes)
            ' Comparing raw bytes checks that the heading is stored as Shift-JIS bytes, not only
            ' that it decodes.
            Assert.Contains(BitConverter.ToString(Sjis.GetBytes("設定条件(２枚目)")), BitConverter.ToString(File.ReadAllBytes(Out)))
            Assert.Contains(";* 設定条件(２枚目)", src)
            Assert.DoesNotContain("１枚目", src)
            Assert.DoesNotContain("__CAT313_CALIB_1", src)
            Assert.Contains(vbTab & ".ORG" & vbTab & "H'840", src)
        End Using
    End Sub

    <Fact>
    Sub UncheckedChannels_AreLeftOutOfTheFsCheck()
        Using ui As New Ui()
            ui.F("rdoSel01").Checked = True
            For ch As Integer = 0 To 7
                ui.Tick("chkAin" & ch, False)
            Next
            ' With all eight channels of the only chosen board unchecked, the file is written
            ' without any message box.
            Assert.NotNull(Output(ui))
            Assert.Empty(ui.Boxes)
        End Using
    End Sub

    <Fact>
    Sub AChangedSetting_WritesTheDefaultZsAndFs()
        Using ui As New Ui("1.0")
            ui.Click("btnChZs")
            Assert.True(ui.Idle())
            ui.Answers.Enqueue(DialogResult.Yes)
            ui.Pick("cmbRange0", 8)
            Assert.True(ui.Idle())
            Dim src As String = Output(ui, DialogResult.Yes)
            ' The range change voided AIN0's result, so its lines fall back to the defaults
            ' 00800000 and 00200000.
            Assert.Contains("__CAT313_CALIB_1:" & NL & Data("00800000", 0, "ZS") & NL & Data("00200000", 0, "FS"), src)
        End Using
    End Sub

    <Fact>
    Sub ClearAll_Asks_ThenResetsEverySettingAndResult()
        Using ui As New Ui("1.0")
            ui.Pick("cmbFw3", 0)
            Assert.True(ui.Idle())
            ui.Click("btnChZs")
            Assert.True(ui.Idle())
            ui.F("rdoSel01").Checked = True
            ui.Click("btnCnnCheck", DialogResult.No)
            Assert.Equal({0, "8CCCCD"}, {ui.F("cmbFw3").SelectedIndex, ui.F("lblZsr0").Text})
            ui.Click("btnCnnCheck", DialogResult.Yes)
            Assert.StartsWith("全チャンネルの", ui.Boxes(1))
            ' Yes resets the filter to index 15, blanks the ZS label and selects both boards
            ' again.
            Assert.Equal({15, "", True}, {ui.F("cmbFw3").SelectedIndex, ui.F("lblZsr0").Text, ui.F("rdoSel11").Checked})
            Assert.True(ui.Idle())
        End Using
    End Sub

    <Fact>
    Sub ClearAllOnTheSecondBoardsTab_KeepsCalibratingTheSecondBoard()
        Using ui As New Ui("0" & vbLf & vbLf & vbLf & vbLf & vbLf & vbLf & vbLf & vbLf & "1.0")
            ui.F("TabControl1").SelectedIndex = 1
            ui.Click("btnCnnCheck", DialogResult.Yes)
            Assert.True(ui.Idle())
            ui.Click("btnChZs")
            Assert.True(ui.Idle())
            ' On board 2's tab, AIN0 is read back as wire channel 8.
            Assert.Equal(Chr(2) & "R8:Z" & Chr(3), ui.F("Rcmd"))
            Assert.Equal("8CCCCD", ui.F("lblZsr0").Text)
            ui.F("TabControl1").SelectedIndex = 0
            Assert.Equal("", ui.F("lblZsr0").Text)
            ui.F("TabControl1").SelectedIndex = 1
            Assert.Equal("8CCCCD", ui.F("lblZsr0").Text)
        End Using
    End Sub
End Class
