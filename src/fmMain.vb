' Declares the main window's controls, the character codes and reply IDs used on a serial link,
' calibration defaults and choice lists, and the fields that hold command text, reply text, port
' status and mode flags across calls on the form. The ADC widgets come in eight numbered sets
' (lblAdc0–7, chkAin0–7, lblAin0a–7a), and the untyped control arrays are there to gather such
' sets for indexed access. Each field lives for as long as the form does. Disposal releases the
' components container and then hands off to the base Form.
Imports System
Imports System.Text
Imports System.IO.Ports
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class fmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds non-control components; Dispose frees it only when disposing is True and the container
    ''' was created.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents btnAdcZsr As System.Windows.Forms.Button
    Friend WithEvents lblAdcZsr As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnFreeScan As System.Windows.Forms.Button
    Friend WithEvents lblAdc7 As System.Windows.Forms.Label
    Friend WithEvents lblAdc6 As System.Windows.Forms.Label
    Friend WithEvents lblAdc5 As System.Windows.Forms.Label
    Friend WithEvents lblAdc4 As System.Windows.Forms.Label
    Friend WithEvents lblAdc3 As System.Windows.Forms.Label
    Friend WithEvents lblAdc2 As System.Windows.Forms.Label
    Friend WithEvents lblAdc1 As System.Windows.Forms.Label
    Friend WithEvents lblAdc0 As System.Windows.Forms.Label
    Friend WithEvents lblAdc As System.Windows.Forms.Label
    Friend WithEvents lblAin7a As System.Windows.Forms.Label
    Friend WithEvents lblAin6a As System.Windows.Forms.Label
    Friend WithEvents lblAin5a As System.Windows.Forms.Label
    Friend WithEvents lblAin4a As System.Windows.Forms.Label
    Friend WithEvents lblAin3a As System.Windows.Forms.Label
    Friend WithEvents lblAin2a As System.Windows.Forms.Label
    Friend WithEvents lblAin1a As System.Windows.Forms.Label
    Friend WithEvents lblAin0a As System.Windows.Forms.Label
    Friend WithEvents btnDataOut As System.Windows.Forms.Button
    Friend WithEvents cmbChSelf As System.Windows.Forms.ComboBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cmbBrate As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents chkAin0 As System.Windows.Forms.CheckBox
    Friend WithEvents chkAin7 As System.Windows.Forms.CheckBox
    Friend WithEvents chkAin6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkAin5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkAin4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkAin3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkAin2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkAin1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rdoSel01 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSel11 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSel10 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusLabel2 As System.Windows.Forms.ToolStripStatusLabel

#Region "定数"
    '*****************************************************************************
    'コントロール配列
    '*****************************************************************************
    Dim rdoCalib() As RadioButton
    ''' <summary>
    ''' Declared without bounds, so this array and the ones below stay Nothing until a New array is
    ''' assigned, and indexing earlier throws a NullReferenceException.
    ''' </summary>
    Dim chkAdcCh() As CheckBox

    Dim cmbChop() As ComboBox
    Dim cmbFw() As ComboBox
    Dim cmbRange() As ComboBox

    Dim lblZsrCh() As Label
    Dim lblFsrCh() As Label
    Dim lblAdcCh() As Label

    '*****************************************************************************
    ' " ascii . GetString ( idata , 0 , ii ) "  と使う(or string)
    '*****************************************************************************
    Dim ascii As System.Text.Encoding = System.Text.Encoding.ASCII
    Dim uni As System.Text.Encoding = System.Text.Encoding.Unicode
    ''' <summary>
    ''' Field initializers run when the form is constructed, so if the runtime cannot supply
    ''' shift-jis or euc-jp, GetEncoding throws and the form is never created.
    ''' </summary>
    Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding("shift-jis")
    Dim euc As System.Text.Encoding = System.Text.Encoding.GetEncoding("euc-jp")
    Dim utf8 As System.Text.Encoding = System.Text.Encoding.UTF8

    '＜プログラム名＞
    Private Const ProgVersion As String = "Ver1.01"

    '＜初期設定＞
    Private Const ComNumFile As String = "\com_num.ini"

    '* キャラクタコード設定
    Const STX As Char = Chr(&H2)         'スタートコード
    ''' <summary>
    ''' These single characters frame and control the exchange: STX and ETX mark the start and end
    ''' of a message, while ENQ, EOT, ACK and NAK carry the request, send, accept and error signals
    ''' given in the side comments.
    ''' </summary>
    Const ETX As Char = Chr(&H3)         'エンドコード
    Const EOT As Char = Chr(&H4)         '送信指示
    Const ENQ As Char = Chr(&H5)         '通信要求
    Const ACK As Char = Chr(&H10)        '正常応答
    Const NAK As Char = Chr(&H15)        'エラー応答

    'レスポンスID
    Const NON_ID = 0
    ''' <summary>
    ''' Each reply kind gets its own small integer and NON_ID is zero, so one Integer can name which
    ''' reply is meant or record that none is.
    ''' </summary>
    Const ENQ_ID = 1    '通信要求に対する応答のレスポンスID
    Const P_ID = 2      'ID=Pの返信
    Const C_ID = 3      'ID=Cの返信
    Const F_ID = 4      'ID=Fの返信
    Const G_ID = 5      'ID=Gの返信
    Const R_ID = 6      'ID=Rの返信

    'データ初期化ファイル名
    Const INIT_FNAME As String = "CAT313_calib.src"
    ''' <summary>
    ''' The two table names differ only in their final digit.
    ''' </summary>
    Const TABLE_NAME1 As String = "__CAT313_CALIB_1"
    Const TABLE_NAME2 As String = "__CAT313_CALIB_2"

    ''' <summary>
    ''' Defaults for the zero point and full scale, written in hexadecimal as the side comments give
    ''' them.
    ''' </summary>
    Const CH_ZS_DFLT As Integer = &H800000  'ゼロ点(0x800000)
    Const CH_FS_DFLT As Integer = &H200000  'フルスケール(0x200000)

    ''' <summary>
    ''' Calibration kinds are numbered 1 to 3, which leaves 0 free to mean that no kind is chosen.
    ''' </summary>
    Const ZS_SELF_CALIB As Integer = 1      'ゼロ点(セルフキャリブレーション)
    Const ZS_SYSTEM_CALIB As Integer = 2    'ゼロ点(systemキャリブレーション)
    Const FS_SYSTEM_CALIB As Integer = 3    'フルスケール(systemキャリブレーション)

    ''' <summary>
    ''' rangeList has ten entries at indices 0 to 9, so the default of 9 selects "±10V", the last
    ''' bipolar range.
    ''' </summary>
    Const RANGE_DFLT As Integer = 9     '入力レンジのデフォルト

    ''' <summary>
    ''' Index 0 is disable and index 1 is enable, so a combo's SelectedIndex can be used directly as
    ''' an off/on flag.
    ''' </summary>
    Dim chopList() As String = _
        New String() {"ディセーブル", "イネーブル"}

    ''' <summary>
    ''' A VB upper bound of 125 gives 126 slots, indices 0 to 125, and each one is Nothing until it
    ''' is filled.
    ''' </summary>
    Dim fwList(125) As String

    Dim rangeList() As String = _
        New String() {"0～+625mV", "0～+1.25V", "0～+2.5V", "0～+5V", "0～+10V", _
                      "±625mV", "±1.25V", "±2.5V", "±5V", "±10V"}

#End Region

#Region "変数"
    '通信要求
    Dim EnqCmd As String = ""   '文字列データ

    '通信要求に対する応答要求("P")
    Dim Pcmd As String      '文字列データ

    '通信要求に対する応答要求("C")
    Dim Ccmd As String      '文字列データ

    '通信要求に対する応答要求("F")
    Dim Fcmd As String      '文字列データ

    '通信要求に対する応答要求("G")
    Dim Gcmd As String      '文字列データ

    '通信要求に対する応答要求("R")
    Dim Rcmd As String      '文字列データ

    '通信要求に対する応答("P")
    Dim Pres As String      '文字列データ

    '通信要求に対する応答("C")
    Dim Cres As String      '文字列データ

    '通信要求に対する応答("F")
    Dim Fres As String      '文字列データ

    '通信要求に対する応答("G")
    Dim Gres As String      '文字列データ

    '通信要求に対する応答("R")
    Dim Rres As String      '文字列データ

    ''' <summary>
    ''' Upper bound 1 gives two elements, indices 0 and 1.
    ''' </summary>
    Dim AdcCalib(1) As AdcType  'ADCコントロール用構造体

    ''' <summary>
    ''' Starts at -1, below any valid index, so a first selection of board 0 still counts as a
    ''' change.
    ''' </summary>
    Dim BselNum As Integer = -1          '表示中のボード番号

    Dim cmdMode As Integer = 0              'プログラムモード
    Dim cmdModesub As Integer = 0              'プログラムモード
    Dim calibRsv As Integer = 0             'キャリブレーション予約
    Dim calibSel As Integer = 0             'キャリブレーションタイプ選択
    Dim calibCh As Integer = 0              'キャリブレーションチャンネル
    Dim freeMode As Integer = 0             '自由モード確認用
    ''' <summary>
    ''' Eight entries, indices 0 to 7, the same count as the lblAdc0 to lblAdc7 labels.
    ''' </summary>
    Dim convData(7) As Integer               '変換データ

#End Region

#Region "変数(back process)"
    '通信関連
    Dim AppPath As String                   'アプリケーションパス
    Dim comNum As Integer                   'com.no
    ''' <summary>
    ''' Zero at start; the port counts as unopened until this flag is set.
    ''' </summary>
    Dim comOpenFlag As Integer = 0          'comオープンable？

    'comポート通信に使われる変数
    Dim comChangeFlag As Integer = 0         'com.ポート選択フラグ、　0ならcom.ポートを必要なcom.ポートに切り替える、
    Dim comName As String                    '切り替えるcom.ポート名
    Dim comPortError As Integer = 0          '通信エラー
    Dim msgText As String                    '表示情報
    ''' <summary>
    ''' Has no bounds until a received buffer is assigned to it.
    ''' </summary>
    Dim comByteData() As Byte               '受信データ（バイト）
    Dim comResDelay As Integer              'データの受信遅延タイマー
    Dim recByteCount As Integer             'データの受信Byte count
    ''' <summary>
    ''' Initialized rather than left as Nothing, so string members can be called on the buffer
    ''' before any data arrives.
    ''' </summary>
    Dim RecData As String = ""              '受信データバッファ
#End Region

#Region "変数(data process)"
    ''' <summary>
    ''' Tracks the step reached while a reply is being processed, starting at the Integer default of
    ''' 0.
    ''' </summary>
    Dim RsStep As Integer                   'レスポンスプロセスSteｐ
    Dim symbolName As String                'テーブル番号
#End Region

    ''' <summary>
    ''' InitializeComponent must run first, since it creates the controls that every Friend
    ''' WithEvents field refers to.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Form still releases its own resources even when
        ' components.Dispose throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
