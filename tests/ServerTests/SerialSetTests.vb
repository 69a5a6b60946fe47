Imports FENRIFEN_Plus_Server
Imports BriviNo.Variables

''' <summary>
''' S19: SerialSet keeps the relay, LED, audio and input bits of both boards as properties; its
''' frames go out on the Config form's serial ports. Mono cannot open a pty as a serial port
''' here (its Open sets modem lines, which a pty refuses), so the frames themselves are not read.
''' </summary>
Public Class SerialSetTests
    <Fact>
    Public Sub S19_PropertiesSetTheirBitsAndFramesWaitForAnOpenPort()
        Server.Form()
        OnUi(Sub()
                 Dim board As New SerialSet
                 RelaisBits1 = 0
                 InputBits1 = 0
                 board.RS232SetRelais1 = True
                 board.RS232SetRelais8 = True
                 board.Input1 = True
                 Assert.Equal(CByte(&H81), RelaisBits1)
                 Assert.Equal(CByte(&H1), InputBits1)
                 ' The second board's reserve and microphone inputs go to its second input byte.
                 InputBits1_2 = 0
                 InputBits2_2 = 0
                 board.InputMic1_2 = True
                 Assert.Equal(CByte(0), InputBits1_2)
                 Assert.Equal(CByte(&H2), InputBits2_2)
                 board.RS232SetRelais1 = False
                 Assert.Equal(CByte(&H1), RelaisBits1)
                 Assert.True(board.RS232SetRelais8)
                 ' With the port closed nothing is sent and the cached bits stay.
                 board.RS232RelaysAllOff()
                 board.RS232RelaySend()
                 Assert.Equal(CByte(&H1), RelaisBits1)
             End Sub)
    End Sub
End Class
