''' <summary>
''' Tests LCDTestViewSampleVB.Form1 and its FlashMode dialog against a simulated board. The form
''' downloads LcdTestView.atf when it connects, sends 128×64 monochrome bitmaps to the board in page
''' order, and writes or erases flash. Each flash step asks the user to restart the board in flash
''' mode and reconnect through FlashMode. Ui.Run answers each message box and dialog in turn: the
''' file chooser, OK on the prompt, and Reconnect for FlashMode.
''' </summary>
Public Class LCDTestViewSampleVBTests
    Private Const FlashModePrompt As String = "デバイスをフラッシュ書換えモードで起動してください。"
    Private Const Done As String = "正常に終了しました。"

    ''' <summary>
    ''' Used to send an extra command on the form's own handle, so that the board's next reply is a
    ''' failure.
    ''' </summary>
    Private Declare Function TWB_ATFUserCommand Lib "TWB.dll" (ByVal hDev As IntPtr, ByVal command As Short, ByVal param1 As Integer, ByVal param2 As Integer, ByVal data As Byte(), ByVal n As Integer) As Integer

    ''' <summary>A 1-bit BMP, white but for one black pixel at (10, 19), or of another size.</summary>
    Private Shared Function Monochrome(ByVal board As Board, Optional ByVal width As Integer = 128, Optional ByVal height As Integer = 64) As String
        ' A 1-bit BMP row is padded to a multiple of 32 bits, so a width of 128 gives 16 bytes per
        ' row.
        Dim stride As Integer = ((width + 31) \ 32) * 4
        ' 62 header bytes are 14 for the file header, 40 for the info header and 8 for the
        ' two-colour palette.
        Dim bmp(62 + stride * height - 1) As Byte
        bmp(0) = AscW("B"c)
        bmp(1) = AscW("M"c)
        BitConverter.GetBytes(bmp.Length).CopyTo(bmp, 2)
        BitConverter.GetBytes(62).CopyTo(bmp, 10)
        BitConverter.GetBytes(40).CopyTo(bmp, 14)
        BitConverter.GetBytes(width).CopyTo(bmp, 18)
        BitConverter.GetBytes(height).CopyTo(bmp, 22)
        ' The plane count at offset 26 and the bits per pixel at offset 28 are both 1.
        bmp(26) = 1
        bmp(28) = 1
        ' Palette entry 0 (bytes 54 to 57) stays zero, which is black. Entry 1 is FF FF FF with
        ' its fourth byte left 0, and every pixel byte from 62 on is FF, so every pixel starts
        ' white.
        For i As Integer = 58 To bmp.Length - 1     ' palette: 0 black, 1 white; all pixels white
            If i <> 61 Then bmp(i) = &HFF
        Next
        ' Row 19 from the top is stored row 64 − 1 − 19 = 44. Byte 1 of the row covers x = 8 to
        ' 15, most significant bit first, and &HDF clears bit 5, which is x = 10.
        bmp(62 + (height - 1 - 19) * stride + 1) = &HDF  ' rows are stored bottom-up
        Dim imagePath As String = Path.Combine(board.Dir, String.Format("image{0}x{1}.bmp", width, height))
        File.WriteAllBytes(imagePath, bmp)
        Return imagePath
    End Function

    Private Shared Function Address(ByVal board As Board) As String
        ' For board number 100 this gives 10.0.1.100.
        Return "10.0.1." & (board.Number Mod 256)
    End Function

    ''' <summary>
    ''' The answer for the FlashMode dialog: it reconnects to the same board by address.
    ''' </summary>
    Private Shared Function Reconnect(ByVal board As Board) As Action(Of Form)
        Return Sub(dialog)
                   Assert.IsType(Of LCDTestViewSampleVB.FlashMode)(dialog)
                   Ui.Type(dialog, "textAddress", Address(board))
                   Ui.Get(Of Button)(dialog, "btnAddressReconnect").PerformClick()
               End Sub
    End Function

    <Fact>
    Public Sub ConnectDownloadsTheProgramAndTestDisplaySendsTheImageInPageOrder()
        ' btnConnect_Click is the connect handler here, so it is named instead of Connect_Click.
        Using board As New Board(), form As LCDTestViewSampleVB.Form1 = Ui.Connect(New LCDTestViewSampleVB.Form1(), board, handler:="btnConnect_Click")
            Assert.EndsWith("LcdTestView.atf -> 0", board.Calls("TWB_ATFDownloadA").Single())
            Assert.True(Ui.Get(Of Button)(form, "btnWrite").Enabled)
            Assert.Contains("command=1 ", board.Calls("TWB_ATFUserCommand").Single())
            Dim image As String = Monochrome(board)
            Assert.Empty(Ui.Run(Sub() Ui.Call(form, "btnReference_Click"), Ui.ChooseFile(image)))
            Assert.Equal(image, Ui.Text(form, "textFileName"))
            Assert.Empty(Ui.Run(Sub() Ui.Call(form, "btnTestView_Click")))
            ' 128×64 pixels in bytes of 8 vertical pixels make 1024 bytes.
            Dim expected(1023) As Byte
            For i As Integer = 0 To 1023
                expected(i) = If(i >= 1020, &H7F, &HFF)
            Next
            ' Pixel (10, 19) lies in page 19 \ 8 = 2 at column 10, so it is byte 2 × 128 + 10. Its
            ' bit is 19 Mod 8 = 3, and &HF7 clears bit 3.
            expected(2 * 128 + 10) = &HF7
            Assert.EndsWith("command=2 param1=0 param2=0 n=1024 data=" & BitConverter.ToString(expected).Replace("-"c, " "c) & " -> 0", board.Calls("TWB_ATFUserCommand").Last())

            ' The board's program answers a one-byte image with status 1, which is the next reply the
            ' form reads: it reports the error and disconnects.
            TWB_ATFUserCommand(Ui.Get(Of IntPtr)(form, "m_hDev"), 2, 0, 0, New Byte(0) {}, 1)
            ' After the failure the form disconnects, so btnTestView is disabled.
            Assert.Equal(New String() {"画像データの転送に失敗しました。TW_STATUS=FFFFFF01"}, Ui.Run(Sub() Ui.Call(form, "btnTestView_Click")))
            Assert.False(Ui.Get(Of Button)(form, "btnTestView").Enabled)
            Ui.Call(form, "btnEnd_Click")
            Assert.Single(board.Calls("TWB_Close"))
        End Using
    End Sub

    <Fact>
    Public Sub WithoutTheProgramFileOrABoardTheFormStaysDisconnected()
        ' The program file is looked for beside the test binaries, so moving it aside makes the
        ' connect by number fail.
        Dim atf As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "LcdTestView.atf")
        Using board As New Board(), form As LCDTestViewSampleVB.Form1 = Ui.Open(New LCDTestViewSampleVB.Form1())
            ' With no address typed, connecting by address finds no device.
            Assert.Equal(New String() {"デバイスが見つかりませんでした。"}, Ui.Run(Sub() Ui.Call(form, "btnAddressConnect_Click")))
            File.Move(atf, atf & ".away")
            Try
                Ui.Type(form, "textNumber", board.Number.ToString())
                Assert.Equal(New String() {"ATFファイルが見つかりませんでした。"}, Ui.Run(Sub() Ui.Call(form, "btnConnect_Click")))
            Finally
                File.Move(atf & ".away", atf)
            End Try
            ' The device opened by number is closed once and nothing is downloaded, so the form is
            ' left disconnected.
            Assert.Single(board.Calls("TWB_Close"))
            Assert.Empty(board.Calls("TWB_ATFDownloadA"))
            Assert.True(Ui.Get(Of Button)(form, "btnConnect").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub BitmapOfAnotherSizeOrInColourIsRefused()
        Using board As New Board(), form As LCDTestViewSampleVB.Form1 = Ui.Connect(New LCDTestViewSampleVB.Form1(), board, handler:="btnConnect_Click")
            ' A 128×32 bitmap is refused for its size. A 24-bit bitmap is refused for not being
            ' monochrome. Neither one is kept in textFileName.
            Assert.Equal(New String() {"選択されたビットマップファイルの画像サイズは128×64ドットではありません。"},
                         Ui.Run(Sub() Ui.Call(form, "btnReference_Click"), Ui.ChooseFile(Monochrome(board, 128, 32))))
            Dim colour As String = Path.Combine(board.Dir, "colour.bmp")
            Using bitmap As New Bitmap(128, 64, PixelFormat.Format24bppRgb)
                bitmap.Save(colour, ImageFormat.Bmp)
            End Using
            Assert.Equal(New String() {"選択されたビットマップファイルはモノクロではありません。"},
                         Ui.Run(Sub() Ui.Call(form, "btnReference_Click"), Ui.ChooseFile(colour)))
            Assert.Equal("", Ui.Text(form, "textFileName"))
        End Using
    End Sub

    <Fact>
    Public Sub ReconnectDialogChecksTheNumberAndHandsBackItsHandle()
        ' The dialog is tested alone: it opens the device itself and exposes the handle in m_hDev.
        Using board As New Board(), dialog As New LCDTestViewSampleVB.FlashMode()
            Ui.Type(dialog, "textNumber", "x")
            Assert.Equal(New String() {"装置番号に数値を入力してください。"}, Ui.Run(Sub() Ui.Call(dialog, "btnReconnect_Click")))
            Ui.Type(dialog, "textNumber", "70000")
            Assert.Equal(New String() {"装置番号は0-65535の範囲で入力してください。"}, Ui.Run(Sub() Ui.Call(dialog, "btnReconnect_Click")))
            ' After a refused number no device is opened, so the handle stays zero.
            Assert.Equal(IntPtr.Zero, dialog.m_hDev)
            Ui.Type(dialog, "textNumber", board.Number.ToString())
            Ui.Call(dialog, "btnReconnect_Click")
            Assert.Equal(DialogResult.OK, dialog.DialogResult)
            Assert.NotEqual(IntPtr.Zero, dialog.m_hDev)
            Assert.Contains("opt=0x00000400", board.Calls("TWB_OpenA").Single())
        End Using
    End Sub

    <Fact>
    Public Sub WriteNeedsAnErasedPlaceAndEraseMakesItWritableAgain()
        Using board As New Board()
            Dim image As String = Monochrome(board)
            ' The form is not in a Using block, so it is closed at the end of the test.
            Dim form As LCDTestViewSampleVB.Form1 = Ui.Open(New LCDTestViewSampleVB.Form1())
            Ui.Type(form, "textAddress", Address(board))
            Assert.Empty(Ui.Run(Sub() Ui.Call(form, "btnAddressConnect_Click")))
            Ui.Run(Sub() Ui.Call(form, "btnReference_Click"), Ui.ChooseFile(image))
            ' With EB index 1 and area index 2 selected, the write goes to address 0x2800, as the
            ' next assertion checks.
            Ui.Get(Of ComboBox)(form, "comboEB").SelectedIndex = 1
            Ui.Get(Of ComboBox)(form, "comboArea").SelectedIndex = 2
            ' The write asks for flash mode (OK), then FlashMode reconnects to the board, and the
            ' form reports success.
            Assert.Equal(New String() {FlashModePrompt, Done}, Ui.Run(Sub() Ui.Call(form, "btnWrite_Click"), Ui.Answer(DialogResult.OK), Reconnect(board)))
            Assert.Contains("address=0x2800 n=1024", board.Calls("TWB_FlashWrite").Single())
            ' A write leaves the form disconnected with btnWrite disabled, so each later step
            ' reconnects first.
            Assert.False(Ui.Get(Of Button)(form, "btnWrite").Enabled)

            ' Again at the same place: the board refuses, as the place is not erased.
            Ui.Call(form, "btnAddressConnect_Click")
            ' After the reconnect the form asks for the image again, so a file dialog opens before
            ' the prompt.
            Assert.Equal(New String() {FlashModePrompt, "書き込みに失敗しました。TW_STATUS=FFFF0212"},
                         Ui.Run(Sub() Ui.Call(form, "btnWrite_Click"), Ui.ChooseFile(image), Ui.Answer(DialogResult.OK), Reconnect(board)))

            Ui.Call(form, "btnAddressConnect_Click")
            ' Erase asks for confirmation before the flash-mode prompt, and it erases block 2.
            Assert.Equal(New String() {"EB2 を消去します。よろしいですか？", FlashModePrompt, Done},
                         Ui.Run(Sub() Ui.Call(form, "btnErase_Click"), Ui.Answer(DialogResult.Yes), Ui.Answer(DialogResult.OK), Reconnect(board)))
            Assert.EndsWith("block=2 -> 0", board.Calls("TWB_FlashEraseBlk").Single())

            Ui.Call(form, "btnAddressConnect_Click")
            ' After the erase, the same write to the same place succeeds.
            Assert.Equal(New String() {FlashModePrompt, Done},
                         Ui.Run(Sub() Ui.Call(form, "btnWrite_Click"), Ui.ChooseFile(image), Ui.Answer(DialogResult.OK), Reconnect(board)))
            form.Close()
        End Using
    End Sub
End Class
