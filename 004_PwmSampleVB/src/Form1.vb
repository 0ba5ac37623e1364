''' <summary>
''' A Windows form that drives three PWM output channels on a device reached through the TWB_
''' functions, opened by number or by address. Each channel's frequency, duty and phase live in
''' integer and double arrays, and index-matched control arrays let one routine handle any channel.
''' Text boxes and track bars write into those arrays, and UpdatePwmParam pushes them to the device
''' and writes the values back to the controls. btnStart sets each checked channel's mode, pulse
''' count and parameters, then starts every checked channel with one bit mask. Timer1 then polls
''' pulse counts and status until output ends and the stop sequence runs.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' IntPtr.Zero means no open device; every handler tests this before touching hardware, and
    ''' Disconnect_Click puts it back to zero.
    ''' </summary>
    Private m_hDev As IntPtr                'デバイスハンドル
    Private m_blStart As Boolean            'PWM出力中である事を示すフラグ
    Private m_chkPwm(2) As CheckBox         'PWM出力を有効にするチャンネル
    Private m_chkNum(2) As CheckBox         'パルス数指定が有効であることを示す
    Private m_trackFreq(2) As TrackBar      'パルスの周波数設定のためのコントロール
    Private m_trackDuty(2) As TrackBar      'デューティー設定のため
    Private m_trackPhase(2) As TrackBar     '位相設定のため
    Private m_textFreq(2) As TextBox        '現在の設定値表示
    Private m_textDuty(2) As TextBox        '同上
    Private m_textPhase(2) As TextBox       '同上
    Private m_textNum(2) As TextBox         '生成するパルス数表示
    Private m_textCur(2) As TextBox         '現在のパルス数表示
    ''' <summary>
    ''' These four arrays hold the last accepted value per channel; FromText restores the text boxes
    ''' from them when input is rejected.
    ''' </summary>
    Private m_Freq(2) As Integer            '各チャンネルの周波数
    Private m_dDuty(2) As Double            '各チャンネルのデューティー
    Private m_dPhase(2) As Double           '各チャンネルの位相
    Private m_Num(2) As Integer             '各チャンネルの生成パルス数
    ''' <summary>
    ''' Set by any parameter text edit; the Leave handlers send values to the device only when it is
    ''' True.
    ''' </summary>
    Private m_blTextChanged As Boolean      'テキストボックスの内容が書き換えられた事を示すフラグ

    ''' <summary>
    ''' Sets defaults for all three channels (10000 Hz, 50% duty, 0% phase, one pulse) and copies
    ''' the designer controls into arrays indexed by channel 0-2, which the other methods rely on.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'データの初期化
        'パラメーター
        m_Freq(0) = 10000
        m_Freq(1) = 10000
        m_Freq(2) = 10000
        m_dDuty(0) = 50.0
        m_dDuty(1) = 50.0
        m_dDuty(2) = 50.0
        m_dPhase(0) = 0.0
        m_dPhase(1) = 0.0
        m_dPhase(2) = 0.0
        m_Num(0) = 1
        m_Num(1) = 1
        m_Num(2) = 1
        'コントロール(ループ処理をしたいため配列に入れる)
        m_chkPwm(0) = chkPwm0
        m_chkNum(0) = chkEnableNum0
        m_trackFreq(0) = trackFreq0
        m_trackDuty(0) = trackDuty0
        m_trackPhase(0) = trackPhase0
        m_textFreq(0) = textFreq0
        m_textDuty(0) = textDuty0
        m_textPhase(0) = textPhase0
        m_textNum(0) = textNum0
        m_textCur(0) = textCur0
        m_chkPwm(1) = chkPwm1
        m_chkNum(1) = chkEnableNum1
        m_trackFreq(1) = trackFreq1
        m_trackDuty(1) = trackDuty1
        m_trackPhase(1) = trackPhase1
        m_textFreq(1) = textFreq1
        m_textDuty(1) = textDuty1
        m_textPhase(1) = textPhase1
        m_textNum(1) = textNum1
        m_textCur(1) = textCur1
        m_chkPwm(2) = chkPwm2
        m_chkNum(2) = chkEnableNum2
        m_trackFreq(2) = trackFreq2
        m_trackDuty(2) = trackDuty2
        m_trackPhase(2) = trackPhase2
        m_textFreq(2) = textFreq2
        m_textDuty(2) = textDuty2
        m_textPhase(2) = textPhase2
        m_textNum(2) = textNum2
        m_textCur(2) = textCur2
        'フラグの初期化
        m_blTextChanged = False
    End Sub

    ''' <summary>
    ''' Opens the device by a numeric unit number; success is judged only by m_hDev becoming
    ''' non-zero, since the open call's return value is not examined.
    ''' </summary>
    Private Sub Connect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Connect.Click
        '二重に開かない
        If m_hDev <> IntPtr.Zero Then Exit Sub
        'デバイスをオープン
        Dim uiNumber As Integer
        '数値に変換できるかチェック
        If Not Integer.TryParse(textNumber.Text, uiNumber) Then
            MsgBox("装置番号に数値を入力してください。", MsgBoxStyle.Critical)
            Exit Sub
        End If
        '値のチェック
        If uiNumber < 0 Or uiNumber > 65535 Then
            MsgBox("装置番号は0-65535の範囲で入力してください。", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' The handle arrives through m_hDev, so the non-zero test below decides between
        ' initializing and reporting failure.
        TWB_Open(m_hDev, Nothing, uiNumber, TWB_OPEN_OPT.IF_ANY Or TWB_OPEN_OPT.LIST_UPDATE)
        If m_hDev <> IntPtr.Zero Then
            'デバイスの初期化
            TWB_Initialize(m_hDev, TWB_INIT_OPT.ALL)
            ' Swapping the button states stops a second open, and UpdateControlEnable then unlocks
            ' the Start button and the channel checkboxes.
            Connect.Enabled = False
            AddressConnect.Enabled = False
            Disconnect.Enabled = True
            'PWM設定コントロールの有効・無効の設定
            UpdateControlEnable()
        Else
            'オープン出来なかった
            MsgBox("デバイスに接続できません。", MsgBoxStyle.Critical)
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as Connect_Click, but the device is found from the address text with no local
    ''' validation of that text.
    ''' </summary>
    Private Sub AddressConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddressConnect.Click
        '二重に開かない
        If m_hDev <> IntPtr.Zero Then Exit Sub
        'デバイスをオープン
        TWB_OpenByAddress(m_hDev, textAddress.Text, TWB_OPEN_OPT.IF_ANY Or TWB_OPEN_OPT.LIST_UPDATE)
        If m_hDev <> IntPtr.Zero Then
            'デバイスの初期化
            TWB_Initialize(m_hDev, TWB_INIT_OPT.ALL)
            Connect.Enabled = False
            AddressConnect.Enabled = False
            Disconnect.Enabled = True
            'PWM設定コントロールの有効・無効の設定
            UpdateControlEnable()
        Else
            'オープン出来なかった
            MsgBox("デバイスに接続できません。", MsgBoxStyle.Critical)
        End If
    End Sub

    ''' <summary>
    ''' Also used as the shared error exit by other handlers and by FormClosing, so it must work in
    ''' any state; with no handle it does nothing.
    ''' </summary>
    Private Sub Disconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Disconnect.Click
        If m_hDev = IntPtr.Zero Then Exit Sub
        'もしPWM出力中なら出力を停止させないとならない
        If m_blStart = True Then
            'PAが出力になっている時のみ
            If TWB_PortSetDir(m_hDev, TWB_RWPORT.PA, 84) = 0 Then
                'PwmUsePort以外をHigh-にする
                TWB_PortWrite(m_hDev, TWB_WPORT.PA, 0, 84)
                'タイマモードを無効にする
                For i As Integer = 0 To 2
                    TWB_TimerSetMode(m_hDev, i, TWB_TIMER_MODE.DISABLE)
                Next
                '出力レベルをLowに
                TWB_TimerSetLevel(m_hDev, 0)
            End If
        End If
        'デバイスのクローズ
        TWB_Close(m_hDev)
        m_hDev = IntPtr.Zero
        Connect.Enabled = True
        AddressConnect.Enabled = True
        Disconnect.Enabled = False
        'PWM設定コントロールの有効・無効の設定
        UpdateControlEnable()
        m_blStart = False
        Timer1.Enabled = False
    End Sub

    ''' <summary>
    ''' Calling Close raises FormClosing, which disconnects the device through Disconnect_Click.
    ''' </summary>
    Private Sub CloseBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Close()
    End Sub

    Private Function GetErrMsg(ByVal err As Integer) As String
        ' Shows the status code as eight hex digits; for example 255 is shown as 000000FF.
        Return String.Format("エラーが発生しました。TW_STATUS = {0:X8}", err)
    End Function

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'デバイスのクローズ
        Disconnect_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Computes the Enabled state of every PWM control from three inputs: whether a handle is open,
    ''' whether output is running, and each channel's two checkboxes.
    ''' </summary>
    Private Sub UpdateControlEnable()
        '接続状態とPWM出力中の有効・無効
        If Not m_hDev = IntPtr.Zero And Not m_blStart Then
            btnStart.Enabled = True
        Else
            btnStart.Enabled = False
        End If
        If Not m_hDev = IntPtr.Zero And m_blStart Then
            btnStop.Enabled = True
        Else
            btnStop.Enabled = False
        End If
        'PWMを出力するチャネルの有効無効
        For Ch As Integer = 0 To 2
            'PWM出力されるチャンネルと連動するコントロールを無効にする
            If Not m_hDev = IntPtr.Zero And Not m_blStart Then
                m_chkPwm(Ch).Enabled = True
                m_chkNum(Ch).Enabled = True
            Else
                m_chkPwm(Ch).Enabled = False
                m_chkNum(Ch).Enabled = False
            End If
            ' Frequency and duty can be changed during output, because UpdatePwmParam applies them
            ' immediately; phase and pulse count can only be changed while idle.
            If Not m_hDev = IntPtr.Zero And m_chkPwm(Ch).Checked Then
                m_trackFreq(Ch).Enabled = True
                m_trackDuty(Ch).Enabled = True
                m_textFreq(Ch).Enabled = True
                m_textDuty(Ch).Enabled = True
                '位相は出力停止中のみ設定可能
                If Not m_blStart Then
                    m_trackPhase(Ch).Enabled = True
                    m_textPhase(Ch).Enabled = True
                    'パルス数が有効ならテキストボックスも有効に
                    If m_chkNum(Ch).Checked = True Then
                        m_textNum(Ch).Enabled = True
                        m_textNum(Ch).ReadOnly = False
                    Else
                        m_textNum(Ch).Enabled = False
                    End If
                Else
                    '出力中は位相は設定変更不可
                    m_trackPhase(Ch).Enabled = False
                    m_textPhase(Ch).Enabled = False
                    'パルス数が有効ならテキストボックスも有効に（動作中は書き換え禁止）
                    If m_chkNum(Ch).Checked = True Then
                        m_textNum(Ch).Enabled = True
                        ' While running, the pulse count box stays visible but read-only, so the
                        ' configured target remains on screen.
                        m_textNum(Ch).ReadOnly = True
                    Else
                        m_textNum(Ch).Enabled = False
                    End If
                End If
            Else
                m_trackFreq(Ch).Enabled = False
                m_trackDuty(Ch).Enabled = False
                m_trackPhase(Ch).Enabled = False
                m_textFreq(Ch).Enabled = False
                m_textDuty(Ch).Enabled = False
                m_textPhase(Ch).Enabled = False
                m_textNum(Ch).Enabled = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Converts one channel's percentages to fractions and sends them with the frequency in one
    ''' call. On failure it disconnects, so callers must check m_hDev afterwards.
    ''' </summary>
    Private Sub UpdatePwmParam(ByVal Ch As Integer)
        'デューティー、位相は%からPWM設定関数の単位に変換する
        Dim Hz As Double = m_Freq(Ch)
        Dim Duty As Double = m_dDuty(Ch) / 100.0
        Dim Phase As Double
        ' A phase of 100% is one whole period, the same as 0%, so it is sent as 0; 37.5% would be
        ' sent as 0.375.
        If m_dPhase(Ch) = 100 Then
            Phase = 0
        Else
            Phase = m_dPhase(Ch) / 100.0
        End If
        'PWMの設定
        Dim hr As Integer = TWB_TimerSetPwm(m_hDev, Ch, Hz, Duty, Phase)
        If hr <> 0 Then
            ' The disconnect happens before the message box, so the device is already closed while
            ' the error is shown.
            Disconnect_Click(Nothing, Nothing)
            MsgBox(GetErrMsg(hr), MsgBoxStyle.Critical)
            Exit Sub
        End If
        '呼び出し後、実際に設定された値に書き換える
        m_Freq(Ch) = Int(Hz + 0.5)
        m_dDuty(Ch) = Duty * 100
        m_dPhase(Ch) = Phase * 100
        '設定値の反映
        m_trackFreq(Ch).Value = m_Freq(Ch)
        m_textFreq(Ch).Text = m_Freq(Ch).ToString
        ' Track bars take integers, so the duty is rounded for the bar but shown to one decimal in
        ' the text box; 37.5 gives bar 38 and text "37.5".
        m_trackDuty(Ch).Value = Int(m_dDuty(Ch) + 0.5)
        m_textDuty(Ch).Text = m_dDuty(Ch).ToString("0.0")
        m_trackPhase(Ch).Value = Int(m_dPhase(Ch) + 0.5)
        m_textPhase(Ch).Text = m_dPhase(Ch).ToString("0.0")
    End Sub

    ''' <summary>
    ''' Configures each checked channel in turn and starts them together. The mode must be set
    ''' before the pulse count and the parameters for that channel.
    ''' </summary>
    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        ' Bit i is set for each checked channel i; with channels 0 and 2 checked the mask is 1 Or
        ' 4 = 5.
        Dim uiChBit As Byte
        For i As Integer = 0 To 2
            'チェックが入っているチャンネルのみ扱う
            If m_chkPwm(i).Checked = True Then
                'チェックの入っているチャンネルをビットに格納する
                uiChBit = uiChBit Or CByte(1 << i)
                'まずモードを設定
                Dim hr As Integer = TWB_TimerSetMode(m_hDev, i, TWB_TIMER_MODE.PWM)
                If hr <> 0 Then
                    Disconnect_Click(Nothing, Nothing)
                    MsgBox(GetErrMsg(hr), MsgBoxStyle.Critical)
                    Exit Sub
                End If
                'パルス数設定を行っているチャンネルであればパルス数を設定
                If m_chkNum(i).Checked = True Then
                    ' The pulse count is set only when its checkbox is ticked; its return value is
                    ' not checked, unlike the mode call above.
                    TWB_TimerSetNumOfPulse(m_hDev, i, m_Num(i))
                End If
                '生成パルス数表示のリセット
                m_textCur(i).Text = "0"
                'パラメーターの設定
                UpdatePwmParam(i)
                ' UpdatePwmParam disconnects on error, so a zero handle here means the device is
                ' closed and output must not be started.
                If m_hDev = IntPtr.Zero Then Exit Sub
            End If
        Next
        '出力開始
        TWB_TimerStart(m_hDev, uiChBit)
        m_blStart = True
        'PWM設定コントロールの有効・無効の設定
        UpdateControlEnable()
        'タイマー開始
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Also called from Timer1_Tick when the device reports that all channels have finished; any
    ''' port error ends in a full disconnect.
    ''' </summary>
    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        'PAを出力有りに設定
        Dim hr As Integer = TWB_PortSetDir(m_hDev, TWB_RWPORT.PA, 84)
        If hr <> 0 Then
            Disconnect_Click(Nothing, Nothing)
            MsgBox(GetErrMsg(hr), MsgBoxStyle.Critical)
            Exit Sub
        End If
        'PwmUsePort以外をHigh-にする
        hr = TWB_PortWrite(m_hDev, TWB_WPORT.PA, 0, 84)
        If hr <> 0 Then
            Disconnect_Click(Nothing, Nothing)
            MsgBox(GetErrMsg(hr), MsgBoxStyle.Critical)
            Exit Sub
        End If
        'タイマモードを無効にする
        For i As Integer = 0 To 2
            ' All three channels are disabled whether or not they were started.
            TWB_TimerSetMode(m_hDev, i, TWB_TIMER_MODE.DISABLE)
        Next
        '出力レベルをLowに
        TWB_TimerSetLevel(m_hDev, 0)
        'タイマーストップ
        Timer1.Enabled = False
        '状態の変更
        m_blStart = False
        'PWM設定コントロールの有効・無効の設定
        UpdateControlEnable()
    End Sub

    ''' <summary>
    ''' Polls once per timer tick while output runs. It updates the generated-pulse display for
    ''' channels with a pulse count, then checks overall status.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If m_hDev = IntPtr.Zero Then Exit Sub
        Dim hr As Integer
        For i As Integer = 0 To 2
            'パルス数指定が有効なら残存パルス数を読み込む（個別に出力停止がされた時に0になっているはず）
            If m_chkPwm(i).Checked And m_chkNum(i).Checked Then
                Dim Count As Integer
                hr = TWB_TimerReadNumOfPulse(m_hDev, i, Count)
                If hr <> 0 Then
                    Disconnect_Click(Nothing, Nothing)
                    MsgBox(GetErrMsg(hr), MsgBoxStyle.Critical)
                    Exit Sub
                End If
                '残存パルス数から生成済みパルス数に変換する
                Count = m_Num(i) - Count
                m_textCur(i).Text = Count.ToString
            End If
        Next
        Dim uiPwmStatus As Integer
        hr = TWB_TimerReadStatus(m_hDev, uiPwmStatus)
        If hr <> 0 Then
            Disconnect_Click(Nothing, Nothing)
            MsgBox(GetErrMsg(hr), MsgBoxStyle.Critical)
            Exit Sub
        End If
        'Statusが0なら全ての生成が完了している
        If uiPwmStatus = 0 Then
            btnStop_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Parses all four boxes of a channel together and commits them only if every one parses and
    ''' lies in range. Otherwise it rewrites all four boxes from the stored arrays and returns
    ''' False.
    ''' </summary>
    Private Function FromText(ByVal Ch As Integer) As Boolean
        'チャンネルごとに入力されている値を、データに置き換える。
        'PWM設定コントロールの場合は値の置き換えによって直ちに反映される仕様なので、
        'ここで入力値が正しくないならもとの正当な値に置き換えなければならない。

        Dim uiFreq As Integer
        Dim dDuty, dPhase As Double
        Dim uiNum As Integer
        ' Each failed check throws ApplicationException so that a single Catch block handles the
        ' restore for every case.
        Try
            FromText = True
            '数値かチェック
            If Not Integer.TryParse(m_textFreq(Ch).Text, uiFreq) Then
                'FALSEが返される時点でTryParse内部でそもそも書き換えが行われていないので、あえて元に戻す必要が無い
                Throw New ApplicationException
            End If
            If Not Double.TryParse(m_textDuty(Ch).Text, dDuty) Then
                Throw New ApplicationException
            End If
            If Not Double.TryParse(m_textPhase(Ch).Text, dPhase) Then
                Throw New ApplicationException
            End If
            ' The pulse count is parsed and checked even when its checkbox is off, so a bad value
            ' there also rejects valid frequency or duty edits.
            If Not Integer.TryParse(m_textNum(Ch).Text, uiNum) Then
                Throw New ApplicationException
            End If
            '値の範囲チェック(周波数はパルス生成用刻時の最大値が65535なので、50未満ではデューティーが位相を設定できない)
            '@24MHzで動かした時に5kHz設定でも若干のズレが生じます。高速PWM設定が欲しければ基準クロックを32MHz、48MHzにすればよいです。
            If uiFreq < 50 Or uiFreq > 100000 Then
                Throw New ApplicationException
            End If
            If dDuty < 0 Or dDuty > 100 Then
                Throw New ApplicationException
            End If
            If dPhase < 0 Or dPhase > 100 Then
                Throw New ApplicationException
            End If
            If uiNum < 1 Then
                Throw New ApplicationException
            End If
            '全部大丈夫なら値を書き換える
            m_Freq(Ch) = uiFreq
            m_dDuty(Ch) = dDuty
            m_dPhase(Ch) = dPhase
            m_Num(Ch) = uiNum
        Catch ex As ApplicationException
            '範囲外なら値を元に戻す
            m_textFreq(Ch).Text = m_Freq(Ch).ToString
            ' Doubles are shown to one decimal, matching UpdatePwmParam, so a restored duty of 50
            ' reads "50.0".
            m_textDuty(Ch).Text = m_dDuty(Ch).ToString("0.0")
            m_textPhase(Ch).Text = m_dPhase(Ch).ToString("0.0")
            m_textNum(Ch).Text = m_Num(Ch).ToString
            FromText = False
        End Try
    End Function

    Private Sub text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
            textFreq0.TextChanged, textDuty0.TextChanged, textPhase0.TextChanged, _
            textFreq1.TextChanged, textDuty1.TextChanged, textPhase1.TextChanged, _
            textFreq2.TextChanged, textDuty2.TextChanged, textPhase2.TextChanged, _
            textNum0.TextChanged, textNum1.TextChanged, textNum2.TextChanged

        ' Any edit to any parameter box sets this flag; it does not record which channel was
        ' edited.
        m_blTextChanged = True
    End Sub

    ''' <summary>
    ''' When focus leaves a channel 0 box, its text is validated and, if valid and edited, applied
    ''' to the device.
    ''' </summary>
    Private Sub text0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
            textFreq0.Leave, textDuty0.Leave, textPhase0.Leave, textNum0.Leave
        'データを元に書き換える
        If FromText(0) = True Then
            ' The flag gates the device write; rejected input never reaches this point because
            ' FromText has already restored the boxes.
            If m_blTextChanged Then
                UpdatePwmParam(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as text0_Leave, for channel 1.
    ''' </summary>
    Private Sub text1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
            textFreq1.Leave, textDuty1.Leave, textPhase1.Leave, textNum1.Leave
        'データを元に書き換える
        If FromText(1) = True Then
            If m_blTextChanged Then
                UpdatePwmParam(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as text0_Leave, for channel 2.
    ''' </summary>
    Private Sub text2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
            textFreq2.Leave, textDuty2.Leave, textPhase2.Leave, textNum2.Leave
        'データを元に書き換える
        If FromText(2) = True Then
            If m_blTextChanged Then
                UpdatePwmParam(2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Re-reads duty and phase from their track bars as well as frequency, so a text-entered duty
    ''' of 37.5 becomes the bar's rounded 38 on the next frequency scroll.
    ''' </summary>
    Private Sub trackFreq0_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trackFreq0.Scroll
        m_Freq(0) = m_trackFreq(0).Value
        m_dDuty(0) = m_trackDuty(0).Value
        m_dPhase(0) = m_trackPhase(0).Value
        UpdatePwmParam(0)
    End Sub

    ''' <summary>
    ''' Same as trackFreq0_Scroll, for channel 1.
    ''' </summary>
    Private Sub trackFreq1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trackFreq1.Scroll
        m_Freq(1) = m_trackFreq(1).Value
        m_dDuty(1) = m_trackDuty(1).Value
        m_dPhase(1) = m_trackPhase(1).Value
        UpdatePwmParam(1)
    End Sub

    ''' <summary>
    ''' Same as trackFreq0_Scroll, for channel 2.
    ''' </summary>
    Private Sub trackFreq2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trackFreq2.Scroll
        m_Freq(2) = m_trackFreq(2).Value
        m_dDuty(2) = m_trackDuty(2).Value
        m_dPhase(2) = m_trackPhase(2).Value
        UpdatePwmParam(2)
    End Sub

    ''' <summary>
    ''' Sends the new duty at once; UpdatePwmParam then rewrites the bar and text box from the
    ''' stored values.
    ''' </summary>
    Private Sub trackDuty0_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trackDuty0.Scroll
        m_dDuty(0) = m_trackDuty(0).Value
        UpdatePwmParam(0)
    End Sub

    Private Sub trackDuty1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trackDuty1.Scroll
        m_dDuty(1) = m_trackDuty(1).Value
        UpdatePwmParam(1)
    End Sub

    Private Sub trackDuty2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trackDuty2.Scroll
        m_dDuty(2) = m_trackDuty(2).Value
        UpdatePwmParam(2)
    End Sub

    ''' <summary>
    ''' A bar value of 100 is stored as 0 by UpdatePwmParam, so the bar jumps back to 0 after the
    ''' call.
    ''' </summary>
    Private Sub trackPhase0_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trackPhase0.Scroll
        m_dPhase(0) = m_trackPhase(0).Value
        UpdatePwmParam(0)
    End Sub

    Private Sub trackPhase1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trackPhase1.Scroll
        m_dPhase(1) = m_trackPhase(1).Value
        UpdatePwmParam(1)
    End Sub

    Private Sub trackPhase2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trackPhase2.Scroll
        m_dPhase(2) = m_trackPhase(2).Value
        UpdatePwmParam(2)
    End Sub

    ''' <summary>
    ''' Any channel or pulse-count checkbox change only recomputes which controls are enabled; no
    ''' device call is made here.
    ''' </summary>
    Private Sub CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        chkPwm0.CheckedChanged, chkPwm1.CheckedChanged, chkPwm2.CheckedChanged, _
        chkEnableNum0.CheckedChanged, chkEnableNum1.CheckedChanged, chkEnableNum2.CheckedChanged
        UpdateControlEnable()
    End Sub
End Class
