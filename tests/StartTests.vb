''' <summary>
''' Checks what Form1 does at start: it builds tag buttons and a drop-down from tagset.txt. It also
''' shows a message when that file or the memory folder is missing.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub Start_MakesButtonsForTags1To21AndTheRestGoIntoTheDropDown()
        Using s As New Session(23)
            Dim f As Form1 = s.Start()
            Dim tagButtons = f.Controls.OfType(Of Button).Where(Function(b) b.Text.StartsWith("T")).Select(Function(b) b.Text)
            ' Of 23 tags, 21 get buttons, in any control order, and T22 and T23 go into the single
            ' combo box.
            Assert.Equal(Enumerable.Range(1, 21).Select(Function(i) "T" & i), tagButtons.OrderBy(Function(t) CInt(t.Substring(1))))
            Assert.Equal(New Drawing.Point(12 + 88, 452), s.TagButton("T9").Location)
            Dim combo As ComboBox = f.Controls.OfType(Of ComboBox).Single()
            Assert.Equal({"T22", "T23"}, combo.Items.Cast(Of String))
            ' A normal start shows no message box.
            Assert.Empty(s.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub Start_WithoutTagsetSaysSoAndCloses()
        Using s As New Session(0)
            Dim f As Form1 = s.Start()
            Assert.Equal("tagset.txt file does not exist", s.Messages.First())
            ' The test accepts the form either disposed or hidden after the message.
            Assert.True(f.IsDisposed OrElse Not f.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub Start_WithoutMemoryFolderSaysSo()
        Using s As New Session(3, memory:=False)
            s.Start()
            ' The message begins with the memory folder's full path under the session folder.
            Assert.StartsWith(s.Folder, s.Messages.Single())
            Assert.EndsWith("memory does not exist", s.Messages.Single())
        End Using
    End Sub
End Class
