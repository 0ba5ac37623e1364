''' <summary>
''' A Windows Forms panel that opens a TWB device by number or by address and then drives it from a
''' timer. The device handle in m_hDev is the only connection state: zero means disconnected, and
''' each handler checks it first. After a handle opens, Initialize reads DA0 and DA1 so the
''' trackbars start at the device's current outputs, and if that fails the handle is closed again.
''' Each Timer1 tick writes the trackbar values to DA0 and DA1 and reads AD0 to AD3 into text boxes
''' and progress bars. Closing the form, or any error during a tick, goes through Disconnect_Click.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' IntPtr.Zero means no connection; the connect handlers return early while it is nonzero, and
    ''' Disconnect does so while it is zero.
    ''' </summary>
    Private m_hDev As IntPtr

    Private Sub Connect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Connect.Click
        If (m_hDev <> IntPtr.Zero) Then Return
        Dim num As Integer
        If (Int32.TryParse(textNumber.Text, num) = False) Then
            MsgBox("装置番号に数値を入力してください。", MsgBoxStyle.Critical)
            Return
        End If
        ' A value such as 70000 parses as an Integer but is rejected here, before TWB_Open is
        ' called.
        If (num < 0 Or num > 65535) Then
            MsgBox("装置番号は0-65535の範囲で入力してください。", MsgBoxStyle.Critical)
            Return
        End If
        ' TWB_Open fills m_hDev by reference, and its return value is ignored; success is judged
        ' only by whether the handle is nonzero afterwards.
        TWB.TWB_Open(m_hDev, Nothing, num, TWB.TWB_OPEN_OPT.IF_ANY Or TWB.TWB_OPEN_OPT.LIST_UPDATE)

        If (m_hDev <> IntPtr.Zero) Then
            ' 正常に接続できた場合は接続を有効にする
            Dim err As Integer = Initialize()
            ' Closing and zeroing the handle on failure puts the form back in the disconnected
            ' state, so a retry is possible.
            If (err <> 0) Then
                TWB.TWB_Close(m_hDev)
                m_hDev = IntPtr.Zero
                MsgBox(GetErrMsg(err), MsgBoxStyle.Critical)
                Return
            End If

            Connect.Enabled = False
            AddressConnect.Enabled = False
            Disconnect.Enabled = True
        Else
            MsgBox("デバイスに接続できません。", MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub AddressConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddressConnect.Click
        If (m_hDev <> IntPtr.Zero) Then Return
        ' Follows the same flow as Connect_Click, but opens the device from the address text, with
        ' no range check.
        TWB.TWB_OpenByAddress(m_hDev, textAddress.Text, TWB.TWB_OPEN_OPT.IF_ANY Or TWB.TWB_OPEN_OPT.LIST_UPDATE)

        If (m_hDev <> IntPtr.Zero) Then
            ' 正常に接続できた場合は接続を有効にする
            Dim err As Integer = Initialize()
            If (err <> 0) Then
                TWB.TWB_Close(m_hDev)
                m_hDev = IntPtr.Zero
                MsgBox(GetErrMsg(err), MsgBoxStyle.Critical)
                Return
            End If

            Connect.Enabled = False
            AddressConnect.Enabled = False
            Disconnect.Enabled = True
        Else
            MsgBox("デバイスに接続できません。", MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub Disconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Disconnect.Click
        ' This guard lets FormClosing and the timer's error path call this safely when already
        ' disconnected.
        If (m_hDev = IntPtr.Zero) Then Return
        TWB.TWB_Close(m_hDev)
        m_hDev = IntPtr.Zero

        Connect.Enabled = True
        AddressConnect.Enabled = True
        Disconnect.Enabled = False
    End Sub

    Private Sub CloseBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Function GetErrMsg(ByVal err As Integer) As String
        ' X8 gives eight hex digits, so a status of 255 appears as 000000FF.
        Return String.Format("エラーが発生しました。TW_STATUS = {0:X8}", err)
    End Function

    Private Sub Form1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Disconnect_Click(Nothing, Nothing)
    End Sub

    Private Function Initialize() As Integer
        ' Returns 1 as its own code when there is no handle, not a device status.
        If (m_hDev = IntPtr.Zero) Then
            Return 1
        End If

        Dim err As Integer
        Dim data As Byte

        'DA0,DA1 の内部変数と表示を現在の値に同期させる
        err = TWB.TWB_PortRead(m_hDev, TWB.TWB_RPORT.DA0, data)
        If (err <> 0) Then
            Return err
        End If
        trackDA0.Value = data

        err = TWB.TWB_PortRead(m_hDev, TWB.TWB_RPORT.DA1, data)
        If (err <> 0) Then
            Return err
        End If
        trackDA1.Value = data
        Return 0
    End Function

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' アナログ出力の電圧値を更新
        textDA0.Text = (trackDA0.Value * 5 / 256).ToString("0.00")
        textDA1.Text = (trackDA1.Value * 5 / 256).ToString("0.00")

        If (m_hDev = IntPtr.Zero) Then Return
        Dim data As Integer
        Dim err As Integer
        Dim voltage_V As Double
        Dim resistance As Double
        Dim temperature As Double
        Try
            err = TWB.TWB_PortWrite(m_hDev, TWB.TWB_WPORT.DA0, CType(trackDA0.Value, Byte), &HFF)
            If (err <> 0) Then
                Throw New ApplicationException(GetErrMsg(err))
            End If

            err = TWB.TWB_PortWrite(m_hDev, TWB.TWB_WPORT.DA1, CType(trackDA1.Value, Byte), &HFF)
            If (err <> 0) Then
                Throw New ApplicationException(GetErrMsg(err))
            End If

            'アナログ入力の表示更新。まず、AD0の値を読み、画面に表示
            err = TWB.TWB_ADRead(m_hDev, 0, data)
            If (err <> 0) Then
                Throw New ApplicationException(GetErrMsg(err))
            End If
            textAD0.Text = TWB.TWB_An16ToVolt(data, 0).ToString("0.00")
            'プログレスバーの表示はADCの16bitデータをプログレスバーの範囲に制限するため6bit右シフト
            data >>= 6
            ' For example, the top code 65535 shifted right by 6 gives 1023.
            prgrAD0.Value = data

            'AD1についても同様
            err = TWB.TWB_ADRead(m_hDev, 1, data)
            If (err <> 0) Then
                Throw New ApplicationException(GetErrMsg(err))
            End If
            textAD1.Text = TWB.TWB_An16ToVolt(data, 0).ToString("0.00")
            data >>= 6
            prgrAD1.Value = data

            'AD2については電圧から照度を求めるため計算式を適用する
            err = TWB.TWB_ADRead(m_hDev, 2, data)
            If (err <> 0) Then
                Throw New ApplicationException(GetErrMsg(err))
            End If
            ' Divides the voltage by 0.0026, so 0.26 V shows as 100.00.
            voltage_V = TWB.TWB_An16ToVolt(data, 0) / 0.0026
            textAD2.Text = voltage_V.ToString("0.00")
            data >>= 6
            prgrAD2.Value = data

            'AD3に接続されているのは温度センサであり、電圧値は温度を表さないため、ユーティリティ関数で温度に変換するが、変換では抵抗値を使用するため電圧値から事前に抵抗値に変換しておく
            err = TWB.TWB_ADRead(m_hDev, 3, data)
            If (err <> 0) Then
                Throw New ApplicationException(GetErrMsg(err))
            End If
            voltage_V = TWB.TWB_An16ToVolt(data, 0)
            ' Treats the input as a divider between a 10000-ohm resistor and 5 V, so 2.5 V gives
            ' 10000 ohms. Because this is Double arithmetic, exactly 5 V gives Infinity rather
            ' than an exception.
            resistance = voltage_V * 10000 / (5 - voltage_V)
            temperature = SMTC.SMTC_ThermFromResist(resistance)
            'サーミスタが異常に高い温度と判定された場合（サーミスタが剥き出しの場合などに生じる）は「Err」と表示するようにする
            If (temperature = -1) Then
                textAD3.Text = "Err"
            Else
                textAD3.Text = temperature.ToString("0.00")
            End If
            data >>= 6
            prgrAD3.Value = data
        Catch ex As Exception
            ' Disconnecting before the message box zeroes m_hDev, so later ticks stop device
            ' access and only refresh the DA labels.
            Disconnect_Click(Nothing, Nothing)
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub 'Timer1_Tick
End Class
