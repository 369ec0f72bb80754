''' <summary>
''' Drives fmMain through the Ui helper to check board choice and the board tab: rdoSel10 or
''' rdoSel01 leaves only that board's tab controls enabled, rdoSel11 enables both, and each tab
''' keeps its own settings and results.
''' </summary>
Public Class BoardTests
    <Fact>
    Sub ChoosingTheBoards_EnablesOnlyTheChosenBoardsControls()
        Using ui As New Ui()
            ui.F("rdoSel10").Checked = True
            Assert.False(ui.F("cmbChop0").Enabled)
            Assert.False(ui.F("btnChZs").Enabled)
            ui.F("TabControl1").SelectedIndex = 1
            Assert.True(ui.F("cmbChop0").Enabled)
            ui.F("rdoSel01").Checked = True
            Assert.False(ui.F("chkAin7").Enabled)
            Assert.False(ui.F("btnFreeScan").Enabled)
            ui.F("rdoSel11").Checked = True
            Assert.True(ui.F("btnFreeScan").Enabled)
        End Using
    End Sub

    <Fact>
    Sub SwitchingTheBoardTab_KeepsEachBoardsSettingsAndResults()
        Using ui As New Ui("0.5")
            ui.Pick("cmbRange0", 4)
            Assert.True(ui.Idle())
            ui.Tick("chkAin1", False)
            ui.Click("btnChZs")
            Assert.True(ui.Until(Function() ui.F("lblZsr0").Text <> ""))
            ui.F("TabControl1").SelectedIndex = 1
            ' Tab 1 shows the second board's untouched defaults (range index 9, AIN1 checked, no
            ' ZS), while the first board's values are held apart.
            Assert.Equal({9, True, ""}, {ui.F("cmbRange0").SelectedIndex, ui.F("chkAin1").Checked, ui.F("lblZsr0").Text})
            ui.Pick("cmbRange0", 2)
            ui.F("TabControl1").SelectedIndex = 0
            ' 0.5 V of 0 to +10V is 1/20 of 2^24 counts.
            Assert.Equal({4, False, "8CCCCD"}, {ui.F("cmbRange0").SelectedIndex, ui.F("chkAin1").Checked, ui.F("lblZsr0").Text})
            ui.F("TabControl1").SelectedIndex = 1
            Assert.Equal(2, ui.F("cmbRange0").SelectedIndex)
        End Using
    End Sub
End Class
