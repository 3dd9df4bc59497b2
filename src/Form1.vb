''' <summary>
''' Connects to a keyboard device through the TWKB_ functions, polls its four keys on a timer and
''' mirrors them into four check boxes. m_hDev holds the open handle and is zero whenever no device
''' is open, and connect, disconnect and the timer all test it first. Connecting opens the device,
''' reads its serial and stops its normal keyboard behaviour before starting the timer.
''' Disconnecting stops the timer, restores that behaviour and closes the handle. Closing the form
''' and any read error both go through disconnect.
''' </summary>
Public Class Form1
    Private m_hDev As IntPtr


    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        Dim serial As New System.Text.StringBuilder(9)
        Dim stat As Integer

        ' Refuses a second open while a handle is held, so the current handle is never
        ' overwritten.
        If m_hDev <> IntPtr.Zero Then
            Exit Sub
        End If

        ' Entering 0 opens without a serial; any other number n becomes KT plus six zero-padded
        ' digits, so 1234 gives KT001234.
        If textSerial.Text = "0" Then
            stat = TWKB_Open(m_hDev, Nothing)        ' デバイスを接続
        ElseIf Not IsNumeric(textSerial.Text) Then
            MsgBox("シリアル番号の下4桁を数字で入力してください。", MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            stat = TWKB_Open(m_hDev, String.Format("KT{0:D6}", CInt(textSerial.Text)))  'KT001234のようにシリアルにあったデバイスを接続
        End If
        If stat <> 0 Then
            MsgBox(String.Format("デバイスに接続できませんでした。TWKB_STATUS = 0x{0:X8}", stat), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        stat = TWKB_GetSerial(m_hDev, serial)       'シリアルの取得
        If stat <> 0 Then
            ' Each failure after a successful open closes the handle and resets m_hDev, which
            ' returns the form to its disconnected state.
            TWKB_Close(m_hDev)                      '閉じる
            m_hDev = IntPtr.Zero
            MsgBox(String.Format("シリアルの取得に失敗しました。TWKB_STATUS = 0x{0:X8}", stat), MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        MsgBox(serial.ToString() & " のデバイスに接続しました。", MsgBoxStyle.Information)

        stat = TWKB_KeyEnable(m_hDev, 0)            'キーボード動作の停止
        If stat <> 0 Then
            TWKB_Close(m_hDev)                      '閉じる
            m_hDev = IntPtr.Zero
            MsgBox(String.Format("キーボード動作の停止に失敗しました。TWKB_STATUS = 0x{0:X8}", stat), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        btnConnect.Enabled = False
        btnDisconnect.Enabled = True
        Timer1.Enabled = True


    End Sub

    Private Sub btnDisconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisconnect.Click
        Dim stat As Integer

        If m_hDev = IntPtr.Zero Then Exit Sub
        ' Stopping the timer first keeps ticks from firing while a message box below is shown.
        Timer1.Enabled = False

        stat = TWKB_KeyEnable(m_hDev, -1)           'キーボード動作を開始
        If stat <> 0 Then
            MsgBox(String.Format("キーボード動作の開始に失敗しました。TWKB_STATUS = 0x{0:X8}", stat), MsgBoxStyle.Exclamation)
        End If
        ' The handle is closed even if restoring the keyboard failed.
        TWKB_Close(m_hDev)                          '閉じる
        m_hDev = IntPtr.Zero

        btnConnect.Enabled = True
        btnDisconnect.Enabled = False

    End Sub

    Private Sub Form1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        btnDisconnect_Click(Nothing, Nothing)

    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        Me.Close()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim stat As Integer
        Dim sw As Byte
        Dim ledsw As Byte = 0

        If m_hDev = IntPtr.Zero Then Exit Sub
        stat = TWKB_ReadSw(m_hDev, sw, ledsw)                           'キースキャン、LED書き込み

        If stat <> 0 Then
            ' Disconnecting before the message box stops the timer, so the error is reported once
            ' rather than on every tick.
            btnDisconnect_Click(Nothing, Nothing)
            MsgBox(String.Format("エラーが発生しました。TWKB_STATUS = 0x{0:X8}", stat), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Bits 0 to 3 of sw map to keys 1 to 4; for example sw = 5 checks Key1 and Key3 only.
        If sw And 1 Then CheckKey1.Checked = True Else CheckKey1.Checked = False
        If sw And 2 Then CheckKey2.Checked = True Else CheckKey2.Checked = False
        If sw And 4 Then CheckKey3.Checked = True Else CheckKey3.Checked = False
        If sw And 8 Then CheckKey4.Checked = True Else CheckKey4.Checked = False

    End Sub

End Class
