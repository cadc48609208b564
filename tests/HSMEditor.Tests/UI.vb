Imports System.Reflection
Imports System.Threading
Imports HSM_Editor

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's windows on one UI thread, as the program does, delivers the user's mouse,
''' keyboard, toolbar and menu actions as WinForms delivers them, and answers modal dialogs.
''' </summary>
Friend Module UI
    Private host As Form
    Private ReadOnly answers As New Queue(Of Action(Of Form))
    Private ReadOnly answering As New HashSet(Of Form)
    Private replyFailure As Exception
    Private ReadOnly answered As New List(Of Form)
    Private WithEvents ticker As System.Windows.Forms.Timer

    ''' <summary>Runs body on the UI thread and rethrows its failure; no answer may be left over.</summary>
    Public Sub Run(body As Action, Optional allAnswered As Boolean = True)
        If host Is Nothing Then StartThread()
        Dim failure As Exception = Nothing
        host.Invoke(New MethodInvoker(Sub()
                                          Try
                                              body()
                                          Catch ex As Exception
                                              failure = ex
                                          End Try
                                      End Sub))
        Dim left As Integer = answers.Count
        answers.Clear()
        If failure Is Nothing Then failure = replyFailure
        replyFailure = Nothing
        If failure IsNot Nothing Then Throw New Exception(failure.ToString())
        If allAnswered Then Assert.True(left = 0, left & " expected dialog(s) never appeared")
    End Sub

    Private Sub StartThread()
        Dim ready As New ManualResetEvent(False)
        Dim startFailure As Exception = Nothing
        Dim t As New Thread(Sub()
                                Try
                                    host = New Form With {.ShowInTaskbar = False}
                                    Dim h = host.Handle
                                Catch ex As Exception
                                    startFailure = ex    ' e.g. no X display
                                    host = Nothing
                                    ready.Set()
                                    Return
                                End Try
                                ticker = New System.Windows.Forms.Timer With {.Interval = 50, .Enabled = True}
                                ' An exception in an event of the program fails the test instead of opening an error box.
                                AddHandler Application.ThreadException, Sub(sender, e) If replyFailure Is Nothing Then replyFailure = e.Exception
                                ready.Set()
                                Application.Run()
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        ready.WaitOne()
        If startFailure IsNot Nothing Then Throw New Exception("the UI thread could not start", startFailure)
    End Sub

    ''' <summary>The next modal dialog that opens gets this answer.</summary>
    Public Sub Answer(reply As Action(Of Form))
        answers.Enqueue(reply)
    End Sub

    ''' <summary>Answers the next modal dialog by clicking the button with this caption.</summary>
    Public Sub AnswerButton(caption As String)
        Answer(Sub(f) ClickButton(f, caption))
    End Sub

    ''' <summary>Answers the next input box or file dialog with this text (ticking its check box if asked), then OK (or Open/Save).</summary>
    Public Sub AnswerText(text As String, Optional tick As Boolean = False)
        Answer(Sub(f)
                   If tick Then CType(Find(f, Function(c) TypeOf c Is CheckBox), CheckBox).Checked = True
                   Dim box As Control = Find(f, Function(c) TypeOf c Is TextBox OrElse (TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown))
                   box.Text = text
                   For Each caption In {"OK", "Open", "Save"}
                       If Find(f, Function(c) TypeOf c Is Button AndAlso c.Text.Replace("&", "") = caption) IsNot Nothing Then
                           ClickButton(f, caption)
                           Exit For
                       End If
                   Next
               End Sub)
    End Sub

    Private Sub ticker_Tick(sender As Object, e As EventArgs) Handles ticker.Tick
        If answers.Count = 0 Then Exit Sub
        ' The newest modal dialog not being answered yet gets the answer, so a dialog that an
        ' answer opens (a message box over a property dialog) is answered in turn.
        Dim target As Form = Nothing
        For Each f As Form In Application.OpenForms
            If f.Modal AndAlso f.Visible AndAlso Not answering.Contains(f) Then target = f
        Next
        If target Is Nothing Then Exit Sub
        ' The answer runs after the tick returns: the timer does not tick again inside its own
        ' handler, so a dialog opened by the answer would never be answered.
        answering.Add(target)
        If Not answered.Contains(target) Then answered.Add(target)
        Dim reply = answers.Dequeue()
        host.BeginInvoke(New MethodInvoker(Sub()
                                               Try
                                                   reply(target)
                                               Catch ex As Exception
                                                   ' A failed answer closes its dialog, so the test ends and Run reports it.
                                                   If replyFailure Is Nothing Then replyFailure = ex
                                                   target.Close()
                                               Finally
                                                   answering.Remove(target)
                                               End Try
                                           End Sub))
    End Sub

    Public Function Find(root As Control, match As Func(Of Control, Boolean)) As Control
        For Each c As Control In root.Controls
            If match(c) Then Return c
            Dim inner = Find(c, match)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    Public Sub ClickButton(f As Control, caption As String)
        CType(Find(f, Function(c) TypeOf c Is Button AndAlso c.Text.Replace("&", "") = caption), Button).PerformClick()
    End Sub

    ''' <summary>Starts the program as modMain does without arguments: main window and HSM_0000.</summary>
    Public Function StartEmpty() As frmMain
        ' A fresh program numbers its new documents from HSM_0000 again.
        GetType(clsSaveLoad).GetField("numDoc", BindingFlags.Static Or BindingFlags.NonPublic).SetValue(Nothing, 0)
        Dim frm As New frmMain
        mainFrm = frm
        mainFrm.InitMainFrm("", True)
        Return frm
    End Function

    ''' <summary>Closes every window of the program; documents answer "No" to saving.</summary>
    Public Sub CloseAll()
        Run(Sub()
                If mainFrm Is Nothing OrElse mainFrm.IsDisposed Then Exit Sub
                For Each child As Form In mainFrm.MdiChildren
                    AnswerButton("No")
                Next
                mainFrm.Close()
                mainFrm.Dispose()
                ' Dialogs are hidden, not disposed, when closed; left to the finalizer, a message
                ' box would be removed from its owner after the owner's fonts are gone.
                For Each f In answered
                    If Not f.IsDisposed Then f.Dispose()
                Next
                answered.Clear()
            End Sub, False)
    End Sub

    ''' <summary>Answers the next message box with this button and adds its text (Mono draws it, no label) to texts.</summary>
    Public Sub AnswerMessage(caption As String, texts As List(Of String))
        Answer(Sub(f)
                   texts.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)))
                   ClickButton(f, caption)
               End Sub)
    End Sub

    ''' <summary>A unique path under /tmp for a diagram file of one test.</summary>
    Public Function TempHsm() As String
        Return "/tmp/hsmtest_" & Guid.NewGuid().ToString("N").Substring(0, 8) & ".hsm"
    End Function

    Public Function Doc() As frmDoc
        Return CType(mainFrm.ActiveMdiChild, frmDoc)
    End Function

    ''' <summary>Every copy of a menu item in the main window's bar as Mono shows it while a document is open
    ''' (the document's menu merged with the main window's), by its path of captions without "&".</summary>
    Public Function Merged(ParamArray path() As String) As MenuItem()
        Dim items As IEnumerable(Of Menu) = {Doc().MergedMenu}
        For Each caption In path
            items = items.SelectMany(Function(m) m.MenuItems.Cast(Of MenuItem)()).Where(Function(m) m.Text.Replace("&", "") = caption).ToArray()
        Next
        Return items.Cast(Of MenuItem)().ToArray()
    End Function

    ''' <summary>The diagram control that the document's AxAddFlow hosts.</summary>
    Public Function Canvas(Optional d As frmDoc = Nothing) As Control
        If d Is Nothing Then d = Doc()
        Return d.AddFlow1.Controls(0)
    End Function

    Private Sub Raise(ctl As Control, method As String, e As EventArgs)
        ctl.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(ctl, {e})
    End Sub

    Public Sub Drag(ctl As Control, x1 As Integer, y1 As Integer, x2 As Integer, y2 As Integer, Optional button As MouseButtons = MouseButtons.Left)
        Raise(ctl, "OnMouseDown", New MouseEventArgs(button, 1, x1, y1, 0))
        Raise(ctl, "OnMouseMove", New MouseEventArgs(button, 0, (x1 + x2) \ 2, (y1 + y2) \ 2, 0))
        Raise(ctl, "OnMouseMove", New MouseEventArgs(button, 0, x2, y2, 0))
        Raise(ctl, "OnMouseUp", New MouseEventArgs(button, 1, x2, y2, 0))
    End Sub

    Public Sub Click(ctl As Control, x As Integer, y As Integer, Optional button As MouseButtons = MouseButtons.Left)
        Raise(ctl, "OnMouseDown", New MouseEventArgs(button, 1, x, y, 0))
        Raise(ctl, "OnMouseUp", New MouseEventArgs(button, 1, x, y, 0))
    End Sub

    Public Sub DoubleClick(ctl As Control, x As Integer, y As Integer, Optional button As MouseButtons = MouseButtons.Left)
        Click(ctl, x, y, button)
        Raise(ctl, "OnMouseDown", New MouseEventArgs(button, 2, x, y, 0))
        Raise(ctl, "OnMouseUp", New MouseEventArgs(button, 2, x, y, 0))
    End Sub

    Public Sub Hover(ctl As Control, x As Integer, y As Integer)
        Raise(ctl, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, x, y, 0))
    End Sub

    Public Sub Key(ctl As Control, k As Keys)
        Raise(ctl, "OnKeyDown", New KeyEventArgs(k))
        Raise(ctl, "OnKeyUp", New KeyEventArgs(k))
    End Sub

    ''' <summary>Clicks a toolbar button of the main window as the user does.</summary>
    Public Sub Toolbar(key As String)
        Dim bar = CType(Find(mainFrm.Toolbar1, Function(c) TypeOf c Is ToolBar), ToolBar)
        For Each b As ToolBarButton In bar.Buttons
            If b.Text = key Then
                Raise(bar, "OnButtonClick", New ToolBarButtonClickEventArgs(b))
                Exit Sub
            End If
        Next
        Throw New ArgumentException("no toolbar button " & key)
    End Sub

    ''' <summary>Draws a node of the kind of the toolbar button over the rectangle.</summary>
    Public Sub DrawNode(buttonKey As String, x1 As Integer, y1 As Integer, x2 As Integer, y2 As Integer)
        Toolbar(buttonKey)
        Drag(Canvas(), x1, y1, x2, y2)
    End Sub
End Module
