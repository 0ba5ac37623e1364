''' <summary>
''' A Windows form that opens a TWB device, either by number or by address, and sets up its four
''' pulse counters PC0–PC3 and two timers to count pulses. It then polls and shows their counts. The
''' handle m_hDev is the shared state: the connect paths fill it and then call Initialize, every
''' handler checks it, and every failure goes through Disconnect_Click, which closes it and disables
''' the counter controls. Initialize reads a USER_STATUS byte kept on the device. If it is zero, it
''' sets up every channel as single-phase and records that. Otherwise it only restores the radio
''' buttons from the stored bits. The radio handlers switch a channel pair between single-phase and
''' two-phase counting and update that pair's bits, while Timer1_Tick refreshes the displayed
''' counts.
''' </summary>
Public Class Form1
    Private Const RECOMMENDED_CIRCUIT As Boolean = True

    'USER_STATUSのビット定義
    Private Const T2_1PHASE As Byte = &H1 'Timer2(単相)
    Private Const T2_2PHASE As Byte = &H2 'Timer2(2相)
    ''' <summary>
    ''' Each channel pair owns two adjacent bits, one per mode, and its mask covers both of them.
    ''' Timer2 uses bits 0–1 (&amp;H3), PC0/PC1 uses bits 2–3 (&amp;HC) and PC2/PC3 uses bits 4–5
    ''' (&amp;H30).
    ''' </summary>
    Private Const T2_MASK As Byte = &H3   'Timer2マスク

    Private Const PC01_1PHASE As Byte = &H4 'PC0+PC1(単相)
    Private Const PC01_2PHASE As Byte = &H8 'PC0+PC1(2相)
    Private Const PC01_MASK As Byte = &HC   'PC0+PC1マスク

    Private Const PC23_1PHASE As Byte = &H10 'PC2+PC3(単相)
    Private Const PC23_2PHASE As Byte = &H20 'PC2+PC3(2相)
    Private Const PC23_MASK As Byte = &H30   'PC2+PC3マスク

    '内部使用変数
    Private m_hDev As IntPtr '装置ハンドル

    '装置に接続ボタンを押された時に動作します
    Private Sub Connect_Click( _
      ByVal sender As System.Object, _
      ByVal e As System.EventArgs _
    ) Handles Connect.Click

        ' An open device is never reopened, because a second open would overwrite m_hDev and lose
        ' the handle that is already open.
        If m_hDev <> IntPtr.Zero Then
            Exit Sub
        End If

        Dim number As Integer

        '装置番号の取得・チェック
        If Integer.TryParse(textNumber.Text, number) = False Then
            MsgBox("装置番号に数値を入力してください。", MsgBoxStyle.Critical)
            Exit Sub
        ElseIf number < 0 Or number > 65535 Then
            MsgBox("装置番号は0-65535の範囲で入力してください。", MsgBoxStyle.Critical)
            Exit Sub
        End If

        'デバイスのオープン
        TWB.TWB_Open(m_hDev, Nothing, number, TWB.TWB_OPEN_OPT.IF_ANY Or TWB.TWB_OPEN_OPT.LIST_UPDATE)

        '接続成功時の処理
        If m_hDev <> IntPtr.Zero Then
            ' The open call returns the handle through its first argument, so a nonzero m_hDev
            ' here is the only sign that the open worked.
            Dim ret As Integer

            '初期化
            ret = Initialize()

            '初期化に失敗したら切断してエラー表示
            If ret <> 0 Then
                ' If initialization fails, the device is closed and the handle is reset to zero,
                ' so every guard in the form treats it as disconnected again.
                TWB.TWB_Close(m_hDev)
                m_hDev = IntPtr.Zero

                MsgBox(GetErrMsg(ret), MsgBoxStyle.Critical)
                Exit Sub
            End If

            '接続ボタンのdisable、切断ボタンのenableなど
            Connect.Enabled = False
            ' Both connect paths share the same handle, so both connect buttons are disabled
            ' together until Disconnect_Click enables them again.
            AddressConnect.Enabled = False
            Disconnect.Enabled = True
            UpdateControlEnable()
        Else
            MsgBox("デバイスに接続できません。", MsgBoxStyle.Critical)
            Exit Sub
        End If

    End Sub

    'アドレス指定接続ボタンが押されたときに動作します
    Private Sub AddressConnect_Click( _
      ByVal sender As System.Object, _
      ByVal e As System.EventArgs _
    ) Handles AddressConnect.Click

        ' This is the same guard as in Connect_Click: an existing handle is kept and not reopened.
        If m_hDev <> IntPtr.Zero Then
            Exit Sub
        End If

        'デバイスのオープン
        TWB.TWB_OpenByAddress(m_hDev, textAddress.Text, TWB.TWB_OPEN_OPT.IF_ANY Or TWB.TWB_OPEN_OPT.LIST_UPDATE)

        'オープンが成功していたら初期化
        If m_hDev <> IntPtr.Zero Then
            Dim ret As Integer

            '初期化
            ret = Initialize()

            '初期化に失敗したら切断してエラー表示
            If ret <> 0 Then
                TWB.TWB_Close(m_hDev)
                m_hDev = IntPtr.Zero

                MsgBox(GetErrMsg(ret), MsgBoxStyle.Critical)
                Exit Sub
            End If

            '接続ボタンのdisable、切断ボタンのenableなど
            Connect.Enabled = False
            AddressConnect.Enabled = False
            Disconnect.Enabled = True
            UpdateControlEnable()
        Else
            MsgBox("デバイスに接続できません。", MsgBoxStyle.Critical)
            Exit Sub
        End If

    End Sub

    '切断ボタンが押された時に動作します
    Private Sub Disconnect_Click( _
      ByVal sender As System.Object, _
      ByVal e As System.EventArgs _
   ) Handles Disconnect.Click

        ' Because of this guard, repeated calls do nothing. For example, FormClosing may call this
        ' after an error has already disconnected.
        If m_hDev = IntPtr.Zero Then
            Exit Sub
        End If

        TWB.TWB_Close(m_hDev)
        m_hDev = IntPtr.Zero

        Connect.Enabled = True
        AddressConnect.Enabled = True
        Disconnect.Enabled = False

        UpdateControlEnable()

    End Sub

    '終了ボタンが押された時に動作します
    Private Sub CloseBtn_Click( _
       ByVal sender As System.Object, _
       ByVal e As System.EventArgs _
    )

        Close()

    End Sub

    'エラーコードに対するエラーメッセージの作成
    Private Function GetErrMsg( _
      ByVal err As Integer _
    ) As String

        ' The status is shown as eight uppercase hex digits, so an error of 5 becomes 00000005 and
        ' -1 becomes FFFFFFFF.
        Return String.Format("エラーが発生しました。TW_STATUS = {0:X8}", err)
    End Function

    '初期化
    Private Function Initialize() As Integer
        Dim ret As Integer
        Dim status As Byte

        '装置が開かれていない場合エラーとする
        If m_hDev = IntPtr.Zero Then
            ret = 1
        End If

        '設定情報を復元する
        'USER_STATUSに各チャンネルのモード設定を保存しています
        ret = TWB.TWB_PortRead(m_hDev, TWB.TWB_RPORT.USER_STATUS, status)

        ' If the status read fails, every setup step is skipped and its error code is returned, so
        ' the caller closes the device and shows that code.
        If ret = 0 Then
            ' A zero status means no modes have been recorded, so the full single-phase setup
            ' runs. A nonzero status means the device was set up earlier; the device modes are
            ' left as they are and are only shown on the form.
            If status = 0 Then
                'モードの初期化
                'PC0~3の全てを単相カウントモードに設定します
                ret = TWB.TWB_PCSetMode(m_hDev, TWB.TWB_PC_BITS.PC_ALL, TWB.TWB_PC_MODE.COUNT_SINGLE)
                ' Each step runs only when the one before it returned 0, so the first nonzero code
                ' is what Initialize returns.
                If ret = 0 Then
                    'TIMER1を立ち上がりエッジカウントモードに設定
                    ret = TWB.TWB_TimerSetMode(m_hDev, 1, TWB.TWB_TIMER_MODE.COUNT_RISE)
                    If ret = 0 Then
                        'TIMER2を立ち上がりエッジカウントモードに設定
                        ret = TWB.TWB_TimerSetMode(m_hDev, 2, TWB.TWB_TIMER_MODE.COUNT_RISE)
                        If ret = 0 Then
                            'TIMER1,2のスタート
                            ret = TWB.TWB_TimerStart(m_hDev, TWB.TWB_TIMER_BITS.TIMER1 Or TWB.TWB_TIMER_BITS.TIMER2)
                            'PC0~3のスタート
                            If ret = 0 Then ret = TWB.TWB_PCStart(m_hDev, TWB.TWB_PC_BITS.PC_ALL)
                            ' All pairs at single-phase give &H1 Or &H4 Or &H10 = &H15, and this
                            ' value is written as the whole USER_STATUS byte.
                            If ret = 0 Then
                                '全チャンネル単相モードとして設定情報を保存する
                                status = T2_1PHASE Or PC01_1PHASE Or PC23_1PHASE
                                ' The mask of 255 writes the whole byte.
                                ret = TWB.TWB_PortWrite(m_hDev, TWB.TWB_WPORT.USER_STATUS, status, 255)
                                ' Setting Checked can raise the CheckedChanged handlers below.
                                ' Since m_hDev is already set, they send the mode to the device
                                ' again and rewrite that pair's USER_STATUS bits.
                                radT2Single.Checked = True
                                radPC01Single.Checked = True
                                radPC23Single.Checked = True
                            End If
                        End If
                    End If
                End If
            Else
                '保存されている設定を表示に反映する
                If (status And T2_2PHASE) <> 0 Then
                    ' Only the two-phase bit of each pair is tested, so any other pattern shows
                    ' single-phase. For example, &H16 shows Timer2 as two-phase and both PC pairs
                    ' as single-phase.
                    radT2Double.Checked = True
                Else
                    radT2Single.Checked = True
                End If
                If (status And PC01_2PHASE) <> 0 Then
                    radPC01Double.Checked = True
                Else
                    radPC01Single.Checked = True
                End If
                If (status And PC23_2PHASE) <> 0 Then
                    radPC23Double.Checked = True
                Else
                    radPC23Single.Checked = True
                End If
            End If
        End If

        Return ret
    End Function

    'フォームを閉じる時に切断する
    Private Sub Form1_FormClosing( _
      ByVal sender As Object, _
      ByVal e As System.Windows.Forms.FormClosingEventArgs _
    ) Handles Me.FormClosing

        ' Disconnect_Click is reused so the handle is closed when the form closes. The Nothing
        ' arguments are never read.
        Disconnect_Click(Nothing, Nothing)

    End Sub

    'タイマー1のカウントクリア
    Private Sub btnClearTimer1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearTimer1.Click
        Dim ret As Integer

        'clear
        ret = TWB.TWB_TimerSetCnt(m_hDev, 1, 0)
        ' A failed clear is treated like a lost connection: the device is closed first, and then
        ' the error is shown.
        If ret <> 0 Then
            Disconnect_Click(Nothing, Nothing)
            MsgBox(GetErrMsg(ret), MsgBoxStyle.Critical)
            Exit Sub
        End If


    End Sub
    'タイマー2のカウントクリア
    Private Sub btnClearTimer2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearTimer2.Click
        Dim ret As Integer

        'clear
        ret = TWB.TWB_TimerSetCnt(m_hDev, 2, 0)
        If ret <> 0 Then
            Disconnect_Click(Nothing, Nothing)
            MsgBox(GetErrMsg(ret), MsgBoxStyle.Critical)
            Exit Sub
        End If

    End Sub
    'PC0,1のカウントクリア
    Private Sub btnClearPC01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearPC01.Click
        ' A single call clears both counters of the pair selected by PC0_PC1.
        Dim ret As Integer

        'clear
        ret = TWB.TWB_PCSetCnt(m_hDev, TWB.TWB_PC_BITS.PC0_PC1, 0)
        If ret <> 0 Then
            Disconnect_Click(Nothing, Nothing)
            MsgBox(GetErrMsg(ret), MsgBoxStyle.Critical)
            Exit Sub
        End If

    End Sub
    'PC2,3のカウントクリア
    Private Sub btnClearPC23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearPC23.Click
        Dim ret As Integer

        'clear
        ret = TWB.TWB_PCSetCnt(m_hDev, TWB.TWB_PC_BITS.PC2_PC3, 0)
        If ret <> 0 Then
            Disconnect_Click(Nothing, Nothing)
            MsgBox(GetErrMsg(ret), MsgBoxStyle.Critical)
            Exit Sub
        End If

    End Sub

    '各コントロールの使用可・不可を設定
    Private Sub UpdateControlEnable()
        ' Every counter button and mode radio button is enabled only while a device handle is
        ' held.
        If m_hDev <> IntPtr.Zero Then
            btnClearTimer1.Enabled = True
            btnClearTimer2.Enabled = True
            btnClearPC01.Enabled = True
            btnClearPC23.Enabled = True

            radT2Single.Enabled = True
            radT2Double.Enabled = True
            radPC01Single.Enabled = True
            radPC01Double.Enabled = True
            radPC23Single.Enabled = True
            radPC23Double.Enabled = True
        Else
            btnClearTimer1.Enabled = False
            btnClearTimer2.Enabled = False
            btnClearPC01.Enabled = False
            btnClearPC23.Enabled = False

            radT2Single.Enabled = False
            radT2Double.Enabled = False
            radPC01Single.Enabled = False
            radPC01Double.Enabled = False
            radPC23Single.Enabled = False
            radPC23Double.Enabled = False
        End If
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim ret As Integer
        ' This array has four elements, indexes 0 through 3. Its first element is passed so the
        ' read can fill in all four counts.
        Dim pcCnt(3) As Integer
        Dim timerCnt1 As UInt16
        ' Timer1 is read as unsigned and Timer2 as signed 16-bit, so only textTimer2 can show
        ' negative numbers.
        Dim timerCnt2 As Int16

        ' The tick does nothing until a device is connected.
        If m_hDev = IntPtr.Zero Then
            Exit Sub
        End If

        ' Any failed read throws to the one Catch below. The remaining reads are skipped, so
        ' fields already updated keep their new values.
        Try
            'カウンタレジスタの値を読み込む
            ret = TWB.TWB_PCReadCnt(m_hDev, TWB.TWB_PC_BITS.PC_ALL, pcCnt(0))
            If ret <> 0 Then
                Throw New ApplicationException(GetErrMsg(ret))
            End If
            textPC0.Text = pcCnt(0).ToString
            textPC1.Text = pcCnt(1).ToString
            textPC2.Text = pcCnt(2).ToString
            textPC3.Text = pcCnt(3).ToString

            '2相モード時のカウント値
            textPC01.Text = (pcCnt(0) + pcCnt(1)).ToString
            ' The pair sums are shown for two-phase use, but they are worked out on every tick
            ' whatever the current mode is.
            textPC23.Text = (pcCnt(2) + pcCnt(3)).ToString

            ret = TWB.TWB_TimerReadCnt(m_hDev, 1, timerCnt1)
            If ret <> 0 Then
                Throw New ApplicationException(GetErrMsg(ret))
            End If
            textTimer1.Text = timerCnt1.ToString

            ret = TWB.TWB_TimerReadCnt(m_hDev, 2, timerCnt2)
            If ret <> 0 Then
                Throw New ApplicationException(GetErrMsg(ret))
            End If
            textTimer2.Text = timerCnt2.ToString

        Catch ex As Exception
            ' Any exception in the reads disconnects the device and shows its message, not just
            ' the ApplicationException thrown above.
            Disconnect_Click(Nothing, Nothing)
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        End Try
    End Sub
    ''' <summary>
    ''' This handler is attached only to the single-phase button. It runs whenever that button is
    ''' checked or unchecked, and it decides the mode from radT2Double.
    ''' </summary>
    Private Sub radT2Single_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radT2Single.CheckedChanged
        Dim ret As Integer

        If m_hDev = IntPtr.Zero Then
            Exit Sub
        End If

        If radT2Double.Checked Then
            'Timer2は2相として使用します
            ret = TWB.TWB_TimerSetMode(m_hDev, 2, TWB.TWB_TIMER_MODE.COUNT_2PHASE)
            If ret <> 0 Then
                Disconnect_Click(Nothing, Nothing)
                MsgBox(GetErrMsg(ret), MsgBoxStyle.Critical)
                Exit Sub
            End If
            ' The mask limits the write to Timer2's two bits, so the other pairs' recorded modes
            ' are kept.
            ret = TWB.TWB_PortWrite(m_hDev, TWB.TWB_WPORT.USER_STATUS, T2_2PHASE, T2_MASK)
        Else
            'Timer2は単相として使用します
            ret = TWB.TWB_TimerSetMode(m_hDev, 2, TWB.TWB_TIMER_MODE.COUNT_RISE)
            If ret <> 0 Then
                Disconnect_Click(Nothing, Nothing)
                MsgBox(GetErrMsg(ret), MsgBoxStyle.Critical)
                Exit Sub
            End If
            ret = TWB.TWB_PortWrite(m_hDev, TWB.TWB_WPORT.USER_STATUS, T2_1PHASE, T2_MASK)
        End If

        'スタート
        If ret = 0 Then ret = TWB.TWB_TimerStart(m_hDev, TWB.TWB_TIMER_BITS.TIMER2)
        ' One ret carries both the status write and the restart of Timer2 after its mode change,
        ' so a failure in either one disconnects.
        If ret <> 0 Then
            Disconnect_Click(Nothing, Nothing)
            MsgBox(GetErrMsg(ret), MsgBoxStyle.Critical)
        End If

    End Sub

    ''' <summary>
    ''' The pattern is the same as for Timer2, but for PC0 and PC1, which use COUNT_2PHASE_E for
    ''' two-phase counting. The PC01 mask keeps the status write within bits 2–3.
    ''' </summary>
    Private Sub radPC01Single_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radPC01Single.CheckedChanged
        Dim ret As Integer

        If m_hDev = IntPtr.Zero Then
            Exit Sub
        End If

        If radPC01Double.Checked Then
            'PC0,PC1は2相として使用します
            ret = TWB.TWB_PCSetMode(m_hDev, TWB.TWB_PC_BITS.PC0_PC1, TWB.TWB_PC_MODE.COUNT_2PHASE_E)
            If ret <> 0 Then
                Disconnect_Click(Nothing, Nothing)
                MsgBox(GetErrMsg(ret), MsgBoxStyle.Critical)
                Exit Sub
            End If
            TWB.TWB_PortWrite(m_hDev, TWB.TWB_WPORT.USER_STATUS, PC01_2PHASE, PC01_MASK)
        Else
            'PC0,PC1は単相として使用します
            ret = TWB.TWB_PCSetMode(m_hDev, TWB.TWB_PC_BITS.PC0_PC1, TWB.TWB_PC_MODE.COUNT_SINGLE)
            If ret <> 0 Then
                Disconnect_Click(Nothing, Nothing)
                MsgBox(GetErrMsg(ret), MsgBoxStyle.Critical)
                Exit Sub
            End If
            TWB.TWB_PortWrite(m_hDev, TWB.TWB_WPORT.USER_STATUS, PC01_1PHASE, PC01_MASK)
        End If
    End Sub

    ''' <summary>
    ''' This is the same switch for PC2 and PC3, and the PC23 mask keeps the status write within
    ''' bits 4–5.
    ''' </summary>
    Private Sub radPC23Single_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radPC23Single.CheckedChanged
        Dim ret As Integer

        If m_hDev = IntPtr.Zero Then
            Exit Sub
        End If

        If radPC23Double.Checked Then
            'PC2,PC3は2相として使用します
            ret = TWB.TWB_PCSetMode(m_hDev, TWB.TWB_PC_BITS.PC2_PC3, TWB.TWB_PC_MODE.COUNT_2PHASE_E)
            If ret <> 0 Then
                Disconnect_Click(Nothing, Nothing)
                MsgBox(GetErrMsg(ret), MsgBoxStyle.Critical)
                Exit Sub
            End If
            TWB.TWB_PortWrite(m_hDev, TWB.TWB_WPORT.USER_STATUS, PC23_2PHASE, PC23_MASK)
        Else
            'PC2,PC3は単相として使用します
            ret = TWB.TWB_PCSetMode(m_hDev, TWB.TWB_PC_BITS.PC2_PC3, TWB.TWB_PC_MODE.COUNT_SINGLE)
            If ret <> 0 Then
                Disconnect_Click(Nothing, Nothing)
                MsgBox(GetErrMsg(ret), MsgBoxStyle.Critical)
                Exit Sub
            End If
            TWB.TWB_PortWrite(m_hDev, TWB.TWB_WPORT.USER_STATUS, PC23_1PHASE, PC23_MASK)
        End If
    End Sub

End Class
