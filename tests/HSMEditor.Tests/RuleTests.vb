Imports HSM_Editor

''' <summary>The diagram rules that the drawing jobs rest on, through clsGrafo/clsNode/clsLink on a document.</summary>
Public Class RuleTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    <Fact>
    Public Sub NodesDrawnWhileZoomedOrScrolledCoverTheDraggedRectangle()
        Run(Sub()
                StartEmpty()
                Doc().mnuViewZoomValue(3).PerformClick()   ' 50%: a pixel is 30 twips
                DrawNode("sta", 10, 10, 60, 40)
                Dim n = DiagramTests.Kind(4).Single()
                ' At 50% a pixel is 30 twips. So 10 px → 300, a 50 px width → 1500 and a 30 px
                ' height → 900.
                Assert.Equal(New Single() {300, 300, 1500, 900}, New Single() {n.Left, n.Top, n.Width, n.Height})
                ' Scrolled 50 px to the right, past a far node, the next one still lands under the drag.
                DrawNode("rem", 1500, 10, 1600, 40)
                CType(Canvas(), ScrollableControl).AutoScrollPosition = New Drawing.Point(50, 0)
                DrawNode("rem", 10, 100, 110, 130)
                ' With the canvas scrolled 50 px, the drag at x = 10 becomes (10 + 50) × 30 = 1800
                ' twips. Its top is 100 × 30 = 3000, and its 100 px width is 3000 twips.
                Assert.True(DiagramTests.Shown().Any(Function(x) x.Left = 1800 AndAlso x.Top = 3000 AndAlso x.Width = 3000))
            End Sub)
    End Sub

    <Fact>
    Public Sub ASecondLinkFromAnInitialNodeTakesOverItsTransition()
        Run(Sub()
                StartEmpty()
                DrawNode("sta", 10, 10, 110, 70)
                DrawNode("sta", 250, 10, 350, 70)
                DrawNode("ini", 150, 150, 160, 160)
                Dim ini As AddFlow4Lib.afNode = DiagramTests.NodeAtPx(150, 150), b As AddFlow4Lib.afNode = DiagramTests.NodeAtPx(250, 10)
                DiagramTests.LinkPx(155, 155, 60, 40)
                DiagramTests.LinkPx(155, 155, 300, 40)
                ' The second link replaces the first instead of being refused. One link to State_2
                ' remains, along with one label box.
                Assert.Equal(1, ini.OutLinks.Count)
                Assert.Same(b, CType(ini.OutLinks.Item(1), AddFlow4Lib.afLink).Dst)
                Assert.Equal(1, DiagramTests.Kind(8).Count)
            End Sub)
    End Sub

    <Fact>
    Public Sub ANewStateTakesTheFirstFreeNameAndTheNextIndex()
        Run(Sub()
                StartEmpty()
                DrawNode("sta", 10, 10, 110, 70)
                DrawNode("sta", 250, 10, 350, 70)
                Click(Canvas(), 60, 40)
                Key(Canvas(), Keys.Delete)
                ' One state remains. The freed name "State_1" is reused, but the index is the next
                ' one after the remaining state, 2.
                DrawNode("sta", 10, 150, 110, 210)
                Dim n As AddFlow4Lib.afNode = DiagramTests.NodeAtPx(10, 150)
                Assert.Equal("·State_1·" & vbCrLf, n.Text)
                Assert.Equal("2", Split(n.Tag, Chr(8))(0))
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveAndOpenKeepTheDiagramAndItsTreeList()
        Dim file = TempHsm()
        Run(Sub()
                StartEmpty()
                ' A valid machine: a process holding two states, the initial one and a transition.
                DrawNode("prc", 5, 5, 400, 260)
                DrawNode("sta", 20, 40, 120, 100)
                DrawNode("sta", 250, 40, 350, 100)
                DrawNode("ini", 150, 180, 160, 190)
                ' (70, 70) lies inside State_1's 20–120 × 40–100 px box.
                DiagramTests.LinkPx(155, 185, 70, 70)
                DiagramTests.LinkPx(70, 70, 300, 70)
                AnswerText(file)
                Toolbar("sav")
                ' The second save writes under the name already given, with no dialog.
                Toolbar("sav")
                Dim saved = IO.File.ReadAllText(file)
                ' Each node is fingerprinted by its text, Tag and UserData, in Shown order. That
                ' order must be the same after reopening.
                Dim before = DiagramTests.Shown().Select(Function(n) n.Text & "|" & n.Tag & "|" & n.UserData).ToArray()
                Doc().Close()
                AnswerText(file)
                Toolbar("ope")
                Assert.Equal(before, DiagramTests.Shown().Select(Function(n) n.Text & "|" & n.Tag & "|" & n.UserData).ToArray())
                ' Saved again, the reopened diagram writes the same file, tree list included.
                Toolbar("sav")
                ' The reopened diagram, saved again, gives byte-for-byte the same file.
                Assert.Equal(saved, IO.File.ReadAllText(file))
            End Sub)
    End Sub

    <Fact>
    Public Sub AStateDialogKeepsItsEditorsInsideItsWindow()
        Run(Sub()
                StartEmpty()
                DrawNode("sta", 10, 10, 110, 70)
                Dim inside As Boolean
                Answer(Sub(f)
                           Dim d = CType(f, frmPropState)
                           ' The tab control must end within the dialog's client width, and the
                           ' action editor within the tab control's width.
                           inside = d.SSTab1.Right <= d.ClientSize.Width AndAlso d.txtAccionInput.Right <= d.SSTab1.Width
                           d.cmdCancelar.PerformClick()
                       End Sub)
                DoubleClick(Canvas(), 60, 40)
                Assert.True(inside)
            End Sub)
    End Sub
End Class
