Imports Xunit
Imports swx600

<Collection("Program")>
Public Class StartupTests
    Private ReadOnly _program As ProgramFixture

    Public Sub New(ByVal program As ProgramFixture)
        _program = program
    End Sub

    <Fact>
    Public Sub Start_shows_eight_tabs_with_the_INI_settings_and_filled_control_arrays()
        _program.Run(Sub()
                         Dim r As formRemote = Module1.Remote
                         Assert.True(r.Visible)
                         Assert.Equal(8, r.SSTab1.TabPages.Count)
                         ' Each Module1 control array must hold the form's own controls, so code
                         ' reaching a control through the array or through the form field changes
                         ' the same one.
                         Assert.Same(r._Option1_0, Module1.Option1(0))
                         Assert.Same(r._FUNC8_1_143, Module1.FUNC8_1(143))
                         Assert.Same(r._FUNC8_1_CHR_8, Module1.FUNC8_1_CHR(8))
                         Assert.Same(r._G_MTY_13, Module1.G_MTY(13))
                         Assert.Same(r.InterfaceBaudRateList_2, Module1.TgtBaudRateList(2))
                         ' The INI entry first, the stored address after it, which is stored again as at Exit.
                         Assert.Equal({"127.0.0.1", "localhost"}, _program.StartAddresses)
                         ' Reg_Save is private, so it is called through reflection. Afterwards IP1
                         ' must still read "localhost".
                         r.GetType().GetMethod("Reg_Save", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(r, Nothing)
                         Assert.Equal("localhost", GetSetting("SWX600", "IP", "IP1"))
                         Assert.Equal("HEX", r.oFormat.Text)
                         ' WinSock1(1) must already exist once the program has started.
                         Assert.NotNull(r.WinSock1(1))
                         Assert.False(Module1.WAIT_DISP.Visible)
                     End Sub)
    End Sub
End Class
