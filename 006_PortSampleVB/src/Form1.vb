''' <summary>
''' Polls a device through the TWB calls on each timer tick, mirroring input ports into check boxes
''' and hex text boxes and driving output ports from check boxes. The handle field m_hDev is the
''' shared state: a connect handler fills it, the disconnect handler closes it and sets it back to
''' zero, and each handler checks it first, so connecting twice, disconnecting twice or polling
''' while disconnected does nothing. Each connect or disconnect toggles the connect buttons and the
''' disconnect button in opposite directions. A failing port call during a tick disconnects and then
''' reports the status code.
''' </summary>
Public Class Form1

    'デバイスのハンドル
    Dim m_hDev As System.IntPtr

    'デバイスに接続
    Private Sub Connect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Connect.Click
        ' A non-zero handle means a device is already open, and returning here keeps a second open
        ' from overwriting the handle that is held.
        If m_hDev <> System.IntPtr.Zero Then
            Exit Sub
        End If

        Dim number As Integer
        ' TryParse rejects non-numeric text such as "abc" before the range check runs, so number
        ' is only used once it has parsed.
        If Int32.TryParse(textNumber.Text, number) = False Then
            MsgBox("装置番号に数値を入力してください。", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' The device number must fit 0 to 65535; for example, 70000 parses but is rejected here.
        If number < 0 Or number > 65535 Then
            MsgBox("装置番号は0-65535の範囲で入力してください。", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' The handle is passed in so the call can fill it, and IF_ANY and LIST_UPDATE are combined
        ' with Or as flags. Success is judged only by whether m_hDev is non-zero afterwards, not
        ' by a return value.
        TWB.TWB_Open(m_hDev, Nothing, number, TWB.TWB_OPEN_OPT.IF_ANY Or TWB.TWB_OPEN_OPT.LIST_UPDATE)
        If m_hDev <> System.IntPtr.Zero Then
            ' Disabling both connect buttons and enabling Disconnect keeps the buttons in step
            ' with the handle.
            Connect.Enabled = False
            AddressConnect.Enabled = False
            Disconnect.Enabled = True
        Else
            MsgBox("デバイスに接続できません。", MsgBoxStyle.Critical)
        End If
    End Sub

    'デバイスにアドレスで接続
    Private Sub AddressConnect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddressConnect.Click
        If m_hDev <> System.IntPtr.Zero Then
            Exit Sub
        End If

        ' Opens by the address text exactly as typed, with no validation here. As in
        ' Connect_Click, a handle that is still zero afterwards is the only failure signal.
        TWB.TWB_OpenByAddress(m_hDev, textAddress.Text, TWB.TWB_OPEN_OPT.IF_ANY Or TWB.TWB_OPEN_OPT.LIST_UPDATE)
        If m_hDev <> System.IntPtr.Zero Then
            Connect.Enabled = False
            AddressConnect.Enabled = False
            Disconnect.Enabled = True
        Else
            MsgBox("デバイスに接続できません。", MsgBoxStyle.Critical)
        End If
    End Sub

    '切断処理
    Private Sub Disconnect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Disconnect.Click
        ' There is nothing to close when no handle is held, which also makes a repeated call from
        ' the timer error path harmless.
        If m_hDev = System.IntPtr.Zero Then
            Exit Sub
        End If

        TWB.TWB_Close(m_hDev)
        ' Resetting to zero after closing is what makes the timer stop touching the device, and it
        ' lets the connect buttons open a new one.
        m_hDev = System.IntPtr.Zero
        Connect.Enabled = True
        AddressConnect.Enabled = True
        Disconnect.Enabled = False
    End Sub


    ''' <summary>
    ''' Closes any open handle before closing the form, reusing the disconnect handler with Nothing
    ''' for sender and event arguments, since it reads neither.
    ''' </summary>
    Private Sub CloseBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If m_hDev <> System.IntPtr.Zero Then
            Disconnect_Click(Nothing, Nothing)
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Formats the status as eight uppercase hex digits with leading zeros; for example, 255 gives
    ''' 000000FF and -1 gives FFFFFFFF.
    ''' </summary>
    Private Function GetErrMsg(ByVal err As Integer) As String
        Return String.Format("エラーが発生しました。TW_STATUS = {0:X8}", err)
    End Function

    'タイマールーチン
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Ticks that arrive while disconnected, including those after an error has closed the
        ' handle, do nothing.
        If m_hDev = System.IntPtr.Zero Then
            Exit Sub
        End If

        Dim value As Byte
        Try
            'P1ポートを読み取り
            Dim ret As Integer = TWB.TWB_PortRead(m_hDev, TWB.TWB_RPORT.P1, value)
            ' Any non-zero status becomes an ApplicationException, so the single Catch below
            ' handles every port failure the same way. Ports later in the tick are then skipped,
            ' while earlier ones keep their updated display.
            If ret <> 0 Then
                Throw New ApplicationException(GetErrMsg(ret))
            End If
            ' Each bit of the byte maps to one check box, bit 0 to P10 up to bit 7 to P17; for
            ' example, a value of &H05 checks P10 and P12 and clears the rest.
            If (value And 1) <> 0 Then
                P10.Checked = True
            Else
                P10.Checked = False
            End If

            If (value And 2) <> 0 Then
                P11.Checked = True
            Else
                P11.Checked = False
            End If

            If (value And 4) <> 0 Then
                P12.Checked = True
            Else
                P12.Checked = False
            End If

            If (value And 8) <> 0 Then
                P13.Checked = True
            Else
                P13.Checked = False
            End If

            If (value And &H10) <> 0 Then
                P14.Checked = True
            Else
                P14.Checked = False
            End If

            If (value And &H20) <> 0 Then
                P15.Checked = True
            Else
                P15.Checked = False
            End If

            If (value And &H40) <> 0 Then
                P16.Checked = True
            Else
                P16.Checked = False
            End If

            If (value And &H80) <> 0 Then
                P17.Checked = True
            Else
                P17.Checked = False
            End If
            ' ToString("X") gives uppercase hex without padding, so &H05 shows as 5 and &HA3 as
            ' A3.
            textP1.Text = value.ToString("X")

            'P2ポートを読み取り
            ret = TWB.TWB_PortRead(m_hDev, TWB.TWB_RPORT.P2, value)
            If ret <> 0 Then
                Throw New ApplicationException(GetErrMsg(ret))
            End If
            ' Same bit-to-box mapping as P1, with bit 0 going to P20 through bit 7 going to P27.
            If (value And 1) <> 0 Then
                P20.Checked = True
            Else
                P20.Checked = False
            End If

            If (value And 2) <> 0 Then
                P21.Checked = True
            Else
                P21.Checked = False
            End If

            If (value And 4) <> 0 Then
                P22.Checked = True
            Else
                P22.Checked = False
            End If

            If (value And 8) <> 0 Then
                P23.Checked = True
            Else
                P23.Checked = False
            End If

            If (value And &H10) <> 0 Then
                P24.Checked = True
            Else
                P24.Checked = False
            End If

            If (value And &H20) <> 0 Then
                P25.Checked = True
            Else
                P25.Checked = False
            End If

            If (value And &H40) <> 0 Then
                P26.Checked = True
            Else
                P26.Checked = False
            End If

            If (value And &H80) <> 0 Then
                P27.Checked = True
            Else
                P27.Checked = False
            End If
            textP2.Text = value.ToString("X")

            'P5ポートを読み取り
            ret = TWB.TWB_PortRead(m_hDev, TWB.TWB_RPORT.P5, value)
            If ret <> 0 Then
                Throw New ApplicationException(GetErrMsg(ret))
            End If
            ' Only the low four bits have check boxes; for &H1F, P50 to P53 are checked while the
            ' text box below still shows the whole byte as 1F.
            If (value And 1) <> 0 Then
                P50.Checked = True
            Else
                P50.Checked = False
            End If

            If (value And 2) <> 0 Then
                P51.Checked = True
            Else
                P51.Checked = False
            End If

            If (value And 4) <> 0 Then
                P52.Checked = True
            Else
                P52.Checked = False
            End If

            If (value And 8) <> 0 Then
                P53.Checked = True
            Else
                P53.Checked = False
            End If
            textP5.Text = value.ToString("X")

            'P4ポートの出入力を読み取り
            If P4I.Checked Then
                ' In input mode the direction is set to 0 on every tick before reading, so
                ' switching the P4I option takes effect on the next tick without any other
                ' handler.
                ret = TWB.TWB_PortSetDir(m_hDev, TWB.TWB_RWPORT.P4, 0)
                If ret <> 0 Then
                    Throw New ApplicationException(GetErrMsg(ret))
                End If
                ret = TWB.TWB_PortRead(m_hDev, TWB.TWB_RPORT.P4, value)
                If ret <> 0 Then
                    Throw New ApplicationException(GetErrMsg(ret))
                End If
                ' Reading overwrites P40 to P47 each tick, so clicks on these boxes in input mode
                ' are replaced by the port state.
                If (value And 1) <> 0 Then
                    P40.Checked = True
                Else
                    P40.Checked = False
                End If

                If (value And 2) <> 0 Then
                    P41.Checked = True
                Else
                    P41.Checked = False
                End If

                If (value And 4) <> 0 Then
                    P42.Checked = True
                Else
                    P42.Checked = False
                End If

                If (value And 8) <> 0 Then
                    P43.Checked = True
                Else
                    P43.Checked = False
                End If

                If (value And &H10) <> 0 Then
                    P44.Checked = True
                Else
                    P44.Checked = False
                End If

                If (value And &H20) <> 0 Then
                    P45.Checked = True
                Else
                    P45.Checked = False
                End If

                If (value And &H40) <> 0 Then
                    P46.Checked = True
                Else
                    P46.Checked = False
                End If

                If (value And &H80) <> 0 Then
                    P47.Checked = True
                Else
                    P47.Checked = False
                End If
            Else
                ' In output mode the direction is set to &HFF, and the check boxes become the
                ' source of the byte instead of its display.
                ret = TWB.TWB_PortSetDir(m_hDev, TWB.TWB_RWPORT.P4, &HFF)
                If ret <> 0 Then
                    Throw New ApplicationException(GetErrMsg(ret))
                End If

                ' value still holds the P5 reading here, so it must be cleared before the Or steps
                ' build the output byte; for example, P40 and P47 checked give &H81.
                value = 0
                If P40.Checked Then
                    value = value Or &H1
                End If
                If P41.Checked Then
                    value = value Or &H2
                End If
                If P42.Checked Then
                    value = value Or &H4
                End If
                If P43.Checked Then
                    value = value Or &H8
                End If

                If P44.Checked Then
                    value = value Or &H10
                End If
                If P45.Checked Then
                    value = value Or &H20
                End If

                If P46.Checked Then
                    value = value Or &H40
                End If
                If P47.Checked Then
                    value = value Or &H80
                End If


                ' The byte is written with mask &HFF, and the text box below shows the written
                ' byte rather than a read-back.
                ret = TWB.TWB_PortWrite(m_hDev, TWB.TWB_WPORT.P4, value, &HFF)
                If ret <> 0 Then
                    Throw New ApplicationException(GetErrMsg(ret))
                End If
            End If
            ' After either branch, value holds the byte that was read or written, so this one line
            ' serves both modes.
            textP4.Text = value.ToString("X")

            'PAポートの出入力を読み取り
            If PAI.Checked Then
                ' PA follows the same pattern as P4, with the PAI option choosing between reading
                ' into PA0 to PA7 and writing from them.
                ret = TWB.TWB_PortSetDir(m_hDev, TWB.TWB_RWPORT.PA, 0)
                If ret <> 0 Then
                    Throw New ApplicationException(GetErrMsg(ret))
                End If
                ret = TWB.TWB_PortRead(m_hDev, TWB.TWB_RPORT.PA, value)
                If ret <> 0 Then
                    Throw New ApplicationException(GetErrMsg(ret))
                End If
                If (value And 1) <> 0 Then
                    PA0.Checked = True
                Else
                    PA0.Checked = False
                End If

                If (value And 2) <> 0 Then
                    PA1.Checked = True
                Else
                    PA1.Checked = False
                End If

                If (value And 4) <> 0 Then
                    PA2.Checked = True
                Else
                    PA2.Checked = False
                End If

                If (value And 8) <> 0 Then
                    PA3.Checked = True
                Else
                    PA3.Checked = False
                End If

                If (value And &H10) <> 0 Then
                    PA4.Checked = True
                Else
                    PA4.Checked = False
                End If

                If (value And &H20) <> 0 Then
                    PA5.Checked = True
                Else
                    PA5.Checked = False
                End If

                If (value And &H40) <> 0 Then
                    PA6.Checked = True
                Else
                    PA6.Checked = False
                End If

                If (value And &H80) <> 0 Then
                    PA7.Checked = True
                Else
                    PA7.Checked = False
                End If
            Else
                ret = TWB.TWB_PortSetDir(m_hDev, TWB.TWB_RWPORT.PA, &HFF)
                If ret <> 0 Then
                    Throw New ApplicationException(GetErrMsg(ret))
                End If

                ' Cleared again because value still holds the P4 byte; without this, P4 bits would
                ' leak into the PA output.
                value = 0
                If PA0.Checked Then
                    value = value Or &H1
                End If
                If PA1.Checked Then
                    value = value Or &H2
                End If
                If PA2.Checked Then
                    value = value Or &H4
                End If

                If PA3.Checked Then
                    value = value Or &H8
                End If
                If PA4.Checked Then
                    value = value Or &H10
                End If
                If PA5.Checked Then
                    value = value Or &H20
                End If
                If PA6.Checked Then
                    value = value Or &H40
                End If

                If PA7.Checked Then
                    value = value Or &H80
                End If

                ret = TWB.TWB_PortWrite(m_hDev, TWB.TWB_WPORT.PA, value, &HFF)
                If ret <> 0 Then
                    Throw New ApplicationException(GetErrMsg(ret))
                End If
            End If
            textPA.Text = value.ToString("X")

            '仮想出力ポートの設定
            value = 0
            ' POUT is only written, never read. value was reset just above and collects POUT0 to
            ' POUT7; for example, POUT1 and POUT2 checked give &H06.
            If POUT0.Checked Then
                value = value Or &H1
            End If
            If POUT1.Checked Then
                value = value Or &H2
            End If
            If POUT2.Checked Then
                value = value Or &H4
            End If
            If POUT3.Checked Then
                value = value Or &H8
            End If
            If POUT4.Checked Then
                value = value Or &H10
            End If
            If POUT5.Checked Then
                value = value Or &H20
            End If

            If POUT6.Checked Then
                value = value Or &H40
            End If
            If POUT7.Checked Then
                value = value Or &H80
            End If


            'チェックマークされたpマスク以外のビットは0を出力
            ret = TWB.TWB_PortWrite(m_hDev, TWB.TWB_WPORT.POUT, value, &HFF)
            If ret <> 0 Then
                Throw New ApplicationException(GetErrMsg(ret))
            End If
            ' Shows the byte that was written, not a value read back from the device.
            textPOUT.Text = value.ToString("X")

        Catch ex As ApplicationException
            ' Disconnecting before the message box matters: the box is modal, but timer ticks can
            ' still run while it is open, and with the handle already zero they return at the
            ' first check instead of failing again.
            Disconnect_Click(Nothing, Nothing)
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

End Class
