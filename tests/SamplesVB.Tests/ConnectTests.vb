''' <summary>
''' Runs the same device-number check on five sample forms. Non-numeric text and a number above
''' 65535 each show their own message, and the board is never opened.
''' </summary>
Public Class ConnectTests
    <Theory>
    <InlineData(GetType(AnalogSampleVB.Form1))>
    <InlineData(GetType(BusSampleVB.Form1))>
    <InlineData(GetType(PwmSampleVB.Form1))>
    <InlineData(GetType(PortSampleVB.Form1))>
    <InlineData(GetType(PulseCountSampleVB.Form1))>
    Public Sub DeviceNumberMustBeANumberInRange(ByVal program As Type)
        Using board As New Board(), form As Form = Ui.Open(CType(Activator.CreateInstance(program), Form))
            Ui.Type(form, "textNumber", "abc")
            Assert.Equal(New String() {"装置番号に数値を入力してください。"}, Ui.Run(Sub() Ui.Call(form, "Connect_Click")))
            Ui.Type(form, "textNumber", "65536")
            Assert.Equal(New String() {"装置番号は0-65535の範囲で入力してください。"}, Ui.Run(Sub() Ui.Call(form, "Connect_Click")))
            Assert.Empty(board.Calls("TWB_OpenA"))
        End Using
    End Sub
End Class
