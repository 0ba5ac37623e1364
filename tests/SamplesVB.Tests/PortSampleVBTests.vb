''' <summary>
''' Tests PortSampleVB.Form1, whose tick reads each input port into a row of check boxes and a hex
''' text box, and writes the output ports from their check boxes. PA can be switched to output, and
''' POUT is always written.
''' </summary>
Public Class PortSampleVBTests
    ''' <summary>
    ''' Lists the check boxes as a bit string, bit 0 first. 0x42 gives "01000010": bit 1 and bit 6
    ''' are set.
    ''' </summary>
    Private Shared Function Checks(ByVal form As Form, ByVal prefix As String, ByVal bits As Integer) As String
        Return String.Concat(Enumerable.Range(0, bits).Select(Function(i) If(Ui.Get(Of CheckBox)(form, prefix & i).Checked, "1", "0")))
    End Function

    <Fact>
    Public Sub TickReadsInputPortsAndWritesOutputPorts()
        Using board As New Board("P1 0xA5" & vbLf & "P2 0x3C" & vbLf & "P5 0x0F" & vbLf & "P4 0x81" & vbLf & "PA 0x42" & vbLf), form As PortSampleVB.Form1 = Ui.Connect(New PortSampleVB.Form1(), board, "Timer1")
            Ui.Call(form, "Timer1_Tick")
            Assert.Equal("10100101", Checks(form, "P1", 8))
            ' Values show in hex without leading zeros, so 0x0F shows as "F".
            Assert.Equal(New String() {"A5", "3C", "F", "81", "42"}, New String() {"textP1", "textP2", "textP5", "textP4", "textPA"}.Select(Function(c) Ui.Text(form, c)))
            Assert.Equal("10000001", Checks(form, "P4", 8))
            Assert.Equal("01000010", Checks(form, "PA", 8))

            ' PA as output drives the checked bits; P4 stays an input.
            Ui.Get(Of RadioButton)(form, "PAO").Checked = True
            ' PA7 added to the 0x42 read earlier gives 0xC2.
            Ui.Get(Of CheckBox)(form, "PA7").Checked = True
            Ui.Get(Of CheckBox)(form, "POUT7").Checked = True
            Ui.Call(form, "Timer1_Tick")
            Assert.Equal("C2", Ui.Text(form, "textPA"))
            ' Switching PA to output sets all eight of its direction bits.
            Assert.Contains("port=0x00FFFFD9 dir=0xFF", board.Calls("TWB_PortSetDir").Last(Function(c) c.Contains("0x00FFFFD9")))
            Assert.Contains("port=0x00FFFFD9 data=0xC2 mask=0xFF", board.Calls("TWB_PortWrite").Last(Function(c) c.Contains("0x00FFFFD9")))
            ' POUT7 alone is written as 0x80.
            Assert.Contains("port=0xFFFFFFFF data=0x80 mask=0xFF", board.Calls("TWB_PortWrite").Last())
            Assert.Equal("80", Ui.Text(form, "textPOUT"))
        End Using
    End Sub
End Class
