Imports Xunit
Imports swx600

<Collection("Program")>
Public Class ConnectionTests
    Private ReadOnly _program As ProgramFixture

    Public Sub New(ByVal program As ProgramFixture)
        _program = program
    End Sub

    <Fact>
    Public Sub Communication_test_reads_the_device_and_disconnect_closes_the_link()
        _program.Run(Sub()
                         Dim r As formRemote = Module1.Remote
                         Dim messages As New List(Of String)
                         r.SSTab1.SelectedIndex = 0
                         ' The answer function answers no form, so only message boxes are handled
                         ' and their texts go into messages. Exactly one box is expected.
                         ProgramFixture.Answering(messages, Function(f) False, Sub() r.Comm_Test.PerformClick())
                         Assert.Equal({"Connected to NETIMPRESS."}, messages)
                         Assert.Equal(WinSock.sckConnected, r.WinSock1(Module1.socket_no).CtlState)
                         Assert.Equal(0S, r.Comm_Err)
                         Assert.Equal("STANDIN FLASH 128K", r.MCU_NM.Text)
                         Assert.True(r.SSTab1.TabPages(1).Enabled)

                         r.comm_break.PerformClick()
                         Assert.Equal(WinSock.sckClosed, r.WinSock1(Module1.socket_no).CtlState)
                         Assert.Equal(1S, r.Comm_Err)
                         Assert.False(r.SSTab1.TabPages(1).Enabled)
                     End Sub)
    End Sub
End Class
