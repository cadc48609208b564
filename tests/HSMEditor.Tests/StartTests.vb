Imports HSM_Editor

Public Class StartTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    <Fact>
    Public Sub StartWithoutArgumentShowsMainWindowWithEmptyDocument()
        Run(Sub()
                StartEmpty()
                Assert.True(mainFrm.Visible)
                Assert.Equal(1, mainFrm.MdiChildren.Length)
                Assert.Equal("HSM_0000", Doc().Text)
                Assert.False(mainFrm.Toolbar1.Buttons.Item("sta").Enabled = False)
            End Sub)
    End Sub
End Class
