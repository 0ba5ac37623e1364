' Drives an LCD test-view device through the TWB library from a Windows form. A connect button
' opens the device by number or by address, downloads LcdTestView.atf found on the search path,
' runs user command 1 and reads back a two-byte error word; any failure closes the device again. A
' chosen 128×64 monochrome bitmap is repacked into m_bImageData, which user command 2 shows on the
' LCD, or which is written to flash after the device is reopened in flash-rewrite mode through the
' FlashMode dialog. m_hDev is the shared device handle, zero meaning closed, and UpdateControls
' sets the buttons from it; a non-empty textFileName marks m_bImageData as loaded.
Imports System.Runtime.InteropServices
Imports System.EnterpriseServices.Internal

Public Class Form1
    ''' <summary>
    ''' Device handle shared by every handler; IntPtr.Zero means no device is open, and
    ''' btnDisconnect_Click and UpdateControls rely on that.
    ''' </summary>
    Private m_hDev As IntPtr
    ''' <summary>
    ''' Declared with upper bound 1024, so it holds 1025 bytes, of which the first 1024 are sent.
    ''' Byte page*128+column holds eight vertical pixels of one column, bit n being pixel row
    ''' page*8+n.
    ''' </summary>
    Private m_bImageData(1024) As Byte

    ''' <summary>
    ''' Formats a status as eight hex digits, so 5 becomes TW_STATUS=00000005; device-side errors
    ''' arrive here already combined with TW_USER_ERR.
    ''' </summary>
    Private Function GetErrMsg(ByVal err As Integer) As String
        'エラーコード
        Return String.Format("TW_STATUS={0:X8}", err)
    End Function

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_hDev = IntPtr.Zero

        '編集ブロック選択コンボボックスに 「EB1」「EB2」「EB3」と追加します。
        comboEB.Items.Clear()
        For i As Integer = 0 To 2
            comboEB.Items.Add(String.Format("EB{0:D}", i + 1))
        Next
        ' Setting this fires comboEB_SelectedIndexChanged while comboArea is still empty, so the
        ' area list is filled and selected again below.
        comboEB.SelectedIndex = 0

        '編集エリア選択コンボボックスに 「EB1 - 1」…「EB1 - 4」を追加します。
        comboArea.Items.Clear()
        For i As Integer = 0 To 3
            comboArea.Items.Add(String.Format("EB1 - {0:D}", i + 1))
        Next
        comboArea.SelectedIndex = 0
    End Sub

    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        ' A second connect is ignored while a device is already open.
        If m_hDev <> IntPtr.Zero Then Return    'デバイスは開いている

        Dim number As Integer
        If Not Integer.TryParse(textNumber.Text, number) Then
            MsgBox("装置番号に数値を入力してください。", MsgBoxStyle.Critical)
            Return
        End If
        ' The number must fit in 16 bits, 0 to 65535; other values are rejected before any device
        ' call.
        If number < 0 Or number > 65535 Then
            MsgBox("装置番号は0-65535の範囲で入力してください。", MsgBoxStyle.Critical)
            Return
        End If

        'デバイスのオープン
        '装置番号(0-65535)を指定してデバイスをオープンします。
        TWB.TWB_Open(m_hDev, Nothing, number, TWB.TWB_OPEN_OPT.TWB_OPEN_SINGLE Or TWB.TWB_OPEN_OPT.TWB_OPEN_NOSETPTR)

        'デバイスがあればデバイスは開かれている
        If m_hDev = IntPtr.Zero Then
            'デバイス無し
            MsgBox("デバイスが見つかりませんでした。", MsgBoxStyle.Critical)
            Return
        End If

        'ATFファイルの検索
        Dim atfFile As New String("\"c, 256)
        ' SearchPath fills atfFile, a 256-character buffer, with the path of LcdTestView.atf; a
        ' zero result means not found, and the device just opened is closed again before
        ' returning.
        If GenerateMetadata.SearchPath(Nothing, "LcdTestView.atf", Nothing, 256, atfFile, Nothing) = 0 Then
            'ATFファイルが見つかりませんでした。
            btnDisconnect_Click(Nothing, Nothing)
            MsgBox("ATFファイルが見つかりませんでした。")
            Return
        End If

        ' Each step must return 0; a nonzero status is thrown so the one Catch closes the device
        ' and reports it. The file is downloaded before user command 1 runs, and the error word is
        ' read right after the command. On success the file name is cleared, so an image must be
        ' chosen again.
        Try
            Dim ret As Integer
            Dim readSize As UInteger

            'ATFファイルをダウンロードする
            ret = TWB.TWB_ATFDownload(m_hDev, atfFile, Nothing)
            If ret <> 0 Then Throw New ApplicationException(GetErrMsg(ret))

            'ユーザーコマンド1を実行する
            ret = TWB.TWB_ATFUserCommand(m_hDev, 1, 0, 0, Nothing, 0)
            If ret <> 0 Then Throw New ApplicationException(GetErrMsg(ret))

            'エラー情報の読み込み
            Dim err As UShort
            ' Reads the two-byte result of the user command; a nonzero device error is ORed with
            ' TW_USER_ERR so its message differs from a library status.
            ret = TWB.TWB_Read(m_hDev, err, 2, readSize)
            If ret <> 0 Then Throw New ApplicationException(GetErrMsg(ret))
            If (err <> 0) Then Throw New ApplicationException(GetErrMsg(TWB.TW_USER_ERR Or err))

            'ATFファイルのダウンロードが完了
            textFileName.Text = ""
            '操作ボタンの有効/無効を切り替える
            UpdateControls()

        Catch ex As Exception
            ' Closing here also resets the buttons through UpdateControls, returning the form to
            ' the disconnected state.
            btnDisconnect_Click(Nothing, Nothing)
            MsgBox(String.Format("ATFファイルのダウンロードに失敗しました。{0}", ex.Message), MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub btnAddressConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddressConnect.Click
        ' Same sequence as btnConnect_Click, but the device is opened by the address or serial
        ' number typed in textAddress.
        If m_hDev <> IntPtr.Zero Then Return    'デバイスは開いている

        'デバイスのオープン
        'アドレスもしくはシリアルナンバーを指定してデバイスをオープンします。
        TWB.TWB_OpenByAddress(m_hDev, textAddress.Text, TWB.TWB_OPEN_OPT.TWB_OPEN_SINGLE Or TWB.TWB_OPEN_OPT.TWB_OPEN_NOSETPTR)
        'デバイスがあればデバイスは開かれている
        If m_hDev = IntPtr.Zero Then
            'デバイス無し
            MsgBox("デバイスが見つかりませんでした。")
            Return
        End If

        'ATFファイルの検索
        Dim atfFile As New String("\"c, 256)
        If GenerateMetadata.SearchPath(Nothing, "LcdTestView.atf", Nothing, 256, atfFile, Nothing) = 0 Then
            'ATFファイルが見つかりませんでした。
            btnDisconnect_Click(Nothing, Nothing)
            MsgBox("ATFファイルが見つかりませんでした。")
            Return
        End If

        Try
            Dim ret As Integer
            Dim readSize As UInteger

            'ATFファイルをダウンロードする
            ret = TWB.TWB_ATFDownload(m_hDev, atfFile, Nothing)
            If ret <> 0 Then Throw New ApplicationException(GetErrMsg(ret))

            'ユーザーコマンド1を実行する
            ret = TWB.TWB_ATFUserCommand(m_hDev, 1, 0, 0, Nothing, 0)
            If ret <> 0 Then Throw New ApplicationException(GetErrMsg(ret))

            'エラー情報の読み込み
            Dim err As UShort
            ret = TWB.TWB_Read(m_hDev, err, 2, readSize)
            If ret <> 0 Then Throw New ApplicationException(GetErrMsg(ret))
            If (err <> 0) Then Throw New ApplicationException(GetErrMsg(TWB.TW_USER_ERR Or err))

            'ATFファイルのダウンロードが完了
            textFileName.Text = ""
            '操作ボタンの有効/無効を切り替える
            UpdateControls()

        Catch ex As Exception
            btnDisconnect_Click(Nothing, Nothing)
            MsgBox(String.Format("ATFファイルのダウンロードに失敗しました。{0}", ex.Message), MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub btnDisconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisconnect.Click
        ' Returns at once when already closed, so error paths and FormClosing can call it in any
        ' state.
        If m_hDev = IntPtr.Zero Then Return 'デバイスは閉じられている

        'デバイスのクローズ
        TWB.TWB_Close(m_hDev)
        ' Reset after closing so every later check sees the device as closed.
        m_hDev = IntPtr.Zero
        '操作ボタンの有効/無効を切り替える
        UpdateControls()
    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '終了処理
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes any open device before the form goes away.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        '終了処理
        btnDisconnect_Click(Nothing, Nothing)
    End Sub

    Private Sub btnReference_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReference.Click
        'ビットマップファイル選択ダイアログを開く
        Dim dlg As New OpenFileDialog
        dlg.Filter = "ビットマップファイル (*.bmp)|*.bmp"
        If dlg.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Return
        End If

        'ビットマップファイル選択
        textFileName.Text = ""

        ' Any failure below leaves textFileName empty, which btnTestView_Click and btnWrite_Click
        ' read as no image loaded.
        Dim bmp As Bitmap
        Try
            bmp = New Bitmap(dlg.FileName)
        Catch ex As Exception
            MsgBox("ビットマップファイルを開けませんでした。", MsgBoxStyle.Critical)
            Return
        End Try
        ' Only a 128×64 image fills the 1024 bytes sent to the device (128×64÷8).
        If bmp.Width <> 128 Or bmp.Height <> 64 Then
            'サイズが異なっていたらエラーにする
            MsgBox("選択されたビットマップファイルの画像サイズは128×64ドットではありません。")
            bmp.Dispose()
            Return
        End If
        ' One bit per pixel is required, which the repacking below assumes when reading eight
        ' pixels per byte.
        If bmp.PixelFormat <> Imaging.PixelFormat.Format1bppIndexed Then
            'ピクセルフォーマットが1ビットではなかったらエラーにする
            MsgBox("選択されたビットマップファイルはモノクロではありません。")
            bmp.Dispose()
            Return
        End If

        'ビットマップ画像の読み込み
        textFileName.Text = dlg.FileName
        textFileName.Select(textFileName.Text.Length, 0)

        'Lcdドットマトリックスデータのビューエリア初期化
        Dim i As Integer
        ' Runs over all 1025 bytes of the buffer.
        For i = 0 To 1024
            m_bImageData(i) = &HFF
        Next

        Dim bitmapRect As New Rectangle(0, 0, bmp.Width, bmp.Height)
        Dim bmpLockData As Imaging.BitmapData = bmp.LockBits(bitmapRect, Imaging.ImageLockMode.ReadWrite, Imaging.PixelFormat.Format1bppIndexed)
        Dim buff As Byte()
        Dim buffSize As Integer
        ' 128×64\8 = 1024; each bitmap row is 16 bytes, so the copy takes the rows in order with
        ' no gap.
        buffSize = bmp.Width * bmp.Height \ 8
        ' ReDim gives 1025 elements; only 1024 are copied into it.
        ReDim buff(buffSize)
        Marshal.Copy(bmpLockData.Scan0, buff, 0, buffSize)

        'ロックしたBitmapデータは、Marshal.copyでコピーしたメモリに変換します。
        Dim bmpIndex As Integer
        Dim byteIndex As Integer
        Dim bit As Integer
        Dim b As Byte
        Dim bitCnt As Integer
        Dim pix As Integer
        bmpIndex = 0
        ' Walks 8 pages of 8 pixel rows; each page spans 8×16 = 128 source bytes, which is why
        ' bmpIndex advances by bmp.Width.
        For i = 0 To (bmp.Height \ 8) - 1
            byteIndex = 0
            ' For column j the source byte is j\8 within the row and the pixel is bit 7-(j And 7),
            ' most significant first; bitCnt picks row bitCnt of the page at offset bitCnt*16.
            ' Example: pixel x=10, y=19 is page 2, bitCnt 3, source byte 2*128+1+48 = 305 bit 5,
            ' and lands in m_bImageData(266) bit 3.
            For j As Integer = 0 To bmp.Width - 1
                b = 0
                bitCnt = 0
                pix = 0
                Do While (bitCnt <= 7)
                    pix = buff(bmpIndex + byteIndex + (bitCnt * 16))
                    bit = 7 - (j And 7)
                    ' A pixel with palette index 1 sets bit bitCnt of b; index 0 leaves it clear.
                    If (((pix >> (bit And 7)) And 1) = 1) Then
                        'Lcdドットマトリックスデータのビューエリアにデータを格納
                        b += &H1 << bitCnt
                    End If
                    bitCnt += 1
                Loop
                m_bImageData(i * 128 + j) = b
                ' Prepares byteIndex for the next column; with j+1 it becomes 1 exactly when
                ' column 8 starts.
                byteIndex = (j + 1) \ 8
            Next
            bmpIndex += bmp.Width
        Next
        '最後の4バイトのD7を0にする。
        For i = 4 To 1 Step -1
            ' buffSize-4 to buffSize-1 are bytes 1020 to 1023, so bit 7, pixel row 63, is cleared
            ' for columns 124 to 127.
            m_bImageData(buffSize - i) = m_bImageData(buffSize - i) And &H7F
        Next

        'ビットマップのロック解除
        bmp.UnlockBits(bmpLockData)
        bmp.Dispose()

    End Sub

    Private Sub btnTestView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestView.Click
        ' An empty file name means no image; the picker is offered, and if it still yields nothing
        ' no data is sent.
        If textFileName.Text.Length = 0 Then
            btnReference_Click(Nothing, Nothing)
            If textFileName.Text.Length = 0 Then
                Return
            End If
        End If

        ' User command 2 sends the first 1024 bytes of m_bImageData, then the two-byte error word
        ' is read as after command 1; any failure closes the device.
        Try
            Dim ret As Integer
            Dim readSize As UInteger

            '画像データをデバイスに転送してLCDにテスト表示する
            ret = TWB.TWB_ATFUserCommand(m_hDev, 2, 0, 0, m_bImageData, 1024)
            If ret <> 0 Then Throw New ApplicationException(GetErrMsg(ret))

            'エラー情報の読み込み
            Dim err As UShort
            ret = TWB.TWB_Read(m_hDev, err, 2, readSize)
            If ret <> 0 Then Throw New ApplicationException(GetErrMsg(ret))
            If (err <> 0) Then Throw New ApplicationException(GetErrMsg(TWB.TW_USER_ERR Or err))
        Catch ex As Exception
            btnDisconnect_Click(Nothing, Nothing)
            MsgBox(String.Format("画像データの転送に失敗しました。{0}", ex.Message), MsgBoxStyle.Critical)
            Return
        End Try
    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        ' The FlashMode dialog supplies the handle for the device restarted in flash-rewrite mode.
        Dim dlg As New FlashMode()
        If m_hDev = IntPtr.Zero Then Return

        If textFileName.Text.Length = 0 Then
            ' Without an image, the test view path picks a file and shows it first, so the data
            ' written has been displayed on the LCD.
            btnTestView_Click(Nothing, Nothing)
            If textFileName.Text.Length = 0 Then
                Return
            End If
        End If

        'デバイスをフラッシュ書換えモードに切り替えます。
        btnDisconnect_Click(Nothing, Nothing)
        ' The normal connection is closed first; if the dialog is cancelled the method returns
        ' with no device open.
        MsgBox("デバイスをフラッシュ書換えモードで起動してください。", MsgBoxStyle.Information)
        If dlg.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Return
        End If
        m_hDev = dlg.m_hDev

        'フラッシュメモリへの書き込み
        Dim selEB As Integer    'ユーザ書き込み選択
        Dim selArea As Integer  'ユーザ書き込み選択エリア
        Dim blkAddr As UInt32   'フラッシュメモリの書き込み番地
        Dim ret As Integer
        selEB = comboEB.SelectedIndex + 1       '編集ブロックの取得
        selArea = comboArea.SelectedIndex * 1024 '編集エリアの取得
        ' EB2 with area 3 gives selEB 2 and selArea 2048, so blkAddr = 2*4096+2048 = 10240; each
        ' EB spans 4096 bytes of four 1024-byte areas, EB1 starting at 4096.
        blkAddr = selEB * 1024 * 4 + selArea    'フラッシュメモリのアドレスにする
        '書き込む
        ret = TWB.TWB_FlashWrite(m_hDev, blkAddr, m_bImageData, 1024)
        ' Either way the flash-mode handle is closed afterward.
        If ret <> 0 Then
            '書き込み失敗
            MsgBox(String.Format("書き込みに失敗しました。{0}", GetErrMsg(ret)), MsgBoxStyle.Critical)
        Else
            '書き込み成功
            MsgBox("正常に終了しました。", MsgBoxStyle.Information)
        End If

        'デバイスを切断します。
        btnDisconnect_Click(Nothing, Nothing)
    End Sub

    Private Sub btnErase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnErase.Click
        Dim dlg As New FlashMode()
        If m_hDev = IntPtr.Zero Then Return

        Dim selEB As Integer    '消去EBブロック

        selEB = comboEB.SelectedIndex + 1   '消去EBブロックの取得
        ' DefaultButton2 makes No the default, so pressing Enter cancels the erase.
        If MsgBox(String.Format("EB{0:D} を消去します。よろしいですか？", selEB), MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
            Return
        End If

        'デバイスをフラッシュ書換えモードに切り替えます。
        btnDisconnect_Click(Nothing, Nothing)
        MsgBox("デバイスをフラッシュ書換えモードで起動してください。", MsgBoxStyle.Information)
        If dlg.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Return
        End If
        m_hDev = dlg.m_hDev

        'フラッシュメモリの消去
        Dim ret As Integer
        ' Erases by block number selEB, 1 to 3, not by address.
        ret = TWB.TWB_FlashEraseBlk(m_hDev, selEB)
        If ret <> 0 Then
            '消去失敗
            MsgBox(String.Format("消去に失敗しました。{0}", GetErrMsg(ret)), MsgBoxStyle.Critical)
        Else
            '消去正常
            MsgBox("正常に終了しました。", MsgBoxStyle.Information)
        End If

        'デバイスを切断します。
        btnDisconnect_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Renames the four area entries for the chosen EB and keeps the same area index; during
    ''' Form1_Load that index is -1 until Load selects one.
    ''' </summary>
    Private Sub comboEB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboEB.SelectedIndexChanged
        Dim eb As Integer
        eb = comboEB.SelectedIndex + 1  '選択されているブロック番号
        Dim index As Integer
        index = comboArea.SelectedIndex

        comboArea.Items.Clear()
        For i As Integer = 0 To 3
            comboArea.Items.Add(String.Format("EB{0} - {1}", eb, i + 1))
        Next

        comboArea.SelectedIndex = index
    End Sub

    Private Sub UpdateControls()
        ' Connect buttons are available only while closed, and every device operation only while
        ' open.
        If (m_hDev = IntPtr.Zero) Then
            btnConnect.Enabled = True
            btnAddressConnect.Enabled = True
            btnDisconnect.Enabled = False
            btnReference.Enabled = False
            btnTestView.Enabled = False
            btnWrite.Enabled = False
            btnErase.Enabled = False
        Else
            btnConnect.Enabled = False
            btnAddressConnect.Enabled = False
            btnDisconnect.Enabled = True
            btnReference.Enabled = True
            btnTestView.Enabled = True
            btnWrite.Enabled = True
            btnErase.Enabled = True
        End If
    End Sub
End Class
