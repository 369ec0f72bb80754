' Drives fmMain as the program shows it: its folder (AppPath) is the runner's, where com_num.ini
' is written; COM3 is a pty that socat links in the current folder, with the CAT313 stand-in, or
' a test's own peer, on its other end; a timer answers each modal box and records its msgText.

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Ui
    Implements IDisposable

    Public Shared ReadOnly StubExe As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/bin/Debug/net48/Cat313Stub.exe"))
    Public Shared ReadOnly IniFile As String = Path.Combine(Application.StartupPath, "com_num.ini")
    Public ReadOnly Form As New WindowsApplication1.fmMain
    Public ReadOnly Boxes As New List(Of String)
    Public ReadOnly Answers As New Queue(Of DialogResult)
    Public SaveAs As String
    Dim socat As Process
    Dim answered As New List(Of Form)
    Dim WithEvents boxTimer As New Windows.Forms.Timer With {.Interval = 50}

    ' volts: the stand-in's input file; ini: com_num.ini's text (Nothing: no file); device: the
    ' other end of COM3 for socat (Nothing: the stand-in, "": no COM3 at all).
    Sub New(Optional ByVal volts As String = "", Optional ByVal ini As String = "3", Optional ByVal device As String = Nothing)
        File.WriteAllText("volts.txt", volts)
        If ini Is Nothing Then File.Delete(IniFile) Else File.WriteAllText(IniFile, ini)
        If device Is Nothing Then device = "EXEC:""mono " & StubExe & " volts.txt"""
        If device <> "" Then
            socat = Process.Start("socat", "pty,link=COM3,raw,echo=0 " & device)
            Until(Function() File.Exists("COM3") AndAlso (Not device.StartsWith("pty") OrElse File.Exists("COM3.dev")))
        End If
        boxTimer.Start()
        Form.Show()
        Pump(300)
    End Sub

    Sub Pump(ByVal ms As Integer)
        Until(Function() False, ms)
    End Sub

    Function Until(ByVal cond As Func(Of Boolean), Optional ByVal ms As Integer = 5000) As Boolean
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Do
            Application.DoEvents()
            If cond() Then Return True
            Thread.Sleep(10)
        Loop While sw.ElapsedMilliseconds < ms
        Return False
    End Function

    ' Whether the form's command steps have come back to idle.
    Function Idle() As Boolean
        Return Until(Function() F("cmdMode") = 0)
    End Function

    ' A member of fmMain, public or not: a control, a field or a component.
    Function F(ByVal name As String) As Object
        Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
        Dim p As PropertyInfo = GetType(WindowsApplication1.fmMain).GetProperty(name, flags)
        If p IsNot Nothing Then Return p.GetValue(Form)
        Return GetType(WindowsApplication1.fmMain).GetField(name, flags).GetValue(Form)
    End Function

    ' What a user's choice in a combo box does: focus, selection, then SelectionChangeCommitted.
    Sub Pick(ByVal name As String, ByVal index As Integer)
        Dim c As ComboBox = F(name)
        c.Focus()
        Pump(50)
        c.SelectedIndex = index
        GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {EventArgs.Empty})
        Pump(50)
    End Sub

    ' What a user's click on a check box does: focus, then the new state.
    Sub Tick(ByVal name As String, ByVal value As Boolean)
        F(name).Focus()
        Pump(50)
        F(name).Checked = value
    End Sub

    Sub Click(ByVal name As String, ParamArray ByVal answer() As DialogResult)
        For Each a As DialogResult In answer
            Answers.Enqueue(a)
        Next
        F(name).PerformClick()
        Pump(50)
    End Sub

    Private Sub boxTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles boxTimer.Tick
        answered.RemoveAll(Function(b) Not b.Visible)
        For Each box As Form In Application.OpenForms
            If box Is Form OrElse Not box.Visible OrElse answered.Contains(box) Then Continue For
            answered.Add(box)
            If box.GetType().Name.Contains("MessageBox") Then
                Boxes.Add(F("msgText"))
                box.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
            ElseIf SaveAs IsNot Nothing Then
                ' The save dialog: the file name typed into its name box, then its Save button.
                box.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = SaveAs
                box.BeginInvoke(New MethodInvoker(AddressOf CType(box.AcceptButton, Button).PerformClick))
            Else
                box.DialogResult = DialogResult.Cancel
            End If
            Exit For
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Form.IsDisposed Then
            Answers.Enqueue(DialogResult.Yes)
            Form.Close()
            Pump(100)
        End If
        boxTimer.Stop()
        If socat IsNot Nothing Then
            socat.Kill()
            socat.WaitForExit()
        End If
        File.Delete("COM3")
        File.Delete("COM3.dev")
    End Sub
End Class
