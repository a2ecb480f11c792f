''' <summary>
''' One test a job of the main window, driven through its menus, buttons and boxes.
''' </summary>
Public Class JobTests

    ''' <summary>
    ''' Opening shows sentence 1 of a three-line file with its first word selected and the total
    ''' count label. A later Open with save:=True queues the file name before Yes, so the file
    ''' dialog is answered first and the save question second.
    ''' </summary>
    <Fact>
    Public Sub Open_ShowsSentence1AndSelectsItsFirstWordAndAsksToSaveTheOpenFile()
        Using s As New Session(3)
            Dim f As Form1 = s.Start()
            ' The third line already carries tags, so opening feeds them into the lookup: the
            ' memory folder is empty here, yet clicking at 8 in "aa bb aa.", just after the second
            ' "aa", shows T3 for "aa".
            Dim a As String = s.Write("a.txt", "aa bb aa.", "cc dd.", "ee<T2> aa<T3>.")
            s.Open(a)
            Assert.Equal("aa bb aa.", f.TSentence.Text)
            Assert.Equal("1", f.TSentenceNo.Text)
            Assert.Equal("3 کا", f.TTotalSentence.Text)
            Assert.Equal("aa", f.TSentence.SelectedText)
            Assert.True(f.BNext.Enabled And s.TagButton("T1").Enabled And f.SaveToolStripMenuItem.Enabled)
            Assert.Equal(a, f.Text)
            s.ClickAt(8)
            Assert.Equal({"aa", "T3"}, {f.Lword.Text, f.LPos1.Text})

            ' Next moves to "cc dd." with "cc" selected, so T1 makes the line "cc<T1> dd.". The
            ' Yes to the save question then writes it into a.txt as its second line.
            f.BNext.PerformClick()
            s.TagButton("T1").PerformClick()
            Dim b As String = s.Write("b.txt", "gg hh.", "ii jj.")
            s.Open(b, save:=True)
            Assert.Equal("Do you want to save the existing file?", s.Messages.Last())
            Assert.Equal("cc<T1> dd.", File.ReadAllLines(a)(1))
            ' Undo right after opening b.txt changes nothing, so no tag step from a.txt carries
            ' over into the new file.
            f.UndoToolStripMenuItem.PerformClick()
            Assert.Equal({"gg hh.", "1", b}, {f.TSentence.Text, f.TSentenceNo.Text, f.Text})
            f.BNext.PerformClick()
            Assert.Equal({"ii jj.", "2"}, {f.TSentence.Text, f.TSentenceNo.Text})
        End Using
    End Sub

    ''' <summary>
    ''' With 23 tags, T22 and T23 sit in the combo box, and choosing an item there tags the selected
    ''' word as a button does.
    ''' </summary>
    <Fact>
    Public Sub Tag_InsertsTheTagAfterTheSelectedWordAndSelectsTheNext()
        Using s As New Session(23)
            Dim f As Form1 = s.Start()
            s.Open(s.Write("a.txt", "aa bb cc۔"))
            s.TagButton("T2").PerformClick()
            ' Each tag goes straight after the selected word, and the selection moves on to the
            ' next word.
            Assert.Equal("aa<T2> bb cc۔", f.TSentence.Text)
            Assert.Equal("bb", f.TSentence.SelectedText)
            f.Controls.OfType(Of ComboBox).Single().SelectedItem = "T23"
            Assert.Equal("aa<T2> bb<T23> cc۔", f.TSentence.Text)
            ' A word runs to the next space, so the ۔ stays part of "cc۔" and the tag lands after
            ' it.
            Assert.Equal({"cc۔", "cc۔"}, {f.TSentence.SelectedText, f.Lword.Text})
            s.TagButton("T1").PerformClick()
            Assert.Equal("aa<T2> bb<T23> cc۔<T1>", f.TSentence.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Move_NextPreviousAndANumberGoBetweenSentencesKeepingTheTags()
        Using s As New Session(3)
            Dim f As Form1 = s.Start()
            Dim a As String = s.Write("a.txt", "aa bb.", "cc dd.", "ee ff.")
            s.Open(a)
            s.TagButton("T1").PerformClick()
            f.BNext.PerformClick()
            Assert.Equal({"cc dd.", "2"}, {f.TSentence.Text, f.TSentenceNo.Text})
            ' Next writes the tagged sentence back to a.txt before moving, so the file already
            ' holds it.
            Assert.Equal("aa<T1> bb.", File.ReadAllLines(a)(0))
            f.BNext.PerformClick()
            f.BNext.PerformClick()
            ' Next on the last sentence stays there and shows one message. The list holds only
            ' that message, so nothing was asked earlier.
            Assert.Equal({"یہ آخری فقرہ ہے"}, s.Messages)
            s.TagButton("T2").PerformClick()

            ' Jumping keeps sentence 3's tag, which shows when the test jumps back to 3. Undo
            ' after the jump finds nothing to take back.
            Jump(f, "1")
            f.UndoToolStripMenuItem.PerformClick()
            Assert.Equal("aa<T1> bb.", f.TSentence.Text)
            ' Previous on sentence 1 shows a message. 4 is past the last of three sentences, so
            ' that jump leaves sentence 1 showing.
            f.BPrevious.PerformClick()
            Assert.Equal("یہ پہلا فقرہ ہے", s.Messages.Last())
            Jump(f, "4")
            Assert.Equal({"aa<T1> bb.", "1"}, {f.TSentence.Text, f.TSentenceNo.Text})
            Jump(f, "3")
            Assert.Equal("ee<T2> ff.", f.TSentence.Text)
            ' With "x" in the number box, Previous still goes from 3 to 2. So it counts from the
            ' sentence shown, not the box, and it rewrites the box to "2".
            f.TSentenceNo.Text = "x"
            f.BPrevious.PerformClick()
            Assert.Equal({"cc dd.", "2"}, {f.TSentence.Text, f.TSentenceNo.Text})
            s.TagButton("T3").PerformClick()
            Assert.Equal("cc<T3> dd.", f.TSentence.Text)
            ' The undo drops cc's T3, and a jump to "x" keeps sentence 2 and puts "2" back. Next
            ' from an empty box also counts from the sentence shown.
            f.UndoToolStripMenuItem.PerformClick()
            Jump(f, "x")
            Assert.Equal("2", f.TSentenceNo.Text)
            f.TSentenceNo.Text = ""
            f.BNext.PerformClick()
            Assert.Equal({"ee<T2> ff.", "3"}, {f.TSentence.Text, f.TSentenceNo.Text})
            ' The click at 9 puts the caret after "ff" of sentence 3. After jumping to 2, the
            ' first word is selected again, so T3 tags "cc". The result also shows the undone tag
            ' was not written.
            s.ClickAt(9)
            Jump(f, "2")
            s.TagButton("T3").PerformClick()
            Assert.Equal("cc<T3> dd.", f.TSentence.Text)
        End Using
    End Sub

    ''' <summary>
    ''' Types a sentence number and sends Enter as a key press, which is how the form is asked to
    ''' jump.
    ''' </summary>
    Private Shared Sub Jump(ByVal f As Form1, ByVal no As String)
        f.TSentenceNo.Text = no
        Session.Raise(f.TSentenceNo, "OnKeyPress", New KeyPressEventArgs(ControlChars.Cr))
    End Sub

    ''' <summary>
    ''' The memory file is written before Start, so it is read at startup. There "aa" has T5, T3, T4
    ''' and T1, and it gains T2 from tagging in sentence 1. Only four tags show, sorted, and T5 is
    ''' dropped.
    ''' </summary>
    <Fact>
    Public Sub LookUp_ShowsAtMostFourSortedTagsOfTheWordBeforeTheCursor()
        Using s As New Session(5)
            s.Write(Path.Combine("memory", "m.txt"), "aa<T5> bb<T1>", "aa<T3> aa<T4> aa<T1>")
            Dim f As Form1 = s.Start()
            s.Open(s.Write("a.txt", "aa bb.", "cc aa bb."))
            s.TagButton("T2").PerformClick()
            f.BNext.PerformClick()
            ' In "cc aa bb." position 5 is just after "aa".
            s.ClickAt(5)
            Assert.Equal("aa", f.Lword.Text)
            Assert.Equal({"T1", "T2", "T3", "T4"}, s.Tags)
            ' The key is raised without moving the caret, so the lookup uses 3, just past the
            ' space. It shows "cc", the word before it, which has no tags.
            f.TSentence.SelectionStart = 3
            Session.Raise(f.TSentence, "OnKeyDown", New KeyEventArgs(Keys.Right))
            Assert.Equal("cc", f.Lword.Text)
            Assert.Equal({"", "", "", ""}, s.Tags)
            ' At 7 the caret is inside "bb", and the whole word is looked up, finding T1 from the
            ' memory file.
            f.TSentence.SelectionStart = 7
            Session.Raise(f.TSentence, "OnKeyDown", New KeyEventArgs(Keys.Left))
            Assert.Equal({"bb", "T1"}, {f.Lword.Text, f.LPos1.Text})
            ' With nothing before the caret, the word and tag labels are blanked rather than left
            ' from the last lookup.
            f.TSentence.SelectionStart = 0
            Session.Raise(f.TSentence, "OnKeyDown", New KeyEventArgs(Keys.Right))
            Assert.Equal({"", ""}, {f.Lword.Text, f.LPos1.Text})
        End Using
    End Sub

    <Fact>
    Public Sub Contexts_ListFileLineAndSentenceOfEachPlaceWhereTheWordHadTheTag()
        Using s As New Session(3)
            Dim m1 As String = s.Write(Path.Combine("memory", "m1.txt"), "aa<T1>", "bb<T2> aa<T3>.")
            Dim m2 As String = s.Write(Path.Combine("memory", "m2.txt"), "aa<T3>.")
            Dim f As Form1 = s.Start()
            s.Open(s.Write("a.txt", "aa bb."))
            s.ClickAt(2)
            Assert.Equal({"T1", "T3", "", ""}, s.Tags)
            Session.Raise(f.LPos2, "OnDoubleClick", EventArgs.Empty)
            Dim c As ContextForm = Application.OpenForms.OfType(Of ContextForm).Single()
            Assert.Equal("aa<T3>", c.Text)
            Assert.Equal("File Name: " & m1 & vbCrLf & "Line No: 2" & vbCrLf & "bb<T2> aa<T3>." & vbCrLf & vbCrLf &
                         "File Name: " & m2 & vbCrLf & "Line No: 1" & vbCrLf & "aa<T3>." & vbCrLf & vbCrLf, c.TContext.Text)
        End Using
    End Sub

    ''' <summary>
    ''' Each tag click is undone in turn, back to the plain sentence, and the selection returns to
    ''' "aa". Undo does not remove a tag from the memory, since T1 still shows for "aa" beside T3.
    ''' </summary>
    <Fact>
    Public Sub Undo_PutsBackTheSentenceBeforeEachTagAndNothingAfterNext()
        Using s As New Session(3)
            Dim f As Form1 = s.Start()
            s.Open(s.Write("a.txt", "aa bb cc.", "dd ee."))
            s.TagButton("T1").PerformClick()
            s.TagButton("T2").PerformClick()
            f.UndoToolStripMenuItem.PerformClick()
            Assert.Equal("aa<T1> bb cc.", f.TSentence.Text)
            f.UndoToolStripMenuItem.PerformClick()
            Assert.Equal("aa bb cc.", f.TSentence.Text)
            s.TagButton("T3").PerformClick()
            Assert.Equal("aa<T3> bb cc.", f.TSentence.Text)
            s.ClickAt(2)
            Assert.Equal({"T1", "T3", "", ""}, s.Tags)

            ' After Next, undo has nothing to put back in the new sentence.
            f.BNext.PerformClick()
            f.UndoToolStripMenuItem.PerformClick()
            Assert.Equal("dd ee.", f.TSentence.Text)
        End Using
    End Sub

    ''' <summary>
    ''' Save writes every sentence, keeping the non-ASCII line intact in UTF-8. Save As then makes
    ''' b.txt the file named in the title and the one later saves go to.
    ''' </summary>
    <Fact>
    Public Sub Save_WritesAllSentencesInUtf8AndSaveAsMakesTheNewFileCurrent()
        Using s As New Session(3)
            Dim f As Form1 = s.Start()
            Dim a As String = s.Write("a.txt", "aa bb.", "کتاب ہے۔")
            s.Open(a)
            s.TagButton("T1").PerformClick()
            f.SaveToolStripMenuItem.PerformClick()
            Assert.Equal({"aa<T1> bb.", "کتاب ہے۔"}, File.ReadAllLines(a, System.Text.Encoding.UTF8))

            Dim b As String = Path.Combine(s.Folder, "b.txt")
            ' The selection has moved on to "bb.", so T2 lands after its period.
            s.TagButton("T2").PerformClick()
            ' The answer is queued before the click, since the dialog blocks until the timer
            ' answers it.
            s.Answer(Session.FileName(b, "Save"))
            f.SaveAsToolStripMenuItem.PerformClick()
            Assert.Equal(b, f.Text)
            Assert.Equal({"aa<T1> bb.<T2>", "کتاب ہے۔"}, File.ReadAllLines(b, System.Text.Encoding.UTF8))
            ' BSave writes the box text as typed into b.txt, while a.txt keeps only its first
            ' save.
            f.TSentence.Text = "xx."
            f.BSave.PerformClick()
            Assert.Equal({"xx.", "کتاب ہے۔"}, File.ReadAllLines(b, System.Text.Encoding.UTF8))
            Assert.Equal("aa<T1> bb.", File.ReadAllLines(a)(0))
        End Using
    End Sub

    ''' <summary>
    ''' The memory file is written after Start, so it is not read until the rebuild. The rebuild
    ''' also drops aa's T1, which came from tagging, not from the folder.
    ''' </summary>
    <Fact>
    Public Sub RebuildMemory_EmptiesTheMemoryAndReadsTheMemoryFolderAgain()
        Using s As New Session(3)
            Dim f As Form1 = s.Start()
            s.Open(s.Write("a.txt", "aa bb."))
            s.TagButton("T1").PerformClick()
            s.Write(Path.Combine("memory", "m.txt"), "bb<T2>")
            s.ClickAt(2)
            Assert.Equal("T1", f.LPos1.Text)
            f.MBuildHistory.PerformClick()
            s.ClickAt(2)
            Assert.Equal("", f.LPos1.Text)
            ' Position 9 in "aa<T1> bb." is just after "bb".
            s.ClickAt(9)
            Assert.Equal({"bb", "T2"}, {f.Lword.Text, f.LPos1.Text})
        End Using
    End Sub

    <Fact>
    Public Sub About_ShowsTheNotice()
        Using s As New Session(3)
            s.Start().AboutToolStripMenuItem.PerformClick()
            Assert.StartsWith("Developed by", s.Messages.Single())
        End Using
    End Sub

    ''' <summary>
    ''' Yes is queued before Exit, so the single save question gets it; the form then closes and the
    ''' tag reaches a.txt.
    ''' </summary>
    <Fact>
    Public Sub Exit_AsksToSaveTheOpenFileAndYesSavesIt()
        Using s As New Session(3)
            Dim f As Form1 = s.Start()
            Dim a As String = s.Write("a.txt", "aa bb.")
            s.Open(a)
            s.TagButton("T1").PerformClick()
            s.Answer(Session.Press("Yes"))
            f.ExitToolStripMenuItem.PerformClick()
            Assert.Equal("Do you want to save the file?", s.Messages.Single())
            Assert.True(f.IsDisposed)
            Assert.Equal("aa<T1> bb.", File.ReadAllLines(a)(0))
        End Using
    End Sub
End Class
