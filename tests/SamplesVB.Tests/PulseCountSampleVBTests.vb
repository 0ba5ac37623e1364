''' <summary>
''' Tests PulseCountSampleVB.Form1 with board inputs that give each counter and timer clock a rate
''' per second, so each count grows with elapsed time. Ui.Connect stops Timer1, and each test sleeps
''' before calling Timer1_Tick itself. The tests check the counting modes the form sets when it
''' connects, the clear buttons, the mode radio buttons, and that a reconnect shows the modes the
''' board keeps.
''' </summary>
Public Class PulseCountSampleVBTests
    Private Shared Function Count(ByVal form As Form, ByVal box As String) As Integer
        Return Integer.Parse(Ui.Text(form, box))
    End Function

    ''' <summary>A count that grew at rate for at least seconds and at most the watch's time.</summary>
    Private Shared Sub AssertGrew(ByVal form As Form, ByVal box As String, ByVal rate As Double, ByVal seconds As Double, ByVal watch As Stopwatch)
        ' The bounds are ordered by Min and Max, so negative rates work. Rate −500 over 0.4 s with
        ' 0.45 s elapsed gives −200 and −225, and the count must lie between −226 and −199.
        Dim bounds() As Double = {rate * seconds, rate * watch.Elapsed.TotalSeconds}
        Assert.InRange(Count(form, box), bounds.Min() - 1, bounds.Max() + 1)
    End Sub

    <Fact>
    Public Sub FreshBoardCountsEveryTickAndClearButtonsZeroTheirCounters()
        ' PC0 to PC3 and the two timer clocks each count at their given rate per second; a
        ' negative rate counts down.
        Using board As New Board("PC0 1000" & vbLf & "PC1 2000" & vbLf & "PC2 -500" & vbLf & "PC3 100" & vbLf & "TCLKA 100000" & vbLf & "TCLKB -1000" & vbLf)
            Dim watch As Stopwatch = Stopwatch.StartNew()
            Using form As PulseCountSampleVB.Form1 = Ui.Connect(New PulseCountSampleVB.Form1(), board, "Timer1")
                Assert.EndsWith("bits=0x36 mode=3 -> 0", board.Calls("TWB_PCSetMode").Single())
                Assert.EndsWith("bits=0x36 -> 0", board.Calls("TWB_PCStart").Single())
                Assert.Equal(New String() {"ch=1 mode=2 -> 0", "ch=2 mode=2 -> 0"}, board.Calls("TWB_TimerSetMode").Select(Function(c) c.Substring(c.IndexOf("ch="))))
                Assert.EndsWith("bits=0x6 -> 0", board.Calls("TWB_TimerStart").Single())
                Assert.Contains("port=0x00FFE7F6 data=0x15 mask=0xFF -> 0", board.Calls("TWB_PortWrite").Single())
                Threading.Thread.Sleep(400)
                Ui.Call(form, "Timer1_Tick")
                AssertGrew(form, "textPC0", 1000, 0.4, watch)
                AssertGrew(form, "textPC2", -500, 0.4, watch)
                ' Each pair box holds the sum of its two counters.
                Assert.Equal(Count(form, "textPC0") + Count(form, "textPC1"), Count(form, "textPC01"))
                Assert.Equal(Count(form, "textPC2") + Count(form, "textPC3"), Count(form, "textPC23"))
                ' Timer 1 reads unsigned (past 32767 here); timer 2 counts its input's size in single phase.
                AssertGrew(form, "textTimer1", 100000, 0.4, watch)
                AssertGrew(form, "textTimer2", 1000, 0.4, watch)

                For Each clear As String In {"btnClearPC01_Click", "btnClearPC23_Click", "btnClearTimer1_Click", "btnClearTimer2_Click"}
                    Ui.Call(form, clear)
                Next
                ' The counters were cleared, so timing restarts here. A lower bound of 0 seconds
                ' allows a count of zero.
                watch.Restart()
                Ui.Call(form, "Timer1_Tick")
                AssertGrew(form, "textPC1", 2000, 0, watch)
                AssertGrew(form, "textPC2", -500, 0, watch)
                AssertGrew(form, "textTimer1", 100000, 0, watch)
                AssertGrew(form, "textTimer2", 1000, 0, watch)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ModeButtonsSetTheBoardAndAReconnectShowsTheStoredModes()
        Using board As New Board("TCLKB -1000" & vbLf)
            Using form As PulseCountSampleVB.Form1 = Ui.Connect(New PulseCountSampleVB.Form1(), board, "Timer1")
                ' The trace is cleared so that each Single() below sees only the calls made by the
                ' radio button changes.
                board.ClearTrace()
                Ui.Get(Of RadioButton)(form, "radPC23Double").Checked = True
                Assert.EndsWith("bits=0x06 mode=1 -> 0", board.Calls("TWB_PCSetMode").Single())
                Ui.Get(Of RadioButton)(form, "radT2Double").Checked = True
                Assert.EndsWith("ch=2 mode=5 -> 0", board.Calls("TWB_TimerSetMode").Single())
                Assert.EndsWith("bits=0x4 -> 0", board.Calls("TWB_TimerStart").Single())
                ' The first 19 characters from "data=" hold the data and mask of each port write.
                Assert.Equal(New String() {"data=0x20 mask=0x30", "data=0x02 mask=0x03"}, board.Calls("TWB_PortWrite").Select(Function(c) c.Substring(c.IndexOf("data="), 19)))
                Threading.Thread.Sleep(100)
                Ui.Call(form, "Timer1_Tick")
                ' In double mode, TCLKB's −1000 makes timer 2 count down.
                Assert.True(Count(form, "textTimer2") < 0)
                Ui.Call(form, "Disconnect_Click")
            End Using
            ' The board keeps the modes it was set to, so a new form on the same board shows PC23
            ' and T2 in double mode.
            Using form As PulseCountSampleVB.Form1 = Ui.Connect(New PulseCountSampleVB.Form1(), board, "Timer1")
                Assert.True(Ui.Get(Of RadioButton)(form, "radPC23Double").Checked)
                Assert.True(Ui.Get(Of RadioButton)(form, "radT2Double").Checked)
                Assert.True(Ui.Get(Of RadioButton)(form, "radPC01Single").Checked)
                Assert.True(Ui.Get(Of Button)(form, "btnClearPC23").Enabled)

                ' Another board shows its own modes: single-phase when set up fresh, and when stored.
                Dim other As Integer = board.Number + 5000
                For Each number As Integer In {other, board.Number, other}
                    Ui.Call(form, "Disconnect_Click")
                    Ui.Type(form, "textNumber", number.ToString())
                    Assert.Empty(Ui.Run(Sub() Ui.Call(form, "Connect_Click")))
                    Assert.Equal(number = other, Ui.Get(Of RadioButton)(form, "radPC23Single").Checked AndAlso Ui.Get(Of RadioButton)(form, "radT2Single").Checked)
                Next
            End Using
        End Using
    End Sub
End Class
