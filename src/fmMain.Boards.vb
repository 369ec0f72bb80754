' Keeps the settings of two ADC boards, each with eight channels, in the AdcCalib records, while a
' single set of channel controls shows one board at a time. InitPara gives both records and the
' controls the same defaults and sets BselNum from the shown tab. The tab-change handler then
' copies the controls into the record of the board being left and loads the other board's record
' back into them. The radio-button handlers set which boards are available through Ava, and
' ControlAva enables or disables controls from the Ava of the board BselNum points at.
Partial Public Class fmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Per-board record; each array is indexed by channel 0 to 7 and must hold eight elements
    ''' before InitPara or the tab handler touches it.
    ''' </summary>
    Private Structure AdcType
        ''' <summary>
        ''' ControlAva disables this board's controls when this is 0 and enables them for any other
        ''' value.
        ''' </summary>
        Dim Ava As Integer
        Dim chk() As Boolean
        ''' <summary>
        ''' chopIdx, fwIdx and rangeIdx store the SelectedIndex of the matching combo box, not a
        ''' decoded setting.
        ''' </summary>
        Dim chopIdx() As Integer
        Dim fwIdx() As Integer
        Dim rangeIdx() As Integer
        Dim Zsr() As Int64
        Dim Fsr() As Int64
        ''' <summary>
        ''' 1 means Zsr (or Fsr, for fsEnd) holds a value to show when this board's tab is shown
        ''' again; any other value leaves the label blank.
        ''' </summary>
        Dim zsEnd() As Integer
        Dim fsEnd() As Integer
        Dim selfZsr As Int64
    End Structure

    Private Sub InitPara()
        Dim i As Integer

        ' If BselNum is still negative here, handlers guarded on BselNum < 0 return early, which
        ' is why Ava is set directly below.
        rdoCalib(2).Checked = True
        ' Taking BselNum from the shown tab keeps the later 1 - BselNum toggle in step with the
        ' tab.
        BselNum = TabControl1.SelectedIndex

        AdcCalib(0).Ava = 1
        AdcCalib(1).Ava = 1

        For i = 0 To 7
            chkAdcCh(i).Checked = True
            AdcCalib(0).chk(i) = True
            ' Reads the checkbox that was just set to True, so both boards start with every
            ' channel checked.
            AdcCalib(1).chk(i) = chkAdcCh(i).Checked

            cmbChop(i).SelectedIndex = 1
            AdcCalib(0).chopIdx(i) = 1
            AdcCalib(1).chopIdx(i) = 1
            cmbFw(i).SelectedIndex = 15
            AdcCalib(0).fwIdx(i) = 15
            AdcCalib(1).fwIdx(i) = 15
            cmbRange(i).SelectedIndex = RANGE_DFLT
            AdcCalib(0).rangeIdx(i) = RANGE_DFLT
            AdcCalib(1).rangeIdx(i) = RANGE_DFLT

            AdcCalib(0).Zsr(i) = CH_ZS_DFLT
            AdcCalib(0).Fsr(i) = CH_FS_DFLT
            AdcCalib(1).Zsr(i) = CH_ZS_DFLT
            AdcCalib(1).Fsr(i) = CH_FS_DFLT
            ' Blanking these labels matches zsEnd and fsEnd being cleared below, so no value is
            ' shown until a calibration result exists.
            lblAdcCh(i).Text = ""
            lblZsrCh(i).Text = ""
            lblFsrCh(i).Text = ""
            AdcCalib(0).zsEnd(i) = 0
            AdcCalib(0).fsEnd(i) = 0
            AdcCalib(1).zsEnd(i) = 0
            AdcCalib(1).fsEnd(i) = 0
        Next

        AdcCalib(0).selfZsr = CH_ZS_DFLT
        AdcCalib(1).selfZsr = CH_ZS_DFLT
        lblAdcZsr.Text = ""

        cmbChSystem.SelectedIndex = 0
        cmbChSelf.SelectedIndex = 0
    End Sub

#Region "adcSel"
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        Dim i As Integer

        If BselNum < 0 Then Exit Sub

        For i = 0 To 7
            ' Saves the controls into the board being left before BselNum changes; doing this
            ' after the toggle would overwrite the other board's record.
            AdcCalib(BselNum).chk(i) = chkAdcCh(i).Checked
            AdcCalib(BselNum).chopIdx(i) = cmbChop(i).SelectedIndex
            AdcCalib(BselNum).fwIdx(i) = cmbFw(i).SelectedIndex
            AdcCalib(BselNum).rangeIdx(i) = cmbRange(i).SelectedIndex
        Next

        ' Toggles 0 and 1 without reading TabControl1.SelectedIndex, so BselNum matches the shown
        ' tab only while there are exactly two tabs (InitPara sets it from the shown tab).
        BselNum = 1 - BselNum
        For i = 0 To 7
            chkAdcCh(i).Checked = AdcCalib(BselNum).chk(i)
            cmbChop(i).SelectedIndex = AdcCalib(BselNum).chopIdx(i)
            cmbFw(i).SelectedIndex = AdcCalib(BselNum).fwIdx(i)
            cmbRange(i).SelectedIndex = AdcCalib(BselNum).rangeIdx(i)

            ' A Zsr of 0x123 with zsEnd = 1 shows as 000123; values wider than six hex digits
            ' print in full.
            If (AdcCalib(BselNum).zsEnd(i) = 1) Then
                lblZsrCh(i).Text = String.Format("{0:X6}", AdcCalib(BselNum).Zsr(i))
            Else
                lblZsrCh(i).Text = ""
            End If
            If (AdcCalib(BselNum).fsEnd(i) = 1) Then
                lblFsrCh(i).Text = String.Format("{0:X6}", AdcCalib(BselNum).Fsr(i))
            Else
                lblFsrCh(i).Text = ""
            End If
            ' AdcType stores no reading, so the reading label is cleared on every switch.
            lblAdcCh(i).Text = ""
        Next

        ' Applies the newly shown board's Ava, since the two boards can differ after an rdoSel01
        ' or rdoSel10 choice.
        Call ControlAva()

        ' Leaving the free scan (G_ID) also resets cmdModesub to 0.
        If (cmdMode = G_ID) Then '自由扫描时切换单元
            cmdMode = F_ID
            cmdModesub = 0
        End If
    End Sub

    ''' <summary>
    ''' Owner-draws each tab header: fills it with the page's BackColor and centres the page text in
    ''' the page's font and ForeColor. It then paints the strip from the 3D border width to the
    ''' page's left edge in that colour and gives the four group boxes the same colour.
    ''' </summary>
    Private Sub TabControl1_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles TabControl1.DrawItem
        ' Get background and forecolor.
        Dim _BackgroundColor As New System.Drawing.SolidBrush(Me.TabControl1.TabPages(e.Index).BackColor)
        Dim _ForegroundColor As New System.Drawing.SolidBrush(Me.TabControl1.TabPages(e.Index).ForeColor)

        ' Fill colors.
        e.Graphics.FillRectangle(_BackgroundColor, e.Bounds)

        ' Draw string. Center the text.
        Dim _StringFlags As New System.Drawing.StringFormat()
        _StringFlags.Alignment = System.Drawing.StringAlignment.Center
        _StringFlags.LineAlignment = System.Drawing.StringAlignment.Center
        Dim _TabHeaderBounds As New System.Drawing.RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.DrawString(Me.TabControl1.TabPages(e.Index).Text, Me.TabControl1.TabPages(e.Index).Font, _ForegroundColor, _TabHeaderBounds, _StringFlags)
        _ForegroundColor.Dispose()
        _StringFlags.Dispose()

        ' Width is the page's Left minus the border width; for example, Left 4 and border 2 give a
        ' 2-pixel strip starting at x = 2.
        Dim _RoundingRect As New System.Drawing.Rectangle(System.Windows.Forms.SystemInformation.Border3DSize.Width, Me.TabControl1.TabPages(e.Index).Top, Me.TabControl1.TabPages(e.Index).Left - System.Windows.Forms.SystemInformation.Border3DSize.Width, Me.TabControl1.TabPages(e.Index).Height)

        Dim _InvalidForm As Graphics = Me.TabControl1.CreateGraphics()
        _InvalidForm.FillRectangle(_BackgroundColor, _RoundingRect)
        _BackgroundColor.Dispose()
        _InvalidForm.Dispose()
        Me.GroupBox1.BackColor = _BackgroundColor.Color
        Me.GroupBox2.BackColor = _BackgroundColor.Color
        Me.GroupBox3.BackColor = _BackgroundColor.Color
        Me.GroupBox4.BackColor = _BackgroundColor.Color
    End Sub
#End Region '"adcSel"

    ''' <summary>
    ''' Draws an etched 3D border around the panel's client area on each paint.
    ''' </summary>
    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        Dim g As Graphics

        g = Me.Panel1.CreateGraphics
        ControlPaint.DrawBorder3D(g, Me.Panel1.ClientRectangle, Border3DStyle.Etched)
        g.Dispose()
    End Sub

    ''' <summary>
    ''' Board 0 only: board 1 gets Ava 0, so its controls are disabled whenever its tab is shown.
    ''' </summary>
    Private Sub rdoSel01_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoSel01.CheckedChanged
        If BselNum < 0 Then Exit Sub

        If (Me.rdoCalib(0).Checked = True) Then
            AdcCalib(0).Ava = 1
            AdcCalib(1).Ava = 0
            Call ControlAva()
        End If

    End Sub

    ''' <summary>
    ''' Board 1 only, the mirror of rdoSel01.
    ''' </summary>
    Private Sub rdoSel10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoSel10.CheckedChanged
        If BselNum < 0 Then Exit Sub
        If (Me.rdoCalib(1).Checked = True) Then
            AdcCalib(0).Ava = 0
            AdcCalib(1).Ava = 1
            Call ControlAva()
        End If
    End Sub

    ''' <summary>
    ''' Both boards are available.
    ''' </summary>
    Private Sub rdoSel11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoSel11.CheckedChanged
        If BselNum < 0 Then Exit Sub
        If (Me.rdoCalib(2).Checked = True) Then
            AdcCalib(0).Ava = 1
            AdcCalib(1).Ava = 1
            Call ControlAva()
        End If

    End Sub

    ''' <summary>
    ''' Acts only on the board BselNum points at; the other board's Ava is applied when the tab
    ''' handler switches to it and calls this again.
    ''' </summary>
    Private Sub ControlAva()
        Dim i As Integer

        For i = 0 To 7
            If AdcCalib(BselNum).Ava = 0 Then
                chkAdcCh(i).Enabled = False
                cmbChop(i).Enabled = False
                cmbFw(i).Enabled = False
                cmbRange(i).Enabled = False
                lblAdcCh(i).Enabled = False
                lblZsrCh(i).Enabled = False
                lblFsrCh(i).Enabled = False
            Else
                chkAdcCh(i).Enabled = True
                cmbChop(i).Enabled = True
                cmbFw(i).Enabled = True
                cmbRange(i).Enabled = True
                lblAdcCh(i).Enabled = True
                lblZsrCh(i).Enabled = True
                lblFsrCh(i).Enabled = True
            End If
        Next

        ' The calibration and free-scan buttons follow the same Ava test as the channel controls.
        If AdcCalib(BselNum).Ava = 0 Then
            Me.btnAdcZsr.Enabled = False
            Me.btnChZs.Enabled = False
            Me.btnChFs.Enabled = False
            Me.btnFreeScan.Enabled = False
        Else
            Me.btnAdcZsr.Enabled = True
            Me.btnChZs.Enabled = True
            Me.btnChFs.Enabled = True
            Me.btnFreeScan.Enabled = True
        End If
    End Sub

End Class
