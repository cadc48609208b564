Imports System.IO
Imports System.Text.RegularExpressions
Imports HSM_Editor

Public Class FileTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    <Fact>
    Public Sub NewMenuAndNewButtonOpenFurtherEmptyDocuments()
        Run(Sub()
                StartEmpty()
                mainFrm.mnuFileNew.PerformClick()
                Assert.Equal("HSM_0001", Doc().Text)
                Toolbar("new")
                Assert.Equal("HSM_0002", Doc().Text)
                Assert.Equal(3, mainFrm.MdiChildren.Length)
            End Sub)
    End Sub

    <Fact>
    Public Sub OpenShowsDialogBringsOpenFileToFrontAndRefusesNonDiagrams()
        Dim file = TempHsm(), other = TempHsm()
        IO.File.WriteAllText(other, "not a diagram")
        Run(Sub()
                Dim first = StartEmpty().ActiveMdiChild
                Doc().AddFlow1.SaveFile(file)
                AnswerText(file)
                mainFrm.mnuFileOpen.PerformClick()
                Dim opened = Doc()
                Assert.Equal(Path.GetFileNameWithoutExtension(file), opened.Text)
                Assert.False(opened.AddFlow1.ReadOnly)
                ' The open file again, from the button: its window comes to the front.
                first.Activate()
                AnswerText(file)
                Toolbar("ope")
                Assert.Same(opened, Doc())
                Assert.Equal(2, mainFrm.MdiChildren.Length)
                ' After it is closed, opening it again gives a new window, read-only when the box is ticked.
                opened.Close()
                AnswerText(file, True)
                Toolbar("ope")
                Assert.NotSame(opened, Doc())
                Assert.True(Doc().AddFlow1.ReadOnly)
                Assert.Equal(Path.GetFileNameWithoutExtension(file), Doc().Text)
                AnswerText(other)
                Toolbar("ope")
                Assert.Equal(2, mainFrm.MdiChildren.Length)
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveAsksNameWritesTreeListKeepsBakAndRefusesReadOnly()
        Dim file = TempHsm()
        Run(Sub()
                StartEmpty()
                AnswerText(file)
                Toolbar("sav")
                ' The title and the generated [Name] come from /tmp/x.hsm as they would from c:\x.hsm.
                Dim name = Path.GetFileNameWithoutExtension(file)
                Assert.Equal(name, Doc().Text)
                Dim text = IO.File.ReadAllText(file)
                Dim m = Regex.Match(text, "\r\n\(SLO\]\r\n[\s\S]*\[SLO\)#(\d+)\s*$")
                Assert.True(m.Success, text)
                Assert.Equal(CInt(m.Groups(1).Value), text.LastIndexOf("[SLO)#") + 6 - m.Index)
                ' The tree list carries the name the file is saved under.
                Assert.Matches("\[Name\]\r\n +" & Regex.Escape(name) & "\r\n", text)
                ' Saved again: no dialog, the previous file becomes .bak.
                IO.File.AppendAllText(file, "previous")
                Toolbar("sav")
                Assert.Equal(text & "previous", IO.File.ReadAllText(file & ".bak"))
                ' A read-only file is refused with a message.
                IO.File.Delete(file & ".bak")
                SetAttr(file, FileAttribute.ReadOnly)
                Dim messages As New List(Of String)
                AnswerMessage("OK", messages)
                Toolbar("sav")
                SetAttr(file, FileAttribute.Normal)
                Assert.Contains("I can't save the changes in:", messages(0))
                Assert.False(IO.File.Exists(file & ".bak"))
            End Sub)
    End Sub

    <Fact>
    Public Sub SavingAnInvalidDiagramSaysThereAreErrorsInNodes()
        Dim file = TempHsm(), messages As New List(Of String)
        Run(Sub()
                StartEmpty()
                DrawNode("sta", 40, 40, 140, 100)
                AnswerText(file)
                AnswerMessage("OK", messages)
                Toolbar("sav")
            End Sub)
        Assert.Contains("There are errors in nodes", messages(0))
    End Sub

    <Fact>
    Public Sub ClosingAChangedDocumentAsksToSave()
        Dim file = TempHsm()
        Run(Sub()
                StartEmpty()
                Dim d = Doc()
                d.mnuHideComments.PerformClick()
                AnswerButton("Cancel")
                d.mnuFileClose.PerformClick()
                Assert.False(d.IsDisposed)
                AnswerButton("Yes")
                AnswerText(file)
                d.mnuFileClose.PerformClick()
                Assert.True(d.IsDisposed)
                ' Saved as "sav" saves: with the tree list generated for the new name.
                Assert.Matches("\[Name\]\r\n +" & Regex.Escape(Path.GetFileNameWithoutExtension(file)) & "\r\n", IO.File.ReadAllText(file))
                mainFrm.mnuFileNew.PerformClick()
                Dim changed = Doc()
                changed.mnuHideComments.PerformClick()
                mainFrm.mnuFileNew.PerformClick()
                Dim unchanged = Doc()
                ' Cancel on exit keeps the program and every document open, though a later document is unchanged.
                AnswerButton("Cancel")
                unchanged.mnuFileExit.PerformClick()
                Assert.True(mainFrm.Visible AndAlso Not changed.IsDisposed AndAlso Not unchanged.IsDisposed)
                ' Exiting asks too; No discards the change.
                AnswerButton("No")
                Doc().mnuFileExit.PerformClick()
                Assert.True(mainFrm.IsDisposed OrElse Not mainFrm.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub FileExitEndsTheProgram()
        Run(Sub()
                StartEmpty()
                Dim d = Doc()
                d.mnuFileExit.PerformClick()
                Assert.True(mainFrm.IsDisposed OrElse Not mainFrm.Visible)
                Assert.True(d.IsDisposed)
            End Sub)
    End Sub
End Class
