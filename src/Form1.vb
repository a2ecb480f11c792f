#Region "Imports Statements"

Imports System.IO
Imports System.Collections
#End Region

Public Class Form1
    

#Region "Global Variables"

    Private totalLines As Integer                   'Total number of sentences in the opened file
    Private sentenceNo As Integer = 0               'View the sentence number of the file
    Private lastCursorPos As Integer = 1            'Last Cursor Position
    Private selectionLen As Integer                 'Word selection -- Not left to user choice

    'Array to store the sentences of the file
    Private sentence() As String
    'Array to store the PoS tag set
    Private tagSet() As String
    'Creating array of buttons
    Private posNo As Integer
    ''' <summary>
    ''' Indices 1 to 21 hold the tag buttons. Tags beyond 21 go into CBPos.
    ''' </summary>
    Private BPos(22) As Button
    Private CBPos As New ComboBox

    Private FILE_NAME As String = ""

    'Undo buffer
    Private uBuffer(10) As UndoBuffer
    ''' <summary>
    ''' This starts at 10 so that the first increment in BPos_Click wraps to slot 0.
    ''' </summary>
    Private undoPointer As Integer = 10
    'Last Word - Upto last cursor
    Private lastWord As String

    Private taggedWords As New SortedList
#End Region


#Region "Menu Items Handlers"


    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        Dim ret As DialogResult
        OpenFileDialog1.Filter = "Text Files(*.txt)|*.txt" ' Filtering the file formats for open dialog
        ret = OpenFileDialog1.ShowDialog       ' Open dialog appear and store the choosen button value in ret

        If ret = DialogResult.OK Then       ' Condition to check this

            'Show save dialog
            If FILE_NAME <> "" Then
                If MessageBox.Show("Do you want to save the existing file?", "Save File", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    'Save file
                    Me.SaveToolStripMenuItem_Click(sender, e)
                End If
            End If

            'Read file 
            FILE_NAME = OpenFileDialog1.FileName
            sentence = IO.File.ReadAllLines(FILE_NAME, System.Text.Encoding.UTF8)
            ' An empty file is shown as one empty sentence.
            If sentence.Length = 0 Then ReDim sentence(0)
            ' totalLines is the last index, not the count. The count shown is totalLines + 1.
            totalLines = sentence.Length - 1

            sentenceNo = 0
            ResetUndoBuffer()
            TSentence.Text = sentence(0)
            TSentenceNo.Text = 1            'Sentence number
            TTotalSentence.Text = (totalLines + 1) & " کا"

            'Make buttons enabled
            BNext.Enabled = True
            BPrevious.Enabled = True
            TSentenceNo.Enabled = True
            TSentence.Enabled = True
            Dim i As Integer = 1
            Do While i <= posNo And i <= 21
                BPos(i).Enabled = True
                i = i + 1
            Loop
            If posNo > 21 Then
                CBPos.Enabled = True
            End If
            BSave.Enabled = True
            LPos1.Enabled = True
            LPos2.Enabled = True
            LPos3.Enabled = True
            LPos4.Enabled = True
            LPos1.Text = ""
            LPos2.Text = ""
            LPos3.Text = ""
            LPos4.Text = ""
            Lword.Text = ""

            SaveAsToolStripMenuItem.Enabled = True
            SaveToolStripMenuItem.Enabled = True
            UndoToolStripMenuItem.Enabled = True

            'Focus and select the first word
            TSentence.Focus()
            TSentence.SelectionStart = 0
            ' A sentence with no space, or one starting with a space, leaves the selection and
            ' lastCursorPos untouched.
            If TSentence.Text.IndexOf(" ") > 0 Then
                TSentence.SelectionLength = TSentence.Text.IndexOf(" ")
                ' The length of the first word equals the index of the first space. For "abc def"
                ' both are 3.
                lastCursorPos = TSentence.SelectionLength 'This will always be at Space
                FindMemory(lastCursorPos)
            End If

            'Update the memory by reading the file
            MemoryFromFile(FILE_NAME)

            'Change the window title 
            Me.Text = FILE_NAME

        End If


    End Sub


    Private Sub BNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BNext.Click

        'Enable next button untill last sentence
        If sentenceNo + 1 <= totalLines Then

            'save last modifications into array
            sentence(sentenceNo) = TSentence.Text

            'increae the sentence no by 1 
            Dim lSentenceNo As Integer = sentenceNo + 1
            lSentenceNo = lSentenceNo + 1
            TSentenceNo.Text = lSentenceNo

            'increment to show next sentence
            sentenceNo = sentenceNo + 1
            TSentence.Text = sentence(sentenceNo)

            ' Undo snapshots belong to one sentence, so they are dropped when moving to another.
            ResetUndoBuffer()
        Else
            MsgBox("یہ آخری فقرہ ہے")
        End If

        'Focus and select the first word
        TSentence.Focus()
        TSentence.SelectionStart = 0
        If TSentence.Text.IndexOf(" ") > 0 Then
            TSentence.SelectionLength = TSentence.Text.IndexOf(" ")
            lastCursorPos = TSentence.SelectionLength 'This will always be at Space
            FindMemory(lastCursorPos)
        End If

        'Save the file
        SaveToolStripMenuItem_Click(sender, e)

    End Sub

    Private Sub BPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BPrevious.Click

        'Enable previous button untill first sentence
        If sentenceNo - 1 >= 0 Then

            'save last modifications into array
            sentence(sentenceNo) = TSentence.Text

            'decrease the sentence no by 1 
            Dim lSentenceNo As Integer = sentenceNo + 1
            lSentenceNo = lSentenceNo - 1
            TSentenceNo.Text = lSentenceNo

            'decrement to show previous sentence
            sentenceNo = sentenceNo - 1
            TSentence.Text = sentence(sentenceNo)

            ResetUndoBuffer()
        Else
            MsgBox("یہ پہلا فقرہ ہے")
        End If

        'Focus and select the first word
        TSentence.Focus()
        TSentence.SelectionStart = 0
        If TSentence.Text.IndexOf(" ") > 0 Then
            TSentence.SelectionLength = TSentence.Text.IndexOf(" ")
            lastCursorPos = TSentence.SelectionLength 'This will always be at Space
            FindMemory(lastCursorPos)
        End If
    End Sub

    Private Sub TSentenceNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TSentenceNo.KeyPress

        If e.KeyChar = ControlChars.Cr Then 'Check when Enter key is pressed

            ' Non-numeric text leaves no at 0, which is out of range.
            Dim no As Integer
            Integer.TryParse(TSentenceNo.Text, no)

            'Check for range of the sentences
            If no <= totalLines + 1 And no > 0 Then
                sentence(sentenceNo) = TSentence.Text
                ' The box shows 1-based numbers and the array is 0-based.
                sentenceNo = no - 1
                TSentence.Text = sentence(sentenceNo)
                ResetUndoBuffer()

                'Focus and select the first word
                TSentence.Focus()
                TSentence.SelectionStart = 0
                If TSentence.Text.IndexOf(" ") > 0 Then
                    TSentence.SelectionLength = TSentence.Text.IndexOf(" ")
                    lastCursorPos = TSentence.SelectionLength 'This will always be at Space
                    FindMemory(lastCursorPos)
                End If
            Else
                TSentenceNo.Text = sentenceNo + 1
            End If
        End If
    End Sub


    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub


    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Show save dialog
        If FILE_NAME <> "" Then
            If MessageBox.Show("Do you want to save the file?", "Save File", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                'Save file
                Me.SaveToolStripMenuItem_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer = 1

        'Reading a Tagset
        If File.Exists("tagset.txt") Then
            Dim tagSetReader As StreamReader = New StreamReader("tagset.txt")

            'Reading number of tags is first line of tagset file
            posNo = tagSetReader.ReadLine
            ' The first line of tagset.txt must be the tag count. It is converted implicitly, so
            ' non-numeric text throws. tagSet is used from index 1.
            ReDim tagSet(posNo + 1)

            'Reading tags from the file
            For i = 1 To posNo
                tagSet(i) = tagSetReader.ReadLine

                'Creating of buttons for POS and making them invisible
                If i <= 21 Then
                    BPos(i) = New Button()
                    BPos(i).Text = tagSet(i)
                    BPos(i).Size = New System.Drawing.Size(80, 34)
                    Me.Controls.Add(BPos(i))
                    AddHandler Me.BPos(i).Click, AddressOf BPos_Click
                    BPos(i).Enabled = False
                End If
            Next
            tagSetReader.Close()


            'Creating a grid of buttons
            'Determinig location of buttons
            'Till 7 buttons
            i = 1
            Do While i <= 7 And i <= posNo
                ' This is a grid of 7 per row with an 88 px stride (80 px button plus 8 px gap),
                ' and rows 42 px apart. For example, button 9 goes to x = 12 + 88*1 = 100, y =
                ' 452.
                BPos(i).Location = New System.Drawing.Point(12 + (88 * (i - 1)), 410)
                i = i + 1
            Loop
            'For 8-14 buttons
            Do While i <= 14 And i <= posNo
                BPos(i).Location = New System.Drawing.Point(12 + (88 * (i - 8)), 452)
                i = i + 1
            Loop
            'For15-21 buttons
            Do While i <= 21 And i <= posNo
                BPos(i).Location = New System.Drawing.Point(12 + (88 * (i - 15)), 494)
                i = i + 1
            Loop

            'Adding extra tags to combo box
            If i <= posNo Then
                CBPos.Location = New System.Drawing.Point(640, 410)
                Me.Controls.Add(CBPos)
                ' A combo selection is routed through the same handler. BPos_Click reads the
                ' chosen tag from the sender's Text.
                AddHandler Me.CBPos.SelectedIndexChanged, AddressOf BPos_Click
                CBPos.Enabled = False
            End If
            For i = 22 To posNo
                CBPos.Items.Add(tagSet(i))
            Next
            'End : Creating buttons for tagset

            AddHandler BSave.Click, AddressOf SaveToolStripMenuItem_Click

        Else

            'tagset.txt file does not found
            MsgBox("tagset.txt file does not exist")
            ' Closing from Load still runs FormClosing, and FILE_NAME is empty here, so no save
            ' prompt appears.
            Me.Close()

        End If

        'Initialization of undo buffers
        For i = 0 To 10
            uBuffer(i) = New UndoBuffer
            uBuffer(i).undoBuffer = ""
        Next

        'Making buttons disabled 
        BSave.Enabled = False
        LPos1.Enabled = False
        LPos2.Enabled = False
        LPos3.Enabled = False
        LPos4.Enabled = False

        'Disabling Save File and Undo
        SaveAsToolStripMenuItem.Enabled = False
        SaveToolStripMenuItem.Enabled = False
        UndoToolStripMenuItem.Enabled = False

        'Build Memory
        MBuildMemory_Click(sender, e)

    End Sub

#End Region


#Region "Tagging Code"

    Private Sub BPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The sender is either a tag button or CBPos.
        Dim ps As String = sender.Text

        'Tagging Code
        If lastCursorPos <= TSentence.Text.Length Then
            'Save the last cursor and UNDO buffer
            undoPointer = undoPointer + 1
            If undoPointer > 10 Then
                undoPointer = 0
            End If
            uBuffer(undoPointer).undoBuffer = TSentence.Text
            uBuffer(undoPointer).lastCursorPos = lastCursorPos

            'Generate memory
            BuildMemory(lastWord, ps, sentenceNo + 1, FILE_NAME)

            'Insert it into the text
            TSentence.Text = TSentence.Text.Insert(lastCursorPos, "<" & ps & ">")
            ' The tag is inserted as "<" & ps & ">", so the cursor moves by the tag length plus 2.
            ' For example, with the cursor on the space at 4 in "word next" and tag "NN", the text
            ' becomes "word<NN> next" and the cursor lands on the space at 8.
            lastCursorPos = lastCursorPos + (ps.Length + 2)

            'Selection Len
            Do
                ' This steps past the space. The loop keeps going while the next space is right at
                ' the cursor, so runs of spaces are skipped. At the end of the text the cursor stays
                ' there. With no further space, IndexOf gives -1 and selectionLen turns negative.
                lastCursorPos = Math.Min(lastCursorPos + 1, TSentence.Text.Length)
                selectionLen = TSentence.Text.IndexOf(" ", lastCursorPos) - lastCursorPos
            Loop While selectionLen = 0
            uBuffer(undoPointer).lastSelectionLen = selectionLen

            'Selecting the next word
            TSentence.SelectionStart = lastCursorPos
            If selectionLen > 0 Then
                TSentence.SelectionLength = selectionLen
                ' The cursor is parked on the space after the selected word, so the next tag is
                ' inserted right after that word.
                lastCursorPos = TSentence.Text.IndexOf(" ", lastCursorPos)
            Else
                ' With no space left, the selection runs to the end of the text.
                TSentence.SelectionLength = TSentence.Text.Length - lastCursorPos
                lastCursorPos = TSentence.Text.Length 'End of string
            End If

            '-----------------------------------------------------------------
            'End of tagging code

            'Finding the last word and its tag
            lastWord = FindMemory(lastCursorPos)

            'Focus
            TSentence.Focus()
        End If
    End Sub

    Private Sub TSentence_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TSentence.MouseClick
        lastCursorPos = TSentence.SelectionStart
        FindMemory(lastCursorPos)
    End Sub

    Private Sub UndoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoToolStripMenuItem.Click
        ' An emptied slot stops undo. Reset, or a wrap past all saved snapshots, ends the history.
        If uBuffer(undoPointer).undoBuffer.Length <> 0 Then
            TSentence.Text = uBuffer(undoPointer).undoBuffer
            uBuffer(undoPointer).undoBuffer = ""

            'Cursor Position
            TSentence.SelectionStart = uBuffer(undoPointer).lastCursorPos
            lastCursorPos = uBuffer(undoPointer).lastCursorPos
            FindMemory(lastCursorPos)
            ' The pointer steps back around the ring, from 0 to 10, the reverse of BPos_Click.
            undoPointer = undoPointer - 1
            If undoPointer < 0 Then
                undoPointer = 10
            End If
        End If
    End Sub

    Private Sub TSentence_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TSentence.KeyDown
        If e.KeyCode = Keys.Left Then
            ' KeyDown fires before the caret moves. Under the form's right-to-left layout, Left
            ' steps forward in the text and Right steps back.
            lastCursorPos = TSentence.SelectionStart + 1
        ElseIf e.KeyCode = Keys.Right Then
            lastCursorPos = Math.Max(TSentence.SelectionStart - 1, 0)
        End If

        FindMemory(lastCursorPos)
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        Dim ret As DialogResult
        SaveFileDialog1.Filter = "Text Files(*.txt)|*.txt" ' Filtering the file formats for open dialog
        ret = SaveFileDialog1.ShowDialog       ' Open dialog appear and store the choosen button value in ret


        If ret = DialogResult.OK Then       ' Condition to check this
            FILE_NAME = SaveFileDialog1.FileName


            sentence(sentenceNo) = TSentence.Text
            ' This writes the current edits too, since the open sentence is copied into the array
            ' first.
            IO.File.WriteAllLines(FILE_NAME, sentence, System.Text.Encoding.UTF8)
            Me.Text = FILE_NAME
        End If
    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        'Saving the file
        sentence(sentenceNo) = TSentence.Text
        IO.File.WriteAllLines(FILE_NAME, sentence, System.Text.Encoding.UTF8)
    End Sub

    Private Sub ResetUndoBuffer()
        'Reset the undo buffer
        For i As Integer = 0 To 10
            uBuffer(i).undoBuffer = ""
        Next
        ' This is back to 10 so that the next tag lands in slot 0.
        undoPointer = 10
    End Sub

    ''' <summary>
    ''' An empty word is ignored. The first tag of a word creates its entry, and later tags are
    ''' added to that entry.
    ''' </summary>
    Private Sub BuildMemory(ByVal w As String, ByVal ps As String, ByVal lno As Integer, ByVal fname As String)
        If w <> "" Then
            If taggedWords.Contains(w) Then
                Dim pos As POS
                pos = CType(taggedWords(w), POS)
                pos.Add(ps, lno, fname)
            Else
                taggedWords.Add(w, New POS(ps, lno, fname))
            End If
        End If
    End Sub

    Private Sub MBuildMemory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MBuildHistory.Click
        Dim i As Integer
        ' Rebuilding always starts from an empty memory.
        taggedWords.Clear()

        'Reading memory folder and all files
        Dim folder As New DirectoryInfo(".\memory")
        If Not folder.Exists Then
            MsgBox(folder.FullName & " does not exist")
            Exit Sub
        End If

        Dim files() As FileInfo
        files = folder.GetFiles("*.txt")

        'Reading all of the files
        For i = 0 To files.Length - 1
            MemoryFromFile(files(i).FullName)
        Next
    End Sub

    Private Sub MemoryFromFile(ByVal fname As String)
        Dim sentences() As String = IO.File.ReadAllLines(fname, System.Text.Encoding.UTF8)
        For slno As Integer = 0 To sentences.Length - 1
            Dim sentence As String = sentences(slno)
            Dim s, e As Integer
            Dim pt, p, w As String
            e = 0
            Do
                s = sentence.IndexOf(">", e) + 1
                If s > 0 Then
                    pt = sentence.Substring(e, s - e - 1)
                    w = pt.Substring(0, pt.IndexOf("<"))
                    w = w.Trim
                    p = pt.Substring(pt.IndexOf("<") + 1)
                    e = s
                    BuildMemory(w, p, slno + 1, fname)
                End If
            Loop While s > 0
        Next slno
    End Sub

    ''' <summary>
    ''' The word is the text between the last space before the cursor and the cursor. At most four
    ''' of its stored tags are shown.
    ''' </summary>
    Public Function FindMemory(ByVal lastCursorPos As Integer) As String
        If lastCursorPos <= TSentence.Text.Length Then
            Dim sSentence As String
            Dim spaceChar As Integer

            'Find last space 
            sSentence = TSentence.Text.Substring(0, lastCursorPos)
            spaceChar = sSentence.LastIndexOf(" ")

            'Getting last word
            If spaceChar > 0 Then
                ' The substring starts at the space itself, which the Trim below removes.
                Lword.Text = sSentence.Substring(spaceChar, lastCursorPos - spaceChar)
            Else
                Lword.Text = sSentence.Substring(0, lastCursorPos)
            End If

            'Check in tagged words for last word - reading meory
            Lword.Text = Lword.Text.Trim
            LPos1.Text = ""
            LPos2.Text = ""
            LPos3.Text = ""
            LPos4.Text = ""
            If taggedWords.Contains(Lword.Text) Then
                Dim pos As POS = CType(taggedWords(Lword.Text), POS)
                Dim pno As Integer = pos.pos.Count
                If pno > 0 Then
                    LPos1.Text = pos.pos.GetKey(0)
                End If
                If pno > 1 Then
                    LPos2.Text = pos.pos.GetKey(1)
                End If
                If pno > 2 Then
                    LPos3.Text = pos.pos.GetKey(2)
                End If
                If pno > 3 Then
                    LPos4.Text = pos.pos.GetKey(3)
                End If
            End If
            ' lastWord is what BPos_Click and the label double-click use as the memory key.
            lastWord = Lword.Text
        End If
        Return Lword.Text
    End Function

    ''' <summary>
    ''' One handler serves all four tag labels. The label's text picks which stored tag's contexts
    ''' are listed.
    ''' </summary>
    Private Sub LPos1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LPos1.DoubleClick, LPos4.DoubleClick, LPos3.DoubleClick, LPos2.DoubleClick
        Dim cSender As Label = sender
        If Not lastWord Is Nothing Then
            If taggedWords.Contains(lastWord) Then
                Dim pos As POS
                pos = CType(taggedWords(lastWord), POS)
                If pos.pos.Contains(cSender.Text) Then
                    ContextForm.TContext.Text = ""
                    ContextForm.Text = lastWord & "<" & cSender.Text & ">"

                    Dim posContext As POSContext
                    posContext = CType(pos.pos.Item(cSender.Text), POSContext)
                    For i As Integer = 0 To posContext.files.Count - 1
                        Dim fname As String = posContext.files.GetKey(i)

                        'Reading files
                        Dim sentences() As String = IO.File.ReadAllLines(fname, System.Text.Encoding.UTF8)

                        Dim slno As ArrayList = CType(posContext.files.GetByIndex(i), ArrayList)

                        ' This sorts the stored list in place.
                        slno.Sort()
                        For j As Integer = 0 To slno.Count - 1
                            ContextForm.TContext.Text += "File Name: " & fname & vbCrLf
                            ContextForm.TContext.Text += "Line No: " & slno(j) & vbCrLf
                            ' Stored line numbers are 1-based, hence the -1.
                            ContextForm.TContext.Text += sentences(slno(j) - 1) & vbCrLf & vbCrLf
                        Next
                        ContextForm.Show()
                    Next
                End If
            End If
        End If
    End Sub
#End Region

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        MsgBox("Developed by Northwind Text Lab (www.northwindlab.example) (R) 2008")
    End Sub

End Class
