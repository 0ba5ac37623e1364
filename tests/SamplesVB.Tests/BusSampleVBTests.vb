''' <summary>
''' Tests BusSampleVB.Form1, which writes four display bytes in one TWB_PortBWrite call. Each test
''' connects by number and then drives the stopwatch or the typed-value path through the form's
''' handlers. Pattern(d) is the byte expected for digit d. The third byte also carries 0x80, so 3F
''' becomes BF for 0 and 5B becomes DB for 2.
''' </summary>
Public Class BusSampleVBTests
    Private Shared ReadOnly Pattern() As String = {"3F", "06", "5B", "4F", "66", "6D", "7D", "27", "7F", "6F"}

    <Fact>
    Public Sub StopwatchShowsOnTheDisplayUntilStop()
        Using board As New Board(), form As BusSampleVB.Form1 = Ui.Connect(New BusSampleVB.Form1(), board)
            Assert.EndsWith("opt=0x00000004 -> 0", board.Calls("TWB_Initialize").Single())
            Assert.Contains("bits=3 -> 0", board.Calls("TWB_BusEnableAddress").Single())
            Ui.Call(form, "btnStart_Click")
            ' Stopping the timer means only the explicit tick below writes to the display, so the
            ' trace holds a single TWB_PortBWrite call.
            Ui.Get(Of Timer)(form, "Timer1").Stop()
            Threading.Thread.Sleep(300)
            Ui.Call(form, "Timer1_Tick")
            ' After a 300 ms sleep the count is read in tenths. The range 3 to 9 allows for a slow
            ' or late tick.
            Dim tenths As Integer = CInt(Double.Parse(Ui.Text(form, "textCount")) * 10)
            Assert.InRange(tenths, 3, 9)
            ' For 0.3 the display gets 0, 0, 0 with the point, then 3: that is 3F 3F BF followed
            ' by Pattern(3).
            Assert.EndsWith("data=3F 3F BF " & Pattern(tenths) & " -> 0", board.Calls("TWB_PortBWrite").Single())
            Assert.Contains("port=0x00A00000 n=4 inc=1", board.Calls("TWB_PortBWrite").Single())
            Ui.Call(form, "btnStop_Click")
            Assert.True(Ui.Get(Of Button)(form, "btnStart").Enabled)
            Assert.True(Ui.Get(Of Button)(form, "btnOut").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub TypedValueIsShownInTenthsAndABadOneIsPutBack()
        Using board As New Board(), form As BusSampleVB.Form1 = Ui.Connect(New BusSampleVB.Form1(), board)
            Ui.Type(form, "textOutNumber", "12.34")
            Ui.Call(form, "textOutNumber_Leave")
            ' Leaving the box keeps one decimal, so 12.34 is shown as 12.3 and sent as digits 0,
            ' 1, 2 with the point, and 3.
            Assert.Equal("12.3", Ui.Text(form, "textOutNumber"))
            Ui.Call(form, "btnOut_Click")
            Assert.Contains("data=3F 06 DB 4F -> 0", board.Calls("TWB_PortBWrite").Single())
            ' Neither a non-number nor 1000 is accepted, and the box goes back to the last good
            ' value.
            For Each bad As String In {"abc", "1000"}
                Ui.Type(form, "textOutNumber", bad)
                Ui.Call(form, "textOutNumber_Leave")
                Assert.Equal("12.3", Ui.Text(form, "textOutNumber"))
            Next
        End Using
    End Sub
End Class
