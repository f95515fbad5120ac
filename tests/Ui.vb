Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs the tests' steps on one UI thread (the program's default form instances belong to the
''' thread that made them), starts the program once, and answers its modal boxes as a user would.
''' </summary>
Friend Module Ui
    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private _thread As Thread
    Private ReadOnly Replies As New Queue(Of Action(Of Form))
    Private ReadOnly Handled As New HashSet(Of Form)
    ''' <summary>The text of every modal box answered so far, in order.</summary>
    Friend ReadOnly Shown As New List(Of String)
    ''' <summary>A folder of this run's own under /tmp, listed at level 2 of the tree.</summary>
    Friend ReadOnly Root As String = "/tmp/1tp-tests-" & Process.GetCurrentProcess.Id

    Friend Sub Run(ByVal steps As Action)
        SyncLock Work
            If _thread Is Nothing Then
                _thread = New Thread(AddressOf Pump) With {.IsBackground = True}
                _thread.SetApartmentState(ApartmentState.STA)
                _thread.Start()
            End If
        End SyncLock
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim
            Work.Add(Sub()
                         Try
                             steps()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             done.Set()
                         End Try
                     End Sub)
            If Not done.Wait(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("UI steps")
        End Using
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Private Sub Pump()
        Dim t As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler t.Tick, AddressOf AnswerBoxes
        t.Start()
        For Each steps As Action In Work.GetConsumingEnumerable
            Shown.Clear() : Replies.Clear()
            steps()
        Next
    End Sub

    ''' <summary>The next modal box gets this answer; one with no answer queued is cancelled.</summary>
    Friend Sub Answer(ByVal reply As Action(Of Form))
        Replies.Enqueue(reply)
    End Sub

    Friend Sub Answer(ByVal result As DialogResult)
        Answer(Sub(f) f.DialogResult = result)
    End Sub

    ''' <summary>Types text into an input box and presses OK.</summary>
    Friend Sub Type(ByVal text As String)
        Answer(Sub(f)
                   f.Controls.OfType(Of TextBox).First.Text = text
                   f.DialogResult = DialogResult.OK
               End Sub)
    End Sub

    ''' <summary>Picks a folder in the folder dialog and presses OK.</summary>
    Friend Sub Pick(ByVal folder As String)
        Answer(Sub(f)
                   DirectCast(f.GetType.GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f), FolderBrowserDialog).SelectedPath = folder
                   f.DialogResult = DialogResult.OK
               End Sub)
    End Sub

    Private Sub AnswerBoxes(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If Not f.Modal OrElse Not f.Visible OrElse Not Handled.Add(f) Then Continue For
            Dim text As FieldInfo = f.GetType.GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
            Dim label As Label = f.Controls.OfType(Of Label).FirstOrDefault
            Shown.Add(If(text IsNot Nothing, CStr(text.GetValue(f)), If(label IsNot Nothing AndAlso label.Text.Length > 0, label.Text, f.Text)))
            If Replies.Count > 0 Then Replies.Dequeue()(f) Else f.DialogResult = DialogResult.Cancel
        Next
    End Sub

    ''' <summary>The program's Main window, started as the program starts it the first time it is needed.</summary>
    Friend ReadOnly Property Main As Main
        Get
            If My.MyProject.Forms.Main.Visible Then Return My.MyProject.Forms.Main
            Directory.CreateDirectory(Root)
            My.Settings.Reset()
            Dim splash As Splash = My.MyProject.Forms.Splash
            My.MyProject.Forms.Main.Show()
            Application.DoEvents()
            Return My.MyProject.Forms.Main
        End Get
    End Property

    ''' <summary>Clicks a toolbar, menu or drop-down item as the mouse does.</summary>
    Friend Sub Click(ByVal item As ToolStripItem)
        If item.OwnerItem IsNot Nothing Then
            item.PerformClick()
        Else
            item.Owner.GetType.GetMethod("OnItemClicked", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(item.Owner, {New ToolStripItemClickedEventArgs(item)})
        End If
    End Sub

    ''' <summary>Presses and releases a key (with modifiers) on the Main window.</summary>
    Friend Sub Press(ByVal keys As Keys)
        GetType(Control).GetMethod("OnKeyUp", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Main, {New KeyEventArgs(keys)})
    End Sub

    ''' <summary>The tree node of a path, listing each folder on the way as a click on it does.</summary>
    Friend Function Node(ByVal path As String) As TreeNode
        Dim tv As TreeView = Main.tv
        Dim n As TreeNode = tv.Nodes(0)
        Dim parts As String() = path.Trim("/"c).Split("/"c)
        Dim sofar As String = String.Empty
        For Each p As String In parts
            sofar &= "/" & p
            tv.SelectedNode = n
            Dim found As TreeNode() = n.Nodes.Find(sofar, False)
            If found.Length = 0 Then
                ' Made after the folder was listed: reload it (F5).
                Click(Main.tsmiReloadSel)
                found = n.Nodes.Find(sofar, False)
            End If
            n = found(0)
        Next
        tv.SelectedNode = n
        Return n
    End Function
End Module
