' Tests of the window's jobs, through Form1 and the device library's stand-in (stubs/), whose
' devices file TWKB_DEVICES each test writes.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' The window under test; it is shown in the constructor and disposed in Dispose, and xUnit
    ''' builds a new instance of this class for every test.
    ''' </summary>
    Private ReadOnly form As New it4_sample_vb.Form1
    ''' <summary>
    ''' The text of each message box that closer_Tick closed, in order, so tests can assert the
    ''' exact sequence of messages.
    ''' </summary>
    Private ReadOnly boxes As New List(Of String)
    ''' <summary>
    ''' Ticks on the UI thread every 50 ms, so it also fires while a modal message box runs its own
    ''' message loop; that is what lets a blocking PerformClick return.
    ''' </summary>
    Private WithEvents closer As New Timer With {.Interval = 50}
    Private onBox As Action

    Public Sub New()
        ' Each line is a serial and a number that acts as switch bits: 5 is binary 0101, so keys 1
        ' and 3 are on.
        Devices("KT001234 0", "KT000042 5")
        form.Show()
        closer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        closer.Stop()
        form.Dispose()
    End Sub

    Private Shared Sub Devices(ParamArray lines As String())
        ' WriteAllLines replaces the whole file, so each call sets the complete device list.
        IO.File.WriteAllLines(Environment.GetEnvironmentVariable("TWKB_DEVICES"), lines)
    End Sub

    ' Closes a message box that is open and keeps its text, which Mono holds in msgbox_text; runs
    ' onBox first.
    Private Sub closer_Tick(sender As Object, e As EventArgs) Handles closer.Tick
        Dim box As Form = Nothing
        ' Any open form other than the test's window is taken as the box; if several are open, the
        ' last one listed wins.
        For Each f As Form In Application.OpenForms
            If f IsNot form Then box = f
        Next
        If box Is Nothing Then Exit Sub
        boxes.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
        ' Runs before Close, while the click that raised the box is still blocked inside it.
        onBox?.Invoke()
        box.Close()
    End Sub

    Private Sub Pump(milliseconds As Integer)
        Dim until = Date.Now.AddMilliseconds(milliseconds)
        While Date.Now < until
            ' Keeps dispatching messages so timer ticks, including closer, run during the wait;
            ' Sleep avoids a busy spin.
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    Private Sub Connect(serial As String)
        form.textSerial.Text = serial
        ' The click handler runs synchronously, and each box it shows blocks until closer closes
        ' it.
        form.btnConnect.PerformClick()
    End Sub

    ' Only 切断 is enabled while connected, only 接続 while not.
    Private Sub AssertConnected(connected As Boolean)
        Assert.Equal({Not connected, connected}, {form.btnConnect.Enabled, form.btnDisconnect.Enabled})
    End Sub

    Private Function Keys() As Boolean()
        Return {form.CheckKey1.Checked, form.CheckKey2.Checked, form.CheckKey3.Checked, form.CheckKey4.Checked}
    End Function

    <Fact>
    Public Sub ProgramStartsWithItsWindow()
        Using program = Process.Start("mono", """" & GetType(it4_sample_vb.Form1).Assembly.Location & """")
            ' The test passes only if the program is still running after 5 seconds, which means
            ' its window kept it alive.
            Assert.False(program.WaitForExit(5000))
            program.Kill()
        End Using
    End Sub

    <Fact>
    Public Sub EndClosesTheWindow()
        form.btnEnd.PerformClick()
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub ConnectWithZeroTakesTheFirstDevice()
        Connect("0")
        Assert.Equal({"KT001234 のデバイスに接続しました。"}, boxes)
        AssertConnected(True)
    End Sub

    <Fact>
    Public Sub ConnectByLastDigitsTakesThatDeviceAndRefusesAnUnknownOneOrNoDigits()
        Connect("99")
        Connect("")
        ' "99" matches no device and fails at the library, while "" is refused before any call, so
        ' the two messages differ.
        Assert.Equal({"デバイスに接続できませんでした。TWKB_STATUS = 0x00000001", "シリアル番号の下4桁を数字で入力してください。"}, boxes)
        AssertConnected(False)
        Connect("42")
        Assert.Equal("KT000042 のデバイスに接続しました。", boxes(2))
        AssertConnected(True)
    End Sub

    <Fact>
    Public Sub AFailedKeyboardStopClosesTheDeviceForANewConnect()
        onBox = Sub() Devices("KT001234 0")     ' unplugs KT000042 while its first box is open
        Connect("42")
        onBox = Nothing
        ' Plugs the device back in, so the second connect only succeeds if the failed stop still
        ' released the device.
        Devices("KT000042 5")
        Connect("42")
        Assert.Equal({"KT000042 のデバイスに接続しました。", "キーボード動作の停止に失敗しました。TWKB_STATUS = 0x00000001", "KT000042 のデバイスに接続しました。"}, boxes)
        AssertConnected(True)
    End Sub

    <Fact>
    Public Sub KeysFollowTheSwitchesAndARemovedDeviceIsDisconnected()
        Connect("42")
        Pump(300)
        Assert.Equal({True, False, True, False}, Keys())
        ' 10 is binary 1010, which flips every key.
        Devices("KT001234 0", "KT000042 10")
        Pump(300)
        Assert.Equal({False, True, False, True}, Keys())
        ' Removing the device makes reading fail, which disconnects.
        Devices("KT001234 0")
        Pump(300)
        Assert.Equal({"KT000042 のデバイスに接続しました。", "キーボード動作の開始に失敗しました。TWKB_STATUS = 0x00000001", "エラーが発生しました。TWKB_STATUS = 0x00000001"}, boxes)
        AssertConnected(False)
    End Sub

    <Fact>
    Public Sub DisconnectSwapsTheButtonsBackAndAllowsANewConnect()
        Connect("0")
        form.btnDisconnect.PerformClick()
        AssertConnected(False)
        Connect("42")
        Assert.Equal("KT000042 のデバイスに接続しました。", boxes(1))
        AssertConnected(True)
    End Sub
End Class
