<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs Form1 in a temporary folder with its own tagset.txt (tags T1, T2, ...) and memory folder,
''' and answers Mono's modal dialogs from a timer, since ShowDialog blocks the test's thread.
''' The folder is the same for every test: Mono's file dialog opens in the last folder it was
''' shown in, and can't open a file named in full when that folder is gone, so it stays.
''' A message box is answered with the next queued answer, else with OK or No; a file dialog with
''' the next queued answer, else with Cancel.
''' </summary>
Friend Class Session
    Implements IDisposable

    Public ReadOnly Folder As String
    Public ReadOnly Messages As New List(Of String)
    Public Form As Form1
    Private ReadOnly answers As New Queue(Of Action(Of Form))
    Private WithEvents timer As New Timer With {.Interval = 50}

    Public Sub New(ByVal tags As Integer, Optional ByVal memory As Boolean = True)
        Folder = Path.Combine(Path.GetTempPath(), "UAnnotator.Tests")
        If Directory.Exists(Folder) Then Directory.Delete(Folder, True)
        Directory.CreateDirectory(Folder)
        If tags > 0 Then
            File.WriteAllLines(Path.Combine(Folder, "tagset.txt"), {tags.ToString()}.Concat(Enumerable.Range(1, tags).Select(Function(i) "T" & i)))
        End If
        If memory Then Directory.CreateDirectory(Path.Combine(Folder, "memory"))
        Environment.CurrentDirectory = Folder
        timer.Start()
    End Sub

    Public Function Start() As Form1
        Form = New Form1
        Form.Show()
        Application.DoEvents()
        Return Form
    End Function

    ''' <summary>Writes a UTF-8 file of the given lines under the session's folder.</summary>
    Public Function Write(ByVal name As String, ByVal ParamArray lines() As String) As String
        Dim p As String = Path.Combine(Folder, name)
        File.WriteAllLines(p, lines, System.Text.Encoding.UTF8)
        Return p
    End Function

    ''' <summary>Opens a file through File > Open, answering the dialog and any save question.</summary>
    Public Sub Open(ByVal name As String, Optional ByVal save As Boolean = False)
        Answer(FileName(name, "Open"))
        If save Then Answer(Press("Yes"))
        Form.OpenToolStripMenuItem.PerformClick()
    End Sub

    Public Sub Answer(ByVal a As Action(Of Form))
        answers.Enqueue(a)
    End Sub

    Public Shared Function Press(ByVal text As String) As Action(Of Form)
        Return Sub(d) Controls(Of Button)(d).First(Function(b) b.Text = text).PerformClick()
    End Function

    Public Shared Function FileName(ByVal name As String, ByVal button As String) As Action(Of Form)
        Return Sub(d)
                   Controls(Of ComboBox)(d).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = name
                   Press(button)(d)
               End Sub
    End Function

    Public Shared Function Controls(Of T As Control)(ByVal c As Control) As IEnumerable(Of T)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) If(TypeOf x Is T, {CType(x, T)}, Controls(Of T)(x)))
    End Function

    ''' <summary>Raises a control's event as Windows Forms does, through its protected On... method.</summary>
    Public Shared Sub Raise(ByVal c As Control, ByVal method As String, ByVal e As EventArgs)
        c.GetType().GetMethod(method, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(c, {e})
    End Sub

    ''' <summary>Puts the cursor at pos in the sentence and clicks there.</summary>
    Public Sub ClickAt(ByVal pos As Integer)
        Form.TSentence.SelectionStart = pos
        Form.TSentence.SelectionLength = 0
        Raise(Form.TSentence, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
    End Sub

    Public Function TagButton(ByVal tag As String) As Button
        Return Form.Controls.OfType(Of Button).First(Function(b) b.Text = tag)
    End Function

    Public ReadOnly Property Tags As String()
        Get
            Return {Form.LPos1.Text, Form.LPos2.Text, Form.LPos3.Text, Form.LPos4.Text}
        End Get
    End Property

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timer.Tick
        For Each d As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If d.Visible AndAlso d.GetType().Assembly IsNot GetType(Form1).Assembly Then
                timer.Stop()
                Dim text As Reflection.FieldInfo = d.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                If text IsNot Nothing Then Messages.Add(CStr(text.GetValue(d)))
                If answers.Count > 0 Then
                    answers.Dequeue()(d)
                Else
                    Dim buttons As List(Of Button) = Controls(Of Button)(d).ToList()
                    Press(If(buttons.Any(Function(b) b.Text = "OK"), "OK", If(text Is Nothing, "Cancel", "No")))(d)
                End If
                timer.Start()
                Exit For
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            f.Close()
        Next
        Application.DoEvents()
        timer.Dispose()
    End Sub
End Class
