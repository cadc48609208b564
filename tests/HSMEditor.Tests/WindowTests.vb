Imports HSM_Editor

''' <summary>
''' Each test starts the program through Run and StartEmpty on the UI thread, and Dispose closes
''' every window afterwards, so the next test finds no main window left from this one.
''' </summary>
Public Class WindowTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    <Fact>
    Public Sub ViewMenuSwitchesBarsGridAndZoom()
        Run(Sub()
                StartEmpty()
                Dim d = Doc(), af = d.AddFlow1
                ' The document's Toolbar and Status Bar items hide the main window's bars.
                ' Clicking the main window's Toolbar item afterwards shows the bar again and also
                ' ticks the document's item, so both menus follow one state.
                d.mnuViewToolbar.PerformClick()
                d.mnuViewStatusBar.PerformClick()
                Assert.False(mainFrm.Toolbar1.Visible OrElse mainFrm.StatusBar1.Visible OrElse d.mnuViewToolbar.Checked)
                mainFrm.mnuViewToolbar.PerformClick()
                Assert.True(mainFrm.Toolbar1.Visible AndAlso d.mnuViewToolbar.Checked)
                d.mnuViewShowGrid.PerformClick()
                d.mnuViewSnapToGrid.PerformClick()
                Assert.True(af.ShowGrid AndAlso d.mnuViewShowGrid.Checked AndAlso af.SnapToGrid AndAlso d.mnuViewSnapToGrid.Checked)
                ' Indexed items are clicked as the main window's bar shows them: merged copies.
                Merged("View", "Grid", "Grid Size", "180").Single().PerformClick()
                ' Choosing 180 moves the check mark from the first grid size item to the third.
                Assert.Equal(180, af.xGrid)
                Assert.True(d._mnuViewGridSizeValue_2.Checked And Not d._mnuViewGridSizeValue_0.Checked)
                Merged("View", "Zoom", "150%").Single().PerformClick()
                ' One zoom item sets both axes: 150% is read from xZoom and 25% from yZoom.
                Assert.Equal(150S, af.xZoom)
                Merged("View", "Zoom", "25%").Single().PerformClick()
                Assert.Equal(25S, af.yZoom)
                Assert.True(d._mnuViewZoomValue_4.Checked And Not d._mnuViewZoomValue_0.Checked)
                ' Variable asks again until the value is within 1..1000.
                AnswerText("0")
                AnswerText("1001")
                AnswerText("250")
                ' The three answers are queued before the click, and each input box that Variable
                ' opens takes the next one in order. Run fails if any answer is left unused, so
                ' exactly three boxes must open.
                Merged("View", "Zoom", "Variable").Single().PerformClick()
                Assert.Equal(250S, af.xZoom)
            End Sub)
    End Sub

    <Fact>
    Public Sub WindowMenuArrangesTheDocuments()
        Run(Sub()
                StartEmpty()
                mainFrm.mnuFileNew.PerformClick()
                mainFrm.mnuFileNew.PerformClick()
                Dim docs = mainFrm.MdiChildren, d = Doc()
                ' count gives the number of distinct values of one bound over the three documents.
                ' Vertical tiling puts them side by side (one Top, three Lefts), and horizontal
                ' tiling stacks them (one Left, three Tops).
                Dim count = Function(f As Func(Of Form, Integer)) docs.Select(f).Distinct().Count()
                d.mnuWindowTileVertical.PerformClick()
                Assert.True(1 = count(Function(f) f.Top), String.Join(" ", docs.Select(Function(f) f.Bounds.ToString())))
                Assert.True(3 = count(Function(f) f.Left), String.Join(" ", docs.Select(Function(f) f.Bounds.ToString())))
                d.mnuWindowTileHorizontal.PerformClick()
                Assert.True(1 = count(Function(f) f.Left), String.Join(" ", docs.Select(Function(f) f.Bounds.ToString())))
                Assert.True(3 = count(Function(f) f.Top), String.Join(" ", docs.Select(Function(f) f.Bounds.ToString())))
                ' Cascade steps down and right, starting again at the top when the window is full.
                d.mnuWindowCascade.PerformClick()
                ' Cascade offsets the second document by the same step in x and y, below the
                ' first.
                Assert.True(docs(1).Left - docs(0).Left = docs(1).Top - docs(0).Top AndAlso docs(1).Top > docs(0).Top, String.Join(" ", docs.Select(Function(f) f.Bounds.ToString())))
                For Each f In docs
                    f.WindowState = FormWindowState.Minimized
                Next
                ' Mono keeps a minimized child's bounds, so only the call through is checked here.
                d.mnuWindowArrangeIcons.PerformClick()
                Assert.All(docs, Sub(f) Assert.Equal(FormWindowState.Minimized, f.WindowState))
            End Sub)
    End Sub

    <Fact>
    Public Sub HelpAboutShowsTheAboutBox()
        Dim titles As New List(Of String)
        Run(Sub()
                StartEmpty()
                ' The main window's and the document's "?" menus, both merged into the main window's bar.
                For Each item In Merged("?", "About...")
                    ' One answer is queued before each click, so every About box is answered by
                    ' its own entry.
                    Answer(Sub(f)
                               titles.Add(f.Text)
                               ClickButton(f, "OK")
                           End Sub)
                    item.PerformClick()
                Next
            End Sub)
        ' Two entries, one for each merged "?" menu, and both show the same title.
        Assert.Equal({"About HSM Editor", "About HSM Editor"}, titles)
    End Sub
End Class
