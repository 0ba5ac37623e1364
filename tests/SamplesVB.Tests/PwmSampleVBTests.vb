''' <summary>
''' Tests PwmSampleVB.Form1, which sets up PWM channels 0 to 2 from check boxes, text boxes and
''' sliders, and runs them between Start and Stop. Typed values reach the form only through Leave
''' handlers. Timer1 is turned off after each start, so a test drives the ticks itself.
''' </summary>
Public Class PwmSampleVBTests
    ''' <summary>Types into a box and leaves it, which raises its Leave handlers.</summary>
    Private Shared Sub Enter(ByVal form As Form, ByVal box As String, ByVal text As String)
        Ui.Type(form, box, text)
        ' Setting Text raises no Leave, so OnLeave is called to run the form's Leave handlers.
        Ui.Call(Ui.Get(Of Control)(form, box), "OnLeave", EventArgs.Empty)
    End Sub

    Private Shared Sub Start(ByVal form As Form)
        Ui.Call(form, "btnStart_Click")
        ' Disabling the timer stops any tick except the ones the test calls.
        Ui.Get(Of Timer)(form, "Timer1").Enabled = False
    End Sub

    Private Shared Function Running(ByVal form As Form) As Boolean
        ' Start and Stop are enabled in turn, so the two buttons show whether the channels run.
        Return Ui.Get(Of Button)(form, "btnStop").Enabled AndAlso Not Ui.Get(Of Button)(form, "btnStart").Enabled
    End Function

    Private Shared Sub AssertStopped(ByVal board As Board)
        ' A stop writes 0 to port FFFFD9 under mask 0x54 and sets timers 0, 1 and 2 to mode 0.
        Assert.Contains(board.Calls("TWB_PortWrite"), Function(c) c.Contains("port=0x00FFFFD9 data=0x00 mask=0x54"))
        Assert.Equal(New String() {"0", "1", "2"}, board.Calls("TWB_TimerSetMode").Where(Function(c) c.Contains("mode=0")).Select(Function(c) c.Substring(c.IndexOf("ch=") + 3, 1)))
        ' Clearing the trace means the next AssertStopped sees only the calls from the next stop.
        board.ClearTrace()
    End Sub

    <Fact>
    Public Sub CountTypedForChannel1ShowsItsPulsesAndStopsByItself()
        Using board As New Board(), form As PwmSampleVB.Form1 = Ui.Connect(New PwmSampleVB.Form1(), board)
            Assert.EndsWith("opt=0xFFFFFFFF -> 0", board.Calls("TWB_Initialize").Single())
            Ui.Get(Of CheckBox)(form, "chkPwm1").Checked = True
            Ui.Get(Of CheckBox)(form, "chkEnableNum1").Checked = True
            Enter(form, "textFreq1", "100")
            Enter(form, "textNum1", "20")
            Start(form)
            ' The pulse count goes to channel 1 alone, and the start bit for channel 1 is 0x2.
            Assert.Contains("ch=1 n=20 -> 0", board.Calls("TWB_TimerSetNumOfPulse").Single())
            Assert.Contains("bits=0x2 -> 0", board.Calls("TWB_TimerStart").Single())
            Ui.Call(form, "Timer1_Tick")
            Assert.InRange(Integer.Parse(Ui.Text(form, "textCur1")), 0, 19)
            Assert.True(Running(form))
            ' 20 pulses at 100 Hz take 0.2 s, so after 300 ms the count is complete and the form
            ' stops by itself.
            Threading.Thread.Sleep(300)
            Ui.Call(form, "Timer1_Tick")
            Assert.Equal("20", Ui.Text(form, "textCur1"))
            Assert.False(Running(form))
            AssertStopped(board)
        End Using
    End Sub

    <Fact>
    Public Sub ChannelWithoutCountRunsUntilStopOrDisconnect()
        Using board As New Board(), form As PwmSampleVB.Form1 = Ui.Connect(New PwmSampleVB.Form1(), board)
            Ui.Get(Of CheckBox)(form, "chkPwm0").Checked = True
            Start(form)
            Threading.Thread.Sleep(50)
            Ui.Call(form, "Timer1_Tick")
            Assert.True(Running(form))
            Ui.Call(form, "btnStop_Click")
            Assert.False(Running(form))
            AssertStopped(board)
            ' Disconnecting while running stops the channels the same way as Stop, and it turns
            ' the timer off.
            Ui.Call(form, "btnStart_Click")
            Ui.Call(form, "Disconnect_Click")
            AssertStopped(board)
            Assert.False(Ui.Get(Of Timer)(form, "Timer1").Enabled)
            Ui.Call(form, "Connect_Click")
            Assert.True(Ui.Get(Of Button)(form, "btnStart").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub TypedAndSliderValuesReachTheBoardAndBadTextIsPutBack()
        Using board As New Board(), form As PwmSampleVB.Form1 = Ui.Connect(New PwmSampleVB.Form1(), board)
            Ui.Get(Of CheckBox)(form, "chkPwm2").Checked = True
            Enter(form, "textFreq2", "10")
            ' The form puts 10000 in place of the typed 10, and no PWM setting is sent yet.
            Assert.Equal("10000", Ui.Text(form, "textFreq2"))
            Assert.Empty(board.Calls("TWB_TimerSetPwm"))
            Enter(form, "textDuty2", "25.5")
            ' The duty is sent as a fraction, so 25.5 becomes 0.255.
            Assert.Contains("ch=2 f=10000 duty=0.255 phase=0 -> 0", board.Calls("TWB_TimerSetPwm").Last())
            Assert.Equal("25.5", Ui.Text(form, "textDuty2"))
            Ui.Get(Of TrackBar)(form, "trackPhase2").Value = 100
            Ui.Call(form, "trackPhase2_Scroll")
            Assert.Contains("phase=0 -> 0", board.Calls("TWB_TimerSetPwm").Last())
            Assert.Equal("0.0", Ui.Text(form, "textPhase2"))
            Ui.Get(Of TrackBar)(form, "trackFreq2").Value = 500
            Ui.Call(form, "trackFreq2_Scroll")
            Assert.Equal(New String() {"500", "26.0"}, New String() {Ui.Text(form, "textFreq2"), Ui.Text(form, "textDuty2")})
        End Using
    End Sub
End Class
