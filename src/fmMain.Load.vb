' Sets up the main form when it loads. It groups the per-channel designer controls into arrays
' indexed 0 to 7, sizes the per-channel calibration arrays, fills the channel, filter, chop,
' range, port and baud-rate lists, and applies fixed serial settings. It then reads a saved port
' number from a file in the application folder, selects that port and opens it. Last, it switches
' the tabs to owner drawing and starts a 100 ms timer. InitPara runs only after the combo lists
' are filled, and ReadComNum needs AppPath to be set first.
Partial Public Class fmMain
    Inherits System.Windows.Forms.Form

    Private Sub fmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        Dim CmboxMax As Integer = 8

        Text = Text & "　" & ProgVersion

        ' Later code reaches controls by channel index through these arrays, so the order of each
        ' list fixes which control belongs to which index.
        rdoCalib = New System.Windows.Forms.RadioButton() {rdoSel01, rdoSel10, rdoSel11}

        chkAdcCh = New System.Windows.Forms.CheckBox() {chkAin0, chkAin1, chkAin2, chkAin3, chkAin4, chkAin5, chkAin6, chkAin7}
        cmbChop = New System.Windows.Forms.ComboBox() {cmbChop0, cmbChop1, cmbChop2, cmbChop3, cmbChop4, cmbChop5, cmbChop6, cmbChop7}
        cmbFw = New System.Windows.Forms.ComboBox() {cmbFw0, cmbFw1, cmbFw2, cmbFw3, cmbFw4, cmbFw5, cmbFw6, cmbFw7}
        cmbRange = New System.Windows.Forms.ComboBox() {cmbRange0, cmbRange1, cmbRange2, cmbRange3, cmbRange4, cmbRange5, cmbRange6, cmbRange7}
        lblZsrCh = New System.Windows.Forms.Label() {lblZsr0, lblZsr1, lblZsr2, lblZsr3, lblZsr4, lblZsr5, lblZsr6, lblZsr7}
        lblFsrCh = New System.Windows.Forms.Label() {lblFsr0, lblFsr1, lblFsr2, lblFsr3, lblFsr4, lblFsr5, lblFsr6, lblFsr7}
        lblAdcCh = New System.Windows.Forms.Label() {lblAdc0, lblAdc1, lblAdc2, lblAdc3, lblAdc4, lblAdc5, lblAdc6, lblAdc7}

        ' Two calibration records, indices 0 and 1, each get arrays for eight channels, because
        ' ReDim with 7 gives indices 0 to 7.
        For i = 0 To 1
            ReDim AdcCalib(i).chk(7)
            ReDim AdcCalib(i).chopIdx(7)
            ReDim AdcCalib(i).fwIdx(7)
            ReDim AdcCalib(i).rangeIdx(7)
            ReDim AdcCalib(i).Zsr(7) : ReDim AdcCalib(i).Fsr(7)
            ReDim AdcCalib(i).zsEnd(7) : ReDim AdcCalib(i).fsEnd(7)
        Next


        For i = 0 To fwList.Length - 1
            ' Each entry is its index plus two, padded to width 3, so index 0 gives "  2" and
            ' index 10 gives " 12".
            fwList(i) = (i + 2).ToString.PadLeft(3)
        Next

        ' CmboxMax is 8, which matches the eight controls in each combo array. Clearing before
        ' AddRange stops the lists from gaining duplicate items.
        For i = 0 To CmboxMax - 1
            cmbChop(i).Items.Clear()
            cmbChop(i).Items.AddRange(chopList)
            cmbFw(i).Items.Clear()
            cmbFw(i).Items.AddRange(fwList)
            cmbRange(i).Items.Clear()
            cmbRange(i).Items.AddRange(rangeList)
        Next


        Dim ch(CmboxMax - 1) As String
        For i = 0 To CmboxMax - 1
            ch(i) = "AIN" & i.ToString
        Next

        cmbChSystem.Items.Clear()
        cmbChSystem.Items.AddRange(ch)

        cmbChSelf.Items.Clear()
        cmbChSelf.Items.AddRange(ch)

        InitPara()

        '-------------------------------------------------------------
        'シリアル通信のコントロールの設定
        Dim cn(31) As String
        For i = 0 To cn.Length - 1
            ' The port names run from COM1 to COM32.
            cn(i) = "COM" & (i + 1).ToString
        Next

        cmbComPort.Items.Clear()
        cmbComPort.Items.AddRange(cn)

        Dim cs() As String = {"19200", "38400", "57600", "115200"}

        cmbBrate.Items.Clear()
        cmbBrate.Items.AddRange(cs)
        ' Index 3 is "115200", the same rate set on SerialPort1 below.
        cmbBrate.SelectedIndex = 3


        SerialPort1.BaudRate = 115200
        SerialPort1.DataBits = 8
        SerialPort1.Parity = IO.Ports.Parity.None
        SerialPort1.StopBits = IO.Ports.StopBits.One
        SerialPort1.DtrEnable = True
        SerialPort1.RtsEnable = True
        SerialPort1.Handshake = IO.Ports.Handshake.None
        '-------------------------------------------------------------

        AppPath = System.Windows.Forms.Application.StartupPath             'アプリケーションのあるフォルダ
        ' The file path is built from AppPath, so it has to be set on the line above before this
        ' call.
        comNum = ReadComNum()
        comName = "COM" & comNum.ToString
        cmbComPort.Text = comName
        SerialOpen()

        Me.TabControl1.DrawMode = TabDrawMode.OwnerDrawFixed
        AddHandler Me.TabControl1.DrawItem, AddressOf TabControl1_DrawItem
        Timer1.Interval = 100
        Timer1.Enabled = True

    End Sub

    ''' <summary>
    ''' Returns the port number saved in the file. It returns 0 when the file is missing, cannot be
    ''' opened, does not parse as an integer, or holds a value of zero or less.
    ''' </summary>
    Private Function ReadComNum() As Integer
        Dim comN As Integer
        Dim fs As System.IO.FileStream
        Dim sr As System.IO.StreamReader

        Dim filename As String = AppPath & ComNumFile
        If System.IO.File.Exists(filename) = False Then
            Return 0
        Else
            '存在する場合
            Try
                fs = New System.IO.FileStream(filename, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.ReadWrite)
                sr = New System.IO.StreamReader(fs)
            Catch ex As Exception
                Return 0
            End Try

            Try
                Dim BlkSize As Integer
                BlkSize = Convert.ToInt32(fs.Length)
                ' The buffer holds fs.Length + 1 characters, because a VB array bound names the
                ' last index rather than the count.
                Dim blk(BlkSize) As Char
                sr.ReadBlock(blk, 0, BlkSize)
                Dim comText As String = New String(blk)
                comN = Integer.Parse(comText)
            Catch ex As Exception
                ' On a read or parse failure, both the reader and the stream are closed before 0
                ' is returned.
                sr.Close()
                fs.Close()
                Return 0
            End Try
            sr.Close()
            fs.Close()
            If comN > 0 Then
                Return comN
            Else
                Return 0
            End If
        End If

    End Function
End Class
