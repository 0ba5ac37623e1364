''' <summary>
''' Drives a device through the TWB library: the user opens a handle by device number or by address,
''' and the same handle then writes four seven-segment pattern bytes to one bus address. Two sources
''' feed those bytes: a running stopwatch shown in tenths of a second on each timer tick, or a fixed
''' number typed by the user. m_hDev being non-zero marks a connection and m_flgStart marks
''' counting, and UpdateControlEnable turns these two flags into button states. Every failed write
''' or init goes through Disconnect_Click, so the handle is closed and the UI reset in one place.
''' </summary>
Public Class Form1

    Private m_hDev As IntPtr
    Private m_swCount As New System.Diagnostics.Stopwatch
    Private m_flgStart As Boolean
    Private m_Pat7Seg(10) As Byte
    Private m_dwOutNumber As UInt32

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Index 0 to 9 of the table holds the pattern for each decimal digit; index 10 is ORed
        ' into the third digit's byte on every write.
        m_hDev = IntPtr.Zero
        m_flgStart = False
        m_dwOutNumber = 0
        '7セグメント出力パターン
        m_Pat7Seg(0) = 63
        m_Pat7Seg(1) = 6
        m_Pat7Seg(2) = 91
        m_Pat7Seg(3) = 79
        m_Pat7Seg(4) = 102
        m_Pat7Seg(5) = 109
        m_Pat7Seg(6) = 125
        m_Pat7Seg(7) = 39
        m_Pat7Seg(8) = 127
        m_Pat7Seg(9) = 111
        m_Pat7Seg(10) = 128
    End Sub

    Private Sub Connect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Connect.Click

        ' An open handle blocks a second open, so the existing handle is never overwritten and
        ' lost.
        If m_hDev <> IntPtr.Zero Then Return

        Dim status As Integer

        Dim deviceNumber As Integer
        If Not Integer.TryParse(textNumber.Text, deviceNumber) Then
            MsgBox("装置番号に数値を入力してください。", MsgBoxStyle.Critical)
            Return
        End If
        If (deviceNumber < 0) Or (deviceNumber > 65535) Then
            MsgBox("装置番号は0-65535の範囲で入力してください。", MsgBoxStyle.Critical)
            Return
        End If

        ' Success is judged by the handle becoming non-zero, not by a returned status.
        TWB.TWB_Open(m_hDev, Nothing, deviceNumber, TWB.TWB_OPEN_OPT.IF_ANY Or TWB.TWB_OPEN_OPT.LIST_UPDATE)
        If (m_hDev <> IntPtr.Zero) Then
            status = Initialize()
            If (status <> TWB.TW_STATUS.TW_OK) Then
                ' Initialization failed after the handle opened, so it is closed here before the
                ' error is shown.
                Disconnect_Click(Nothing, Nothing)
                MsgBox(GetErrMsg(status), MsgBoxStyle.Critical)
            Else
                UpdateControlEnable()
            End If
        Else
            MsgBox("デバイスに接続できません。", MsgBoxStyle.Critical)
        End If

    End Sub

    Private Sub AddressConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddressConnect.Click

        If m_hDev <> IntPtr.Zero Then Return

        Dim status As Integer

        TWB.TWB_OpenByAddress(m_hDev, textAddress.Text, TWB.TWB_OPEN_OPT.IF_ANY Or TWB.TWB_OPEN_OPT.LIST_UPDATE)
        If (m_hDev <> IntPtr.Zero) Then
            status = Initialize()
            If (status <> TWB.TW_STATUS.TW_OK) Then
                Disconnect_Click(Nothing, Nothing)
                MsgBox(GetErrMsg(status), MsgBoxStyle.Critical)
            Else
                UpdateControlEnable()
            End If
        Else
            MsgBox("デバイスに接続できません。", MsgBoxStyle.Critical)
        End If

    End Sub

    Private Sub Disconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Disconnect.Click

        If (m_hDev = IntPtr.Zero) Then Return
        ' Counting is stopped first so the timer cannot tick and write through a handle that is
        ' about to close.
        If (m_flgStart) Then btnStop_Click(Nothing, Nothing)
        TWB.TWB_Close(m_hDev)
        m_hDev = IntPtr.Zero
        UpdateControlEnable()

    End Sub

    Private Sub CloseBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.Close()

    End Sub

    Private Function GetErrMsg(ByVal err As Integer) As String
        ' The status is shown as eight hex digits, e.g. 5 gives "00000005".
        Return String.Format("エラーが発生しました。TW_STATUS = {0:X8}", err)
    End Function

    ''' <summary>
    ''' Readies the open handle for bus access and returns the first non-OK status, or TW_OK when
    ''' both steps succeed.
    ''' </summary>
    Private Function Initialize() As Integer

        If (m_hDev = IntPtr.Zero) Then Return TWB.TW_STATUS.TW_INVALID_PARAMETER

        Dim status As Integer

        status = TWB.TWB_Initialize(m_hDev, TWB.TWB_INIT_OPT.BUS)
        If (status <> TWB.TW_STATUS.TW_OK) Then
            Return status
        End If

        status = TWB.TWB_BusEnableAddress(m_hDev, 3)
        If (status <> TWB.TW_STATUS.TW_OK) Then
            Return status
        End If

        Return TWB.TW_STATUS.TW_OK

    End Function

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        If (m_hDev <> IntPtr.Zero) Then Disconnect_Click(Nothing, Nothing)

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        If (m_hDev = IntPtr.Zero) Then Return

        Dim buf(4) As Byte
        Dim count As Integer
        Dim div As UInt32
        Dim lngCount As Long
        Dim status As Integer

        lngCount = m_swCount.ElapsedMilliseconds
        ' Past 999999 ms the count would no longer fit in four tenths-of-a-second digits, so the
        ' stopwatch restarts from zero.
        If lngCount > 999999 Then
            m_swCount.Reset()
            m_swCount.Start()
            lngCount = m_swCount.ElapsedMilliseconds
        End If
        ' Rounds down to whole tenths, e.g. 12345 ms becomes 12300.
        lngCount = Math.Truncate(lngCount / 100) * 100
        div = 100000
        ' Takes four digits from the hundred-thousands place down, e.g. 12300 gives 0, 1, 2, 3 and
        ' the display reads 012.3 with the index-10 pattern on the third digit.
        For count = 0 To 3
            buf(count) = m_Pat7Seg(lngCount \ div Mod 10)
            div /= 10
        Next
        buf(2) = buf(2) Or m_Pat7Seg(10)
        Try
            ' Four bytes go to bus address &HA00000; a non-OK status is thrown so it is handled by
            ' the same catch as any other exception.
            status = TWB.TWB_PortBWrite(m_hDev, &HA00000, buf, 4, 1, 0)
            If (status <> TWB.TW_STATUS.TW_OK) Then
                Throw New ApplicationException(GetErrMsg(status))
            End If
            textCount.Text = (lngCount / 1000).ToString("0.0")
        Catch ex As Exception
            ' Any failure during a tick closes the connection, which also stops the timer through
            ' btnStop_Click.
            Disconnect_Click(Nothing, Nothing)
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click

        If (m_hDev = IntPtr.Zero) Then Return

        m_swCount.Reset()
        m_swCount.Start()
        m_flgStart = True
        UpdateControlEnable()
        Timer1.Start()

    End Sub

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click

        m_flgStart = False
        Timer1.Stop()
        m_swCount.Stop()
        UpdateControlEnable()

    End Sub

    Private Sub textOutNumber_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles textOutNumber.Leave

        Try
            Dim count As Double
            If Not Double.TryParse(textOutNumber.Text, count) Then Throw New ApplicationException()
            ' Values above 999.9 are refused because only four digits, one of them after the
            ' point, can be shown.
            If count > 999.9 Then Throw New ApplicationException()
            ' The value is kept in tenths, e.g. 12.37 becomes 123 and the box shows "12.3"; a
            ' negative value overflows the UInt32 and falls to the catch.
            m_dwOutNumber = Math.Truncate(count * 10)
            textOutNumber.Text = (m_dwOutNumber / 10).ToString("0.0")
        Catch ex As Exception
            ' Bad input puts back the last accepted value instead of clearing the box.
            textOutNumber.Text = (m_dwOutNumber / 10).ToString("0.0")
        End Try

    End Sub

    Private Sub btnOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOut.Click

        If m_hDev = IntPtr.Zero Then Return
        Dim buf(4) As Byte
        ' Splits the stored tenths value into four digits, e.g. 1234 gives 1, 2, 3, 4, shown as
        ' 123.4.
        Dim div As UInt32 = 1000
        For i As Integer = 0 To 3
            buf(i) = m_Pat7Seg((m_dwOutNumber \ div) Mod 10)
            div /= 10
        Next
        buf(2) = buf(2) Or m_Pat7Seg(10)
        Dim status As Integer = TWB.TWB_PortBWrite(m_hDev, &HA00000, buf, 4, 1, 0)
        If status <> TWB.TW_STATUS.TW_OK Then
            Disconnect_Click(Nothing, Nothing)
            MsgBox(GetErrMsg(status))
        End If

    End Sub

    Private Sub UpdateControlEnable()

        ' With no handle, only the connect buttons are usable; while counting, manual output is
        ' locked so it cannot compete with timer writes.
        If (m_hDev = IntPtr.Zero) Then
            Connect.Enabled = True
            AddressConnect.Enabled = True
            Disconnect.Enabled = False
            btnStart.Enabled = False
            btnStop.Enabled = False
            textOutNumber.Enabled = False
            btnOut.Enabled = False
        Else
            Connect.Enabled = False
            AddressConnect.Enabled = False
            Disconnect.Enabled = True
            If (m_flgStart) Then
                btnStart.Enabled = False
                btnStop.Enabled = True
                textOutNumber.Enabled = False
                btnOut.Enabled = False
            Else
                btnStart.Enabled = True
                btnStop.Enabled = False
                textOutNumber.Enabled = True
                btnOut.Enabled = True
            End If
        End If

    End Sub

End Class
