''' <summary>
''' フラッシュモードデバイスへ再接続　フォーム
''' </summary>
''' <remarks>フラッシュモードのデバイスの場合、ファームのダウンロードのみが可能であり
''' 通常の操作は行えません。フラッシュモードとなった場合、一旦デバイスから切断する必要があります。
''' このダイアログボックスは切断された後、再接続を行う際に使用します。
''' 接続できたら切断する際またはプログラム終了時にTWBCloseを呼ぶかまたはプログラムをこのまま終了してください。
''' TWBCloseを呼んでいただければ速やかにデバイスへの操作リクエストをキャンセルいたしますが、
''' プログラムをこのまま終了した場合、デバイスへ送信したリクエストのレスポンスを待ち続けます。</remarks>
Public Class FlashMode

    ''' <summary>
    ''' Public handle written by both reconnect handlers. It is zero until a connection succeeds,
    ''' and success closes the dialog with OK.
    ''' </summary>
    Public m_hDev As IntPtr
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' Starting at zero means the zero checks after each open attempt treat a failed open as
        ' not connected.
        m_hDev = IntPtr.Zero

    End Sub
    ''' <summary>
    ''' 番号接続で再接続ボタンが押された時の処理
    ''' </summary>
    Private Sub btnReconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReconnect.Click
        '番号入力をチェック
        Dim devNumber As Integer
        ' TryParse rejects text that is not a whole number or does not fit Int32, so the range
        ' check below only sees valid integers.
        If Integer.TryParse(textNumber.Text, devNumber) = False Then
            'Int32型への変換に失敗
            MsgBox("装置番号に数値を入力してください。", MsgBoxStyle.Critical)
            Return
        End If
        ' Accepts 0 through 65535 inclusive. For example, 65535 passes, while -1 and 70000 are
        ' refused and the dialog stays open.
        If devNumber < 0 Or devNumber > 65535 Then
            '0 - 65535の範囲でなければ
            MsgBox("装置番号は0-65535の範囲で入力してください。", MsgBoxStyle.Critical)
            Return
        End If
        'デバイスへの接続
        TWB.TWB_Open(m_hDev, Nothing, devNumber, TWB.TWB_OPEN_OPT.TWB_DO_NOT_RESET)
        ' Success is judged only by whether the handle was filled in. On failure the dialog stays
        ' open so the user can retry.
        If m_hDev = IntPtr.Zero Then
            'デバイスに接続できなければ終了
            MsgBox("デバイスに接続できません。", MsgBoxStyle.Critical)
            Return
        End If
        'デバイスへ接続できた
        'ダイアログボックスの閉じるボタンのイベントハンドラにいったん制御を渡し
        'すぐにダイアログをClose出来るようにする
        DialogResult = Windows.Forms.DialogResult.OK
        'ダイアログボックスを閉じる
        Me.Close()
    End Sub

    ''' <summary>
    ''' アドレス/USBシリアルによる再接続ボタンが押された時の処理
    ''' </summary>
    Private Sub btnAddressReconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddressReconnect.Click
        'アドレス/USBシリアルでデバイスへ再接続
        TWB.TWB_OpenByAddress(m_hDev, textAddress.Text, TWB.TWB_OPEN_OPT.TWB_DO_NOT_RESET)
        ' The address text is passed as typed, with no format check, and failure is judged by the
        ' handle as in the number path.
        If m_hDev = IntPtr.Zero Then
            'デバイスに接続できなければ終了
            MsgBox("デバイスに接続できません。", MsgBoxStyle.Critical)
            Return
        End If
        'デバイスへ接続できた
        'ダイアログボックスの閉じるボタンのイベントハンドラにいったん制御を渡し
        'すぐにダイアログをClose出来るようにする
        DialogResult = Windows.Forms.DialogResult.OK
        'ダイアログボックスを閉じる
        Me.Close()
    End Sub

    ''' <summary>
    ''' 終了ボタンが押された時の処理
    ''' </summary>
    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        'ダイアログボックスの閉じるボタンのイベントハンドラにいったん制御を渡し
        'すぐにDialogResultがCancelになるようにする
        DialogResult = Windows.Forms.DialogResult.Cancel
        'ダイアログボックスを閉じる
        Me.Close()
    End Sub
End Class
