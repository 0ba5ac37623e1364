''' <summary>
''' Tests AnalogSampleVB.Form1 against a simulated Board, whose input text sets a voltage on each of
''' AD0 to AD3. Ui.Connect stops Timer1, so each test calls Timer1_Tick itself and then reads the
''' form's text boxes and the board's trace of TWB calls. The third test opens the form without
''' connecting and tries to connect by address instead.
''' </summary>
Public Class AnalogSampleVBTests
    Private Shared Function Inputs(ByVal form As Form) As String()
        ' Returns the four input boxes in AD0 to AD3 order, which is the order of the expected
        ' arrays.
        Return New String() {"textAD0", "textAD1", "textAD2", "textAD3"}.Select(Function(c) Ui.Text(form, c)).ToArray()
    End Function

    <Fact>
    Public Sub TickWritesTheSlidersShowsTheInputsAndQuitClosesTheDevice()
        Using board As New Board("AD0 1.25" & vbLf & "AD1 5" & vbLf & "AD2 0.625" & vbLf & "AD3 2.5" & vbLf)
            Dim form As AnalogSampleVB.Form1 = Ui.Connect(New AnalogSampleVB.Form1(), board, "Timer1")
            Assert.True(Ui.Get(Of Button)(form, "Disconnect").Enabled)
            ' The expected texts match value × 5 / 256: 128 gives 2.50 and 255 gives 4.98. The
            ' port writes carry the raw slider values, 0x80 and 0xFF.
            Ui.Get(Of TrackBar)(form, "trackDA0").Value = 128
            Ui.Get(Of TrackBar)(form, "trackDA1").Value = 255
            Ui.Call(form, "Timer1_Tick")
            Assert.Equal("2.50", Ui.Text(form, "textDA0"))
            Assert.Equal("4.98", Ui.Text(form, "textDA1"))
            ' AD0 and AD1 show the input voltage with two decimals, and AD3's 2.5 shows as 25.00.
            Assert.Equal(New String() {"1.25", "5.00", "240.38", "25.00"}, Inputs(form))
            Assert.Contains(board.Calls("TWB_PortWrite"), Function(c) c.Contains("port=0x00FFFF9C data=0x80 "))
            Assert.Contains(board.Calls("TWB_PortWrite"), Function(c) c.Contains("port=0x00FFFF9D data=0xFF "))
            Ui.Call(form, "CloseBtn_Click")
            Assert.Single(board.Calls("TWB_Close"))

            ' A new connection to the board starts the sliders at what the board outputs.
            Using again As AnalogSampleVB.Form1 = Ui.Connect(New AnalogSampleVB.Form1(), board, "Timer1")
                ' The second form reads its starting slider positions from the board, so they
                ' match what the first form wrote.
                Assert.Equal(128, Ui.Get(Of TrackBar)(again, "trackDA0").Value)
                Assert.Equal(255, Ui.Get(Of TrackBar)(again, "trackDA1").Value)
                Ui.Call(again, "Disconnect_Click")
                Assert.True(Ui.Get(Of Button)(again, "Connect").Enabled)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub TemperatureOutsideTheThermistorRangeShowsErr()
        ' AD3 at 0.1 gets no temperature from the thermistor conversion, so the box shows Err
        ' instead of a number.
        Using board As New Board("AD3 0.1" & vbLf), form As AnalogSampleVB.Form1 = Ui.Connect(New AnalogSampleVB.Form1(), board, "Timer1")
            Ui.Call(form, "Timer1_Tick")
            Assert.Equal("Err", Ui.Text(form, "textAD3"))
        End Using
    End Sub

    <Fact>
    Public Sub ConnectByAddressNeedsADottedAddress()
        Using board As New Board(), form As AnalogSampleVB.Form1 = Ui.Open(New AnalogSampleVB.Form1())
            ' With the address box empty, the form shows the cannot-connect message. A dotted
            ' address connects with no message and disables the AddressConnect button.
            Assert.Equal(New String() {"デバイスに接続できません。"}, Ui.Run(Sub() Ui.Call(form, "AddressConnect_Click")))
            Ui.Type(form, "textAddress", "192.168.0.10")
            Assert.Empty(Ui.Run(Sub() Ui.Call(form, "AddressConnect_Click")))
            Assert.False(Ui.Get(Of Button)(form, "AddressConnect").Enabled)
        End Using
    End Sub
End Class
