Imports HSM_Editor

''' <summary>Drawing, editing and the diagram commands, through the document's diagram control.</summary>
Public Class DiagramTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of this class for each test and disposes it afterwards, so
    ''' CloseAll runs after every test here, whether the test passed or failed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    ''' <summary>The visible nodes of the active document (the hidden diagram node left out).</summary>
    Friend Shared Function Shown() As List(Of AddFlow4Lib.afNode)
        ' The order is the order of the AddFlow Nodes collection. Kind, Texts and NodeAtPx all
        ' search this list, so a hidden node never matches any of them.
        Dim l As New List(Of AddFlow4Lib.afNode)
        For Each n As AddFlow4Lib.afNode In Doc().AddFlow1.Nodes
            If Not n.Hidden Then l.Add(n)
        Next
        Return l
    End Function

    ''' <summary>The visible nodes whose type flags (UserData) are these.</summary>
    Friend Shared Function Kind(flags As Integer) As List(Of AddFlow4Lib.afNode)
        ' The flags are compared with plain equality, not as a bit test. So Kind(16) leaves out
        ' the node whose UserData is 48, even though 48 contains the 16 bit.
        Return Shown().Where(Function(x) CInt(x.UserData) = flags).ToList()
    End Function

    ''' <summary>
    ''' The texts are sorted as ordinary strings, so assertions do not depend on drawing order.
    ''' "·State_1·" &amp; vbCrLf comes before "·State_2·" &amp; vbCrLf. A kind with no nodes gives
    ''' an empty array.
    ''' </summary>
    Friend Shared Function Texts(flags As Integer) As String()
        Return Kind(flags).Select(Function(x) CStr(x.Text)).OrderBy(Function(x) x).ToArray()
    End Function

    ''' <summary>Draws a link as the user does: a click selects the node, a drag from its centre square ends on the other.</summary>
    Friend Shared Sub LinkPx(x1 As Integer, y1 As Integer, x2 As Integer, y2 As Integer)
        Click(Canvas(), x1, y1)
        Drag(Canvas(), x1, y1, x2, y2)
    End Sub

    ''' <summary>The node whose top-left corner is at this pixel of the unscrolled, unzoomed canvas.</summary>
    Friend Shared Function NodeAtPx(x As Integer, y As Integer) As AddFlow4Lib.afNode
        ' Node positions are in twips, 15 to a pixel here, so NodeAtPx(10, 10) looks for Left =
        ' 150 and Top = 150. First throws InvalidOperationException when no node matches, so a
        ' test fails at this call if a drag did not put a node's corner exactly where it started.
        Return Shown().First(Function(n) n.Left = x * 15 AndAlso n.Top = y * 15)
    End Function

    ''' <summary>The priorities of the node's outgoing transitions, the first field of each Tag.</summary>
    Friend Shared Function Priorities(n As AddFlow4Lib.afNode) As String()
        Dim p As New List(Of String)
        For Each l As AddFlow4Lib.afLink In n.OutLinks
            ' Chr(8) separates the Tag fields. A Tag with no Chr(8) gives the whole Tag as field
            ' 0. The array follows OutLinks order, so {"2", "1"} means the older link now has
            ' priority 2.
            p.Add(Split(l.Tag, Chr(8))(0))
        Next
        Return p.ToArray()
    End Function

    ''' <summary>Focus leaves the control, as when the user clicks elsewhere in the dialog.</summary>
    Friend Shared Sub LeaveCtl(c As Control)
        ' OnLeave is protected on Control, so it is reached by reflection with NonPublic and
        ' Instance. Invoking it raises Leave on the control without moving real focus, which runs
        ' the dialog's check-on-leave code in the middle of a handler.
        c.GetType().GetMethod("OnLeave", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(c, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub EachNodeKindIsDrawnWithItsButtonAndADrag()
        Run(Sub()
                StartEmpty()
                DrawNode("sta", 10, 10, 110, 70)
                DrawNode("sta", 150, 10, 250, 70)
                DrawNode("prc", 10, 100, 110, 160)
                ' A 10 px drag would give 150 twips, but the AND node is checked at 160 below. So
                ' these small nodes do not take the size of the drag.
                DrawNode("ini", 150, 100, 160, 110)
                DrawNode("inh", 200, 100, 210, 110)
                DrawNode("and", 250, 100, 260, 110)
                ' The label asks for its text as it is drawn, so the answer is queued before the
                ' drag. Texts(384) then reads "Go".
                AnswerText("Go")
                DrawNode("lbl", 10, 200, 60, 230)
                DrawNode("rem", 150, 200, 250, 250)
                Dim n = Shown()
                ' The node kinds are the type flags in UserData: state, process, initial, initial
                ' with history, AND, label (in and out), remark.
                Assert.Equal({2, 4, 4, 16, 48, 64, 384, 512}, n.Select(Function(x) CInt(x.UserData)).OrderBy(Function(x) x).ToArray())
                ' These asserts tie each flag to its node. 4 is a state, named in drawing order;
                ' 512 is the process, shown as "#1"; 48 shows "H"; 384 holds the answered label
                ' text; 2 is the remark.
                Assert.Equal({"·State_1·" & vbCrLf, "·State_2·" & vbCrLf}, Texts(4))
                Assert.Equal({"#1"}, Texts(512))
                Assert.Equal({"H"}, Texts(48))
                Assert.Equal({"Go"}, Texts(384))
                Assert.Equal(160, Kind(64)(0).Width)
                ' A remark is edited in place: a click selects it, a second click opens the editor.
                Click(Canvas(), 200, 225)
                Click(Canvas(), 200, 225)
                Dim box = CType(Find(Canvas(), Function(c) TypeOf c Is TextBox), TextBox)
                box.Text = "note"
                ' A click on empty canvas ends the in-place edit and writes the box's text into
                ' the remark. Unlike a state text, the remark text has no trailing vbCrLf.
                Click(Canvas(), 400, 400)
                Assert.Equal({"note"}, Texts(2))
            End Sub)
    End Sub

    <Fact>
    Public Sub DrawnLinksBecomeTransitionsOrAreRemoved()
        Run(Sub()
                StartEmpty()
                DrawNode("sta", 10, 10, 110, 70)
                DrawNode("sta", 250, 10, 350, 70)
                DrawNode("ini", 10, 150, 20, 160)
                DrawNode("ini", 100, 150, 110, 160)
                DrawNode("and", 200, 150, 210, 160)
                AnswerText("L")
                DrawNode("lbl", 300, 150, 350, 180)
                ' Each node is found by the top-left pixel of the drag that drew it.
                Dim a As AddFlow4Lib.afNode = NodeAtPx(10, 10), ini1 As AddFlow4Lib.afNode = NodeAtPx(10, 150)
                Dim ini2 As AddFlow4Lib.afNode = NodeAtPx(100, 150), andN As AddFlow4Lib.afNode = NodeAtPx(200, 150)
                ' (60, 40) is the centre of State_1's 10–110 × 10–70 px box, and (300, 40) the
                ' centre of State_2's box.
                LinkPx(60, 40, 300, 40)
                ' The new label box is centred on the link's middle, (180, 40) px.
                Dim lb = Kind(8).Single()
                ' The link's middle is ((60 + 300) / 2, 40) = (180, 40) px, which is (2700, 600)
                ' twips. The box centre may be up to 45 twips, or 3 px, away in each direction.
                Assert.True(Math.Abs(lb.Left + lb.Width / 2 - 2700) <= 45 AndAlso Math.Abs(lb.Top + lb.Height / 2 - 600) <= 45, lb.Left & " " & lb.Top)
                LinkPx(60, 40, 300, 40)
                ' A second link between the same pair takes the next priority. Priorities are read
                ' in OutLinks order.
                Assert.Equal({"1", "2"}, Priorities(a))
                ' A label box shows its transition's priority in brackets, then CRLF. The
                ' condition is empty here.
                Assert.Equal({"[1]" & vbCrLf, "[2]" & vbCrLf}, Texts(8))
                ' (325, 165) lies inside the label node's 300–350 × 150–180 px box, so the link
                ' from the initial node is dropped.
                LinkPx(15, 155, 325, 165)   ' initial -> label
                Assert.Equal(0, ini1.OutLinks.Count)
                LinkPx(15, 155, 60, 40)     ' initial -> state
                Assert.Equal(1, ini1.OutLinks.Count)
                ' The state already has an initial transition from ini1, so this second initial
                ' node gets no link.
                LinkPx(105, 155, 60, 40)    ' a second initial into the same state
                Assert.Equal(0, ini2.OutLinks.Count)
                Click(Canvas(), 205, 155)
                Drag(Canvas(), 205, 155, 209, 159) ' AND to itself
                ' The drag was taken as drawing a link, not as a move. The zero count below shows
                ' that the link did not stay.
                Assert.Equal(AddFlow4Lib.UserActionConstants.afLinkCreation, Doc().AddFlow1.LastUserAction)
                Assert.Equal(0, andN.OutLinks.Count)
            End Sub)
    End Sub

    <Fact>
    Public Sub DoubleClickedNodesOpenTheirDialogsWhichWriteTheNodes()
        Run(Sub()
                StartEmpty()
                DrawNode("sta", 10, 10, 110, 70)
                DrawNode("sta", 250, 10, 350, 70)
                DrawNode("prc", 10, 100, 110, 160)
                DrawNode("prc", 250, 100, 350, 160)
                AnswerText("Go")
                DrawNode("lbl", 10, 200, 60, 230)
                Dim shown As String = Nothing
                ' The handler gets the dialog that the next double-click opens. It only records
                ' into locals, and the asserts run after DoubleClick returns.
                Answer(Sub(f)
                           Dim d = CType(f, frmPropState)
                           shown = d.txtIndice.Text & " " & d.txtNombre.Text
                           d.txtNombre.Text = "State_2"
                           ' A duplicate name brings up a message box, so its answer is queued
                           ' before Validate is clicked. Once OK is pressed the dialog stays open,
                           ' so the name can be changed and validated again.
                           AnswerButton("OK")            ' the name is already used
                           d.cmdValidar.PerformClick()
                           d.txtNombre.Text = "Idle"
                           ' Typed as the user does: the text box ends a line with LF alone.
                           d.txtAccionInput.Controls(0).Text = "x = 1;" & vbLf & "y = 2;"
                           d.cmdValidar.PerformClick()
                       End Sub)
                DoubleClick(Canvas(), 60, 40)
                Assert.Equal("1 State_1", shown)
                Dim idle As AddFlow4Lib.afNode = NodeAtPx(10, 10), second As AddFlow4Lib.afNode = NodeAtPx(250, 10)
                ' Each action line is indented by one space, ends in CRLF and is placed under
                ' "#entry:". So "x = 1;" LF "y = 2;" becomes " x = 1;" CRLF " y = 2;" CRLF.
                Assert.Equal("·Idle·" & vbCrLf & "#entry:" & vbCrLf & " x = 1;" & vbCrLf & " y = 2;" & vbCrLf, idle.Text)
                ' A new index renumbers the other states; raised, the one already there ends below.
                Answer(Sub(f)
                           Dim d = CType(f, frmPropState)
                           d.txtIndice.Text = "2"
                           AnswerButton("OK")            ' reorganize the indexes
                           ' Leaving the index box after typing 2 asks whether to reorganize the
                           ' indexes. The queued OK takes that question, and Idle (1) and State_2
                           ' (2) swap.
                           LeaveCtl(d.txtIndice)
                           d.chkGenFunctionGoto.Checked = True
                           d.cmdValidar.PerformClick()
                       End Sub)
                DoubleClick(Canvas(), 60, 40)
                Assert.Equal({"2", "1"}, {Split(idle.Tag, Chr(8))(0), Split(second.Tag, Chr(8))(0)})
                ' The generate-function boxes are kept with the state and shown again.
                Dim boxes As Boolean() = Nothing
                Answer(Sub(f)
                           Dim d = CType(f, frmPropState)
                           boxes = {d.chkGenFunctionIsIn.Checked, d.chkGenFunctionGoto.Checked}
                           ' Cancel closes the dialog without writing to the node, so only the
                           ' recorded check boxes matter here.
                           d.cmdCancelar.PerformClick()
                       End Sub)
                DoubleClick(Canvas(), 60, 40)
                Assert.Equal({False, True}, boxes)
                Answer(Sub(f)
                           Dim d = CType(f, frmPropProcess)
                           d.txtIndice.Text = "2"
                           AnswerButton("OK")
                           d.cmdValidar.PerformClick()
                       End Sub)
                DoubleClick(Canvas(), 60, 130)
                ' Giving process #1 index 2 moves the other process to #1, as with states. The
                ' process text is just "#" and its index.
                Assert.Equal({"#2", "#1"}, {NodeAtPx(10, 100).Text, NodeAtPx(250, 100).Text})
                ' Double-clicking a label asks for its new text through the same text prompt that
                ' drawing uses.
                AnswerText("Stop")
                DoubleClick(Canvas(), 35, 215)
                Assert.Equal({"Stop"}, Texts(384))
                AnswerButton("Cancel")                   ' a cancelled rename keeps the name
                DoubleClick(Canvas(), 35, 215)
                Assert.Equal({"Stop"}, Texts(384))
            End Sub)
    End Sub

    <Fact>
    Public Sub TransitionAndDiagramDialogsWriteTheirData()
        Run(Sub()
                StartEmpty()
                DrawNode("sta", 10, 100, 110, 160)
                DrawNode("sta", 250, 100, 350, 160)
                Dim a As AddFlow4Lib.afNode = NodeAtPx(10, 100), b As AddFlow4Lib.afNode = NodeAtPx(250, 100)
                ' Both links follow the same path from centre to centre, so a double-click on that
                ' path hits the one drawn last.
                LinkPx(60, 130, 300, 130)
                LinkPx(60, 130, 300, 130)
                ' The second link lies over the first; its priority becomes 1 and the first one's 2.
                Answer(Sub(f)
                           Dim d = CType(f, frmPropTransition)
                           d.txtPrioridad.Text = "1"
                           AnswerButton("OK")            ' reorganize the priorities
                           LeaveCtl(d.txtPrioridad)
                           d.txtCondicion.Text = "x > 0"
                           d.txtAccion.Text = "y = 1"
                           d.cmdValidar.PerformClick()
                       End Sub)
                DoubleClick(Canvas(), 150, 130)
                ' In OutLinks order, the first link now has priority 2 and the double-clicked one
                ' has priority 1.
                Assert.Equal({"2", "1"}, Priorities(a))
                ' The condition follows the bracketed priority, and the action goes on the next
                ' line after "/". Sorting puts "[1]…" first.
                Assert.Equal({"[1]x > 0" & vbCrLf & "/y = 1" & vbCrLf, "[2]" & vbCrLf}, Texts(8))
                ' Raised again, the transition already at that priority ends below it.
                Answer(Sub(f)
                           Dim d = CType(f, frmPropTransition)
                           d.txtPrioridad.Text = "2"
                           AnswerButton("OK")
                           LeaveCtl(d.txtPrioridad)
                           d.cmdValidar.PerformClick()
                       End Sub)
                DoubleClick(Canvas(), 150, 130)
                ' Setting the priority-1 link to 2 swaps the two links back.
                Assert.Equal({"1", "2"}, Priorities(a))
                ' A self-transition offers entry and exit actions; unchecked, it is drawn dashed.
                Click(Canvas(), 300, 130)
                ' Both the click and the drag stay inside State_2, which makes a link from the
                ' node to itself.
                Drag(Canvas(), 300, 130, 305, 135)
                ' OutLinks is indexed from 1. State_2 had no outgoing link before, so item 1 is
                ' the self-loop.
                Dim self As AddFlow4Lib.afLink = b.OutLinks.Item(1)
                Answer(Sub(f)
                           Dim d = CType(f, frmPropTransition)
                           d.chkSelfTransition.Checked = False
                           d.cmdValidar.PerformClick()
                       End Sub)
                ' (370, 110) lies right of State_2's 250–350 px box, yet it opens the transition
                ' dialog, so the self-loop is drawn there.
                DoubleClick(Canvas(), 370, 110)
                Assert.Equal(AddFlow4Lib.DrawStyleConstants.afDot, self.DrawStyle)
                ' The empty canvas opens the diagram's properties, and so does Edit > HSM Properties.
                Answer(Sub(f)
                           Dim d = CType(f, frmPropGraph)
                           d.txtParametrosGraph.Text = "int n"
                           d.txtHeader.Text = "#include <a.h>"
                           d.cmdValidar.PerformClick()
                       End Sub)
                ' (500, 400) px is empty canvas, so the double-click opens the diagram dialog.
                DoubleClick(Canvas(), 500, 400)
                Dim shown As String = Nothing
                Answer(Sub(f)
                           Dim d = CType(f, frmPropGraph)
                           shown = d.txtParametrosGraph.Text & "|" & d.txtHeader.Text
                           d.cmdCancelar.PerformClick()
                       End Sub)
                ' The menu reopens the same dialog with the values validated above. Cancel leaves
                ' them as they are.
                Doc().mnuHSMProperties.PerformClick()
                Assert.Equal("int n|#include <a.h>", shown)
            End Sub)
    End Sub

    <Fact>
    Public Sub DeleteKeyRemovesTheSelectionWithItsTransitionsAndRenumbers()
        Run(Sub()
                StartEmpty()
                DrawNode("sta", 10, 10, 110, 70)
                DrawNode("sta", 250, 10, 350, 70)
                DrawNode("sta", 10, 150, 110, 210)
                Dim a As AddFlow4Lib.afNode = NodeAtPx(10, 10), c As AddFlow4Lib.afNode = NodeAtPx(10, 150)
                ' There are three links: State_1→State_2 (priority 1), State_1→State_3 (priority
                ' 2) and State_2→State_3.
                LinkPx(60, 40, 300, 40)
                LinkPx(60, 40, 60, 180)
                LinkPx(300, 40, 60, 180)
                ' (140, 40) lies on the first link, in the gap between State_1's right edge at 110
                ' px and State_2's left edge at 250 px.
                Click(Canvas(), 140, 40)    ' the first transition of State_1
                Key(Canvas(), Keys.Delete)
                ' The remaining State_1→State_3 link moves from priority 2 to 1, and its label box
                ' goes with the deleted link: three labels become two.
                Assert.Equal({"1"}, Priorities(a))
                Assert.Equal(2, Kind(8).Count)
                Click(Canvas(), 300, 40)    ' State_2 with its transition to State_3
                Key(Canvas(), Keys.Delete)
                Assert.Equal(2, Kind(4).Count)
                ' Deleting State_2 also removes State_2→State_3 and its label. Only
                ' State_1→State_3 is left.
                Assert.Equal(1, Kind(8).Count)
                ' State_3 had index 3 and is renumbered to 2, so no index is left unused.
                Assert.Equal({"1", "2"}, {Split(a.Tag, Chr(8))(0), Split(c.Tag, Chr(8))(0)})
            End Sub)
    End Sub

    <Fact>
    Public Sub UndoAndRedoStepThroughTheChangesAndEnableTheirButtons()
        Run(Sub()
                StartEmpty()
                ' The toolbar buttons are looked up by the same keys that Toolbar presses.
                Dim buttons = mainFrm.Toolbar1.Buttons
                Assert.False(buttons.Item("und").Enabled)
                DrawNode("sta", 10, 10, 110, 70)
                DrawNode("sta", 250, 10, 350, 70)
                Assert.True(buttons.Item("und").Enabled)
                Assert.False(buttons.Item("rdo").Enabled)
                Toolbar("und")
                Assert.Equal(1, Kind(4).Count)
                Assert.True(buttons.Item("rdo").Enabled)
                Doc().mnuEditUndo.PerformClick()
                Assert.Equal(0, Kind(4).Count)
                ' After two undo steps the history is back at its start, so undo is disabled.
                Assert.False(buttons.Item("und").Enabled)
                Toolbar("rdo")
                Assert.Equal(1, Kind(4).Count)
                Doc().mnuEditRedo.PerformClick()
                Assert.Equal({"·State_1·" & vbCrLf, "·State_2·" & vbCrLf}, Texts(4))
                Assert.False(buttons.Item("rdo").Enabled)
                Assert.True(buttons.Item("und").Enabled)
                ' Redone past the start, the diagram stays changed after a click that edits nothing.
                Click(Canvas(), 500, 400)
                ' The save button stays enabled because the document still counts as changed.
                Assert.True(buttons.Item("sav").Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub ValidateMarksWrongNodesAndASecondPressClearsThem()
        Run(Sub()
                StartEmpty()
                DrawNode("sta", 10, 10, 110, 70)
                ' The drag starts at State_1's centre, so the two state boxes overlap.
                DrawNode("sta", 60, 40, 160, 100)   ' crosses the first
                Toolbar("val")
                ' Both overlapping states are marked with DrawWidth 4. The second press sets them
                ' back to 0, so the button works as a toggle.
                Assert.Equal({4, 4}, Kind(4).Select(Function(n) CInt(n.DrawWidth)).ToArray())
                Assert.Equal(MSComctlLib.ValueConstants.tbrPressed, mainFrm.Toolbar1.Buttons.Item("val").Value)
                Toolbar("val")
                Assert.Equal({0, 0}, Kind(4).Select(Function(n) CInt(n.DrawWidth)).ToArray())
                Assert.Equal(MSComctlLib.ValueConstants.tbrUnpressed, mainFrm.Toolbar1.Buttons.Item("val").Value)
            End Sub)
    End Sub

    <Fact>
    Public Sub LockMakesTheDiagramReadOnlyAndUnlockEditableAgain()
        Run(Sub()
                StartEmpty()
                DrawNode("sta", 10, 10, 110, 70)
                ' The state tool is chosen before locking, so the drag at 319 tests the lock
                ' itself and not a missing tool.
                Toolbar("sta")
                Toolbar("loc")
                Assert.False(mainFrm.Toolbar1.Buttons.Item("sta").Enabled)
                Drag(Canvas(), 250, 10, 350, 70)
                Assert.Equal(1, Kind(4).Count)
                Dim locked As Boolean
                Answer(Sub(f)
                           Dim d = CType(f, frmPropState)
                           ' All three checks must hold: the name and the actions cannot be typed
                           ' in, and Validate cannot be clicked.
                           locked = d.txtNombre.ReadOnly AndAlso d.txtAccionInput.ReadOnly AndAlso Not d.cmdValidar.Enabled
                           d.cmdCancelar.PerformClick()
                       End Sub)
                DoubleClick(Canvas(), 60, 40)
                Assert.True(locked)
                Toolbar("loc")
                Assert.True(mainFrm.Toolbar1.Buttons.Item("sta").Enabled)
                ' After unlocking, the state tool is still chosen, so the drag draws a second
                ' state without pressing "sta" again.
                Drag(Canvas(), 250, 10, 350, 70)
                Assert.Equal(2, Kind(4).Count)
            End Sub)
    End Sub

    <Fact>
    Public Sub LineStyleButtonsStyleNewLinksAndTheSelectedOne()
        Run(Sub()
                StartEmpty()
                DrawNode("sta", 10, 10, 110, 70)
                DrawNode("sta", 250, 10, 350, 70)
                Dim a As AddFlow4Lib.afNode = NodeAtPx(10, 10)
                LinkPx(60, 40, 300, 40)
                Dim first As AddFlow4Lib.afLink = a.OutLinks.Item(1)
                ' A link drawn with no style chosen is a spline.
                Assert.Equal(AddFlow4Lib.LinkStyleConstants.afSpline, first.LinkStyle)
                Toolbar("lin")                      ' the new link is still selected
                Assert.Equal(AddFlow4Lib.LinkStyleConstants.afPolyline, first.LinkStyle)
                Click(Canvas(), 500, 400)           ' nothing selected
                Toolbar("bez")
                Assert.Equal(MSComctlLib.ValueConstants.tbrPressed, mainFrm.Toolbar1.Buttons.Item("bez").Value)
                ' With no link selected, pressing "bez" only changes the style for new links. The
                ' old link stays a polyline.
                Assert.Equal(AddFlow4Lib.LinkStyleConstants.afPolyline, first.LinkStyle)
                LinkPx(60, 40, 300, 40)
                ' Item(2) is the link just drawn, and it takes the pressed Bezier style.
                Assert.Equal(AddFlow4Lib.LinkStyleConstants.afBezier, CType(a.OutLinks.Item(2), AddFlow4Lib.afLink).LinkStyle)
            End Sub)
    End Sub

    <Fact>
    Public Sub HoveringASmallNodeEnlargesItUntilLeftWithoutAnUndoStep()
        Run(Sub()
                StartEmpty()
                DrawNode("ini", 10, 150, 20, 160)
                Dim ini As AddFlow4Lib.afNode = NodeAtPx(10, 150)
                Hover(Canvas(), 15, 155)
                ' The width doubles from 160 to 320 and Left moves back by half the growth, 80
                ' twips from 150 to 70. The centre stays at 150 + 160 / 2 = 230 = 70 + 320 / 2.
                Assert.Equal({320, 150 - 80}, {CInt(ini.Width), CInt(ini.Left)})
                Hover(Canvas(), 300, 300)
                Assert.Equal({160, 150}, {CInt(ini.Width), CInt(ini.Left)})
                Toolbar("und")                      ' the drawing is the last step
                ' A single undo removes the node, so hovering added no undo step of its own.
                Assert.Equal(0, Kind(16).Count)
                ' Near the edge the node moves less than 80 and goes back just as far.
                DrawNode("ini", 2, 3, 12, 13)
                Dim edge As AddFlow4Lib.afNode = NodeAtPx(2, 3)
                ' The node starts at Left 30, Top 45 twips. A full 80-twip shift would take Left
                ' to −50.
                Hover(Canvas(), 7, 8)
                Hover(Canvas(), 300, 300)
                ' After the mouse leaves, the node is back exactly at 2 × 15 and 3 × 15 twips.
                Assert.Equal({30, 45}, {CInt(edge.Left), CInt(edge.Top)})
            End Sub)
    End Sub

    <Fact>
    Public Sub F2InACodeEditorListsTheDiagramNamesToInsertOrCopy()
        Run(Sub()
                StartEmpty()
                DrawNode("sta", 10, 10, 110, 70)
                Dim names As String = Nothing, text As String = Nothing
                Dim repository As frmRepository = Nothing
                Answer(Sub(f)
                           Dim d = CType(f, frmPropState)
                           ' This action text supplies the names "counter" and "limit" that F2
                           ' offers later.
                           d.txtAccionInput.Text = "counter = limit + 1;"
                           d.cmdValidar.PerformClick()
                       End Sub)
                DoubleClick(Canvas(), 60, 40)
                Answer(Sub(f)
                           Dim d = CType(f, frmPropState)
                           Dim editor = d.txtAccionMoore.Controls(0)
                           ' The repository opens while the state dialog is still modal, so its
                           ' answer is queued inside the state dialog's handler.
                           Answer(Sub(r)
                                      Dim rep = CType(r, frmRepository)
                                      repository = rep
                                      ' The list holds the names found in the action text, sorted:
                                      ' "counter,limit".
                                      names = String.Join(",", rep.cmbReposi.Items.Cast(Of String)())
                                      rep.cmbReposi.SelectedItem = "limit"
                                      rep.cmdInsert.PerformClick()
                                  End Sub)
                           Key(editor, Keys.F2)
                           text = d.txtAccionMoore.Text
                           Answer(Sub(r)
                                      Dim rep = CType(r, frmRepository)
                                      rep.cmbReposi.SelectedItem = "counter"
                                      rep.cmdCopy.PerformClick()
                                  End Sub)
                           Key(editor, Keys.F2)
                           d.cmdCancelar.PerformClick()
                       End Sub)
                DoubleClick(Canvas(), 60, 40)
                Assert.Equal("counter,limit", names)
                ' Insert puts "limit" into the empty Moore editor, so the editor holds just that
                ' name.
                Assert.Equal("limit", text)
                Assert.Equal("counter", Clipboard.GetText())
                ' A plain text box takes the name as well.
                Dim box As New TextBox
                Answer(Sub(r)
                           CType(r, frmRepository).cmbReposi.SelectedItem = "limit"
                           CType(r, frmRepository).cmdInsert.PerformClick()
                       End Sub)
                ' The form captured at the first F2 is called directly with a new TextBox. The
                ' queued handler then picks "limit" for that box.
                repository.Edita(Nothing, box, 0)
                Assert.Equal("limit", box.Text)
            End Sub)
    End Sub
End Class
