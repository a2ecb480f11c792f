''' <summary>
''' The rules the jobs rest on: how the memory groups a word's tags, and the undo ring.
''' </summary>
Public Class RuleTests

    ''' <summary>
    ''' A POS is built with its first tag, line and file. Tags and files come out sorted, while a
    ''' file's lines stay in the order added with duplicates kept, so NN's b.txt list is 3, 1, 3.
    ''' </summary>
    <Fact>
    Public Sub POS_GroupsByTagThenFileThenLineAllSortedButTheLines()
        Dim p As New POS("VB", 4, "b.txt")
        p.Add("NN", 3, "b.txt")
        p.Add("NN", 7, "a.txt")
        p.Add("NN", 1, "b.txt")
        p.Add("NN", 3, "b.txt")
        Assert.Equal({"NN", "VB"}, p.pos.Keys.Cast(Of String))
        Dim nn As POSContext = p.pos("NN")
        Assert.Equal({"a.txt", "b.txt"}, nn.files.Keys.Cast(Of String))
        Assert.Equal({7}, CType(nn.files("a.txt"), ArrayList).Cast(Of Integer))
        Assert.Equal({3, 1, 3}, CType(nn.files("b.txt"), ArrayList).Cast(Of Integer))
    End Sub

    ''' <summary>
    ''' Thirteen words leave room for twelve clicks of T1, the only tag, and texts(i) is the
    ''' sentence after i tags.
    ''' </summary>
    <Fact>
    Public Sub Undo_GoesBackElevenStepsThenTheRingHasWrapped()
        Using s As New Session(1)
            Dim f As Form1 = s.Start()
            s.Open(s.Write("a.txt", String.Join(" ", Enumerable.Repeat("w", 13)) & "."))
            Dim texts As New List(Of String)
            For i As Integer = 1 To 12
                texts.Add(f.TSentence.Text)
                s.TagButton("T1").PerformClick()
            Next
            For i As Integer = 11 To 1 Step -1
                f.UndoToolStripMenuItem.PerformClick()
                Assert.Equal(texts(i), f.TSentence.Text)
            Next
            ' Eleven undos reach texts(1) and a twelfth leaves it there, so the ring holds eleven
            ' earlier sentences and texts(0) is lost.
            f.UndoToolStripMenuItem.PerformClick()
            Assert.Equal(texts(1), f.TSentence.Text)
        End Using
    End Sub
End Class
